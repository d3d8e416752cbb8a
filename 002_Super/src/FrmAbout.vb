Imports System.Management
''' <summary>
''' Shows which product modules are enabled and the machine key. When neither a dongle nor a
''' matching stored license is found, it also lets the user switch modules on or off from a popup
''' menu.
''' </summary>
Public Class FrmAbout
    ''' <summary>
    ''' Rebuilds both the product menu and the info text from scratch. It runs on load and again
    ''' after every menu toggle, which is why it clears the menu and assigns TxtData.Text with "="
    ''' before appending.
    ''' </summary>
    Sub showProductData()
        MnuProducts.Items.Clear()
        MnuProducts.Items.Add(getLanguage(878)).Name = "MT"
        MnuProducts.Items.Add(getLanguage(879)).Name = "CE"
        MnuProducts.Items.Add(getLanguage(880)).Name = "SM"
        MnuProducts.Items.Add(getLanguage(1007)).Name = "CG"
        MnuProducts.Items.Add(getLanguage(1035)).Name = "GT"

        ' The enabled modules are kept as one "+"-joined string and tested with Contains. When the
        ' setting is absent, the default turns all six codes on.
        Dim SoftwarePart As String = GetSetting("SuperForAccounting", "Super", "SystemType", "GA+MT+CE+SM+CG+GT")

        For Each _item As Object In MnuProducts.Items
            Dim menuItem As ToolStripMenuItem = _item
            ' With CheckOnClick set, a click flips Checked before Click is raised, so the handler
            ' sees the new state.
            menuItem.CheckOnClick = True
            menuItem.Checked = SoftwarePart.Contains(menuItem.Name)
            AddHandler menuItem.Click, AddressOf MnuProductItem_Click
        Next

        ' Reads the volume serial of drive C: through WMI. Trimming and upper-casing give the same
        ' text on every run, and its encoded form cKey is both the license lookup key and the
        ' value printed at the end.
        Dim diskC As New ManagementObject("win32_logicaldisk.deviceid=""C:""")
        Dim DiskLetter As String = diskC("VolumeSerialNumber").ToString().Trim().ToUpper()

        Dim cLic As New SuperC.License
        Dim cKey As String = cLic.encode(DiskLetter)
        Dim tableL As DataTable = cLic.findLicense(cKey)
        Dim cVersion As Integer = cLic.getVersion()

        Dim dngle As New ClsDongle

        TxtData.Text = getLanguage(876) & ":" & vbCrLf
        ' Module sources are tried in order: the dongle, then a stored license row, then the
        ' registry setting. Only the last source shows the link that opens the module menu.
        If dngle.Success Then
            If dngle.readDongleModule(0) Then
                TxtData.Text &= "    - " & getLanguage(877) & vbCrLf
            End If
            If dngle.readDongleModule(1) Then
                TxtData.Text &= "    - " & getLanguage(878) & vbCrLf
            End If
            If dngle.readDongleModule(2) Then
                TxtData.Text &= "    - " & getLanguage(879) & vbCrLf
            End If
            If dngle.readDongleModule(3) Then
                TxtData.Text &= "    - " & getLanguage(880) & vbCrLf
            End If
            If dngle.readDongleModule(4) Then
                TxtData.Text &= "    - " & getLanguage(1007) & vbCrLf
            End If
            If dngle.readDongleModule(5) Then
                TxtData.Text &= "    - " & getLanguage(1035) & vbCrLf
            End If

            TxtData.Text &= vbCrLf & getLanguage(872) & vbCrLf
            ' Hex converts each returned string as a number, so the entries are expected to be
            ' numeric text.
            For Each genuinDongle As String In dngle.FindDongles
                TxtData.Text &= "    - " & Hex(genuinDongle) & vbCrLf
            Next

            LnkOpenAll.Visible = False
        ElseIf tableL IsNot Nothing AndAlso tableL.Rows.Count > 0 AndAlso cVersion = My.Application.Info.Version.Build Then
            ' Only the first returned row is read, and its codes are matched by substring.
            Dim liceLine As String = tableL(0)("License").ToString
            If liceLine.Contains("GA") Then
                TxtData.Text &= "    - " & getLanguage(877) & vbCrLf
            End If
            If liceLine.Contains("MT") Then
                TxtData.Text &= "    - " & getLanguage(878) & vbCrLf
            End If
            If liceLine.Contains("CE") Then
                TxtData.Text &= "    - " & getLanguage(879) & vbCrLf
            End If
            If liceLine.Contains("SM") Then
                TxtData.Text &= "    - " & getLanguage(880) & vbCrLf
            End If
            If liceLine.Contains("CG") Then
                TxtData.Text &= "    - " & getLanguage(1007) & vbCrLf
            End If
            If liceLine.Contains("GT") Then
                TxtData.Text &= "    - " & getLanguage(1035) & vbCrLf
            End If

            TxtData.Text &= vbCrLf & getLanguage(1018) & vbCrLf
            LnkOpenAll.Visible = False
        Else

            If SoftwarePart.Contains("GA") Then
                TxtData.Text &= "    - " & getLanguage(877) & vbCrLf
            End If
            If SoftwarePart.Contains("MT") Then
                TxtData.Text &= "    - " & getLanguage(878) & vbCrLf
            End If
            If SoftwarePart.Contains("CE") Then
                TxtData.Text &= "    - " & getLanguage(879) & vbCrLf
            End If
            If SoftwarePart.Contains("SM") Then
                TxtData.Text &= "    - " & getLanguage(880) & vbCrLf
            End If
            If SoftwarePart.Contains("CG") Then
                TxtData.Text &= "    - " & getLanguage(1007) & vbCrLf
            End If
            If SoftwarePart.Contains("GT") Then
                TxtData.Text &= "    - " & getLanguage(1035) & vbCrLf
            End If

            TxtData.Text &= vbCrLf & getLanguage(872) & vbCrLf
            TxtData.Text &= "    - " & getLanguage(870) & vbCrLf
            LnkOpenAll.Visible = True
        End If
        ' The key section is appended in all three cases.
        TxtData.Text &= vbCrLf & getLanguage(1019) & vbCrLf
        TxtData.Text &= "    - " & cKey & vbCrLf
        TxtData.Text &= vbCrLf & getLanguage(269) & ": " & My.Application.Info.Trademark
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Disposing closes the form and releases it, so a new instance is needed to show it again.
        Me.Dispose()
    End Sub

    Private Sub FrmAbout_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Panel1.BackColor = ClsSetting.BackgroundColor
        Panel2.BackColor = ClsSetting.BackgroundColor

        Text = getLanguage(39)
        BtnOk.Text = getLanguage(10)
        BtnSystemInfo.Text = getLanguage(874)
        ' Shows only the Build part of the assembly version, the same number that a license's
        ' version must match.
        LblVersion.Text = My.Application.Info.Version.Build
        Label4.Text = getLanguage(823) & ": "
        LnkOpenAll.Text = getLanguage(1008)

        ' Runs after the labels are set, so the info text uses the current language.
        showProductData()
        BtnOk.Focus()
    End Sub

    Private Sub BtnSystemInfo_Click(sender As Object, e As EventArgs) Handles BtnSystemInfo.Click
        System.Diagnostics.Process.Start("msinfo32")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("www.facebook.com/examplevendor")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("www.youtube.com/channel/UC0000000000000000000000")
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Process.Start("www.vendor.example")
    End Sub

    Private Sub LnkOpenAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkOpenAll.LinkClicked
        ' The link toggles the popup, closing it if it is open and otherwise showing it at the
        ' link's corner.
        If MnuProducts.Visible Then
            MnuProducts.Close()
        Else
            MnuProducts.Show(LnkOpenAll, 0, 0)
        End If
    End Sub

    Private Sub MnuProductItem_Click(sender As Object, e As EventArgs)
        Dim obj As ToolStripMenuItem = sender
        Dim SoftwarePart As String = GetSetting("SuperForAccounting", "Super", "SystemType", "GA+MT+CE+SM+CG+GT")
        ' Example: from "GA+MT+CE+SM+CG+GT", unchecking CE removes "+CE" to give "GA+MT+SM+CG+GT",
        ' and checking it again gives "GA+MT+SM+CG+GT+CE".
        If obj.Checked Then
            SoftwarePart &= "+" & obj.Name
        Else
            ' Removal depends on a leading "+", so "GA" at the start of the string is never
            ' removed here, and it has no menu item anyway.
            SoftwarePart = SoftwarePart.Replace("+" & obj.Name, "")
        End If
        SaveSetting("SuperForAccounting", "Super", "SystemType", SoftwarePart)
        ' Refreshes the main menu first, then redraws this form from the saved setting.
        ShowMainMenu()
        showProductData()
    End Sub


End Class
