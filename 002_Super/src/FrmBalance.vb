' Shows the per-currency balances of one account and lets the user copy them as text or as an
' image. Load reads rows from F_Read_BalanceAccount through ClsDb, using AccountId and the current
' login user and branch, and fills the two-column LstBalance. The copy handlers read back from
' that list instead of the database, so they use what Load displayed and parse each formatted
' balance with getNumber. AccountId must be set before the form loads.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DialogResult
Public Class FrmBalance
    ''' <summary>
    ''' Set by the caller before the form is shown, because Load concatenates it into the function
    ''' call.
    ''' </summary>
    Public AccountId As Integer
    Private Sub FrmBalance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub FrmBalance_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Call Me.Close()
    End Sub

    Private Sub FrmBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon
        Text = getLanguage(441)
        Label1.Text = getLanguage(47)
        ColLstCurrency.Text = getLanguage(321)
        ColLstBalance.Text = getLanguage(82)
        LnkCopyText.Text = getLanguage(1091)
        LnkCopyImage.Text = getLanguage(1092)
        ' The table-valued function takes the account, user and branch ids, so the rows depend on
        ' who is logged in and where.
        Dim rd As SqlDataReader = ClsDb.GetRecords("F_Read_BalanceAccount(" & AccountId & ", " & currentLoginUserId & ", " & currentLoginBranchId & ")", "*", "", "")
        LstBalance.Items.Clear()
        While rd.Read
            ' The item text is the currency name and the subitem is the balance formatted with
            ' getFormatNumber(False); the copy handlers parse that subitem back into a number.
            LstBalance.Items.Add(rd("Currency_name")).SubItems.Add(Strings.Format(rd("Balance"), getFormatNumber(False)))
        End While
        rd.Close()
    End Sub
    Private Sub LstBalance_DoubleClick(sender As Object, e As EventArgs) Handles LstBalance.DoubleClick
        Try
            ' Copies the selected row's balance as a plain number; with no selection
            ' SelectedItems(0) throws, and the empty Catch ignores it.
            Clipboard.SetText(getNumber(LstBalance.SelectedItems(0).SubItems.Item(1).Text))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub LnkCopyText_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCopyText.LinkClicked
        Dim pText As String = ""
        Dim dt = ClsDb.GetDataTable("Tb_Options", "*", "Branch_ID = " & currentLoginBranchId, "")
        If dt.Rows.Count > 0 Then
            ' The company name heading appears only when Tb_Options has a row for the current
            ' branch.
            pText = pText & "*" & dt(0)("Company_Name").ToString & "*" & vbCrLf
            pText = pText & "💵💵💵💵💵💵💵💵" & vbCrLf
        End If
        pText = pText & "*" & getLanguage(47) & ":*" & vbCrLf
        pText = pText & "*" & removeAccountNo(TxtAccount.Text) & "*" & vbCrLf
        pText = pText & "*" & getLanguage(82) & ":*" & vbCrLf
        For Each itm As ListViewItem In LstBalance.Items()
            Dim getBalance = getNumber(itm.SubItems(1).Text)
            ' Zero balances are skipped, and the sign becomes a label: -150 is written as 150
            ' followed by the getLanguage(54) text, and +150 as 150 followed by the
            ' getLanguage(55) text.
            If getBalance = 0 Then Continue For
            pText += "*" & itm.Text & " " & Math.Abs(getBalance).ToString(getFormatNumber(False)) & " " & IIf(getBalance < 0, getLanguage(54), getLanguage(55)) & "*" & vbCrLf
        Next
        pText = pText & "💵💵💵💵💵💵💵💵" & vbCrLf
        pText = pText & "💰💰💰💰💰💰💰💰" & vbCrLf
        pText = pText & "يرجى مطابقة هذه الأرصدة" & vbCrLf
        Clipboard.SetText(pText)
    End Sub
    Private Sub LnkCopyImage_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCopyImage.LinkClicked
        Dim pText As String = ""
        Dim dt = ClsDb.GetDataTable("Tb_Options", "*", "Branch_ID = " & currentLoginBranchId, "")
        If dt.Rows.Count > 0 Then pText = dt(0)("Company_Name").ToString
        Dim font1 = New Font("Segoe UI", 20, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim font2 = New Font("Segoe UI", 20, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim mySize = TextRenderer.MeasureText(pText, font1)
        Dim bmp As Image = Image.FromFile(Application.StartupPath & "/img/BalanceMatch1.png")
        Dim gr As Graphics = Graphics.FromImage(bmp)
        gr.DrawImageUnscaled(bmp, 0, 0)
        ' Centers the text horizontally with integer division, clamped to 0 when the text is wider
        ' than the image; for example, an image 600 wide and text 200 wide give x = 200.
        Dim pointX = ((bmp.Width - mySize.Width) \ 2)
        If pointX < 0 Then pointX = 0
        gr.DrawString(pText, font1, Brushes.Blue, New Rectangle(pointX, 35, mySize.Width, mySize.Height))
        Dim pText02 = removeAccountNo(TxtAccount.Text)
        mySize = TextRenderer.MeasureText(pText02, font1)
        pointX = ((bmp.Width - mySize.Width) \ 2)
        If pointX < 0 Then pointX = 0
        gr.DrawString(pText02, font1, Brushes.Blue, New Rectangle(pointX, 120, mySize.Width, mySize.Height))
        ' Y position of the first balance line; each drawn line moves it down 35 pixels, and the
        ' timestamp goes below the last line.
        Dim cal As Integer = 220
        For Each itm As ListViewItem In LstBalance.Items()
            Dim getBalance = getNumber(itm.SubItems(1).Text)
            If getBalance = 0 Then Continue For
            Dim pText01 As String = itm.Text & " " & Math.Abs(getBalance).ToString(getFormatNumber(False)) & " " & IIf(getBalance < 0, getLanguage(54), getLanguage(55)) & vbCrLf
            mySize = TextRenderer.MeasureText(pText01, font2)
            pointX = ((bmp.Width - mySize.Width) \ 2)
            If pointX < 0 Then pointX = 0
            ' Negative balances are drawn in dark green and positive balances in red.
            gr.DrawString(pText01, font2, IIf(getBalance < 0, Brushes.DarkGreen, Brushes.Red), New Rectangle(pointX, cal, mySize.Width, mySize.Height))
            cal += 35
        Next
        Dim dte = Date.Now.ToString("yyyy/MM/dd hh:mm tt")
        mySize = TextRenderer.MeasureText(dte, font2)
        pointX = ((bmp.Width - mySize.Width) \ 2)
        If pointX < 0 Then pointX = 0
        gr.DrawString(dte, font2, Brushes.Blue, New Rectangle(pointX, cal, mySize.Width, mySize.Height))
        ' The image goes on the clipboard before the graphics object and the fonts are disposed.
        Clipboard.SetImage(bmp)
        gr.Dispose()
        font1.Dispose()
        font2.Dispose()
    End Sub
End Class
