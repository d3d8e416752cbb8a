Partial Public Class FrmReceiptRemit
    Inherits Form

    Private WithEvents Remit As ClsRemit

    Private Sub FrmReceiptRemit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = getLanguage(706)
        BtnPrint.Text = getLanguage(250)
        Remit = New ClsRemit(Me, IntVoucherEntry.Rem_Storage, ReadMoveId, Permission)
        ' Added after the handler of Remit, so the remittance is cancelled (or not) by then.
        AddHandler BtnCancel.Click, Sub() Re_Cycled = BtnCancel.Tag
        Remit.Start()
    End Sub

    Private Sub Remit_PrintRequest(ByVal Id As Integer) Handles Remit.PrintRequest
        MakeQrCode(Id)
        Print(Id)
    End Sub

    Private Sub Remit_RecordChanged() Handles Remit.RecordChanged
        HideQrCode()
        ' A cancelled remittance has no entry left for Source to open.
        Re_Cycled = BtnCancel.Tag
    End Sub

    ''' <summary>
    ''' The QR code of the remittance Id (while it is not saved, of what the screen shows): its
    ''' general number, amount, currency, sender and beneficiary, small for the form and large for the print.
    ''' </summary>
    Private Sub MakeQrCode(ByVal Id As Integer)
        Dim Text As String = TxtUID.Text & vbLf & TxtRemitAmount.Text & vbLf & CmbRemitCurrency.Text & vbLf & CmbSender.Text & vbLf & CmbBeneficiary.Text
        Dim DT As DataTable = ClsDb.GetDataTable("Viw_Rem_Storage", "R_UID, R_Amount, R_currency_name, F_Name_S + ' ' + L_Name_S, F_Name_B + ' ' + L_Name_B", "ID = @0", "", {Id})
        If DT.Rows.Count > 0 Then Text = String.Join(vbLf, DT.Rows(0).ItemArray)
        Using Generator As New QRCoder.QRCodeGenerator, Data As QRCoder.QRCodeData = Generator.CreateQrCode(Text, QRCoder.QRCodeGenerator.ECCLevel.Q),
              Code As New QRCoder.QRCode(Data)
            ImgQrCodeToForm = Code.GetGraphic(3)
            ImgQrCodeToPrint = Code.GetGraphic(8)
        End Using
    End Sub

    Private Sub ShowQrCode()
        MakeQrCode(Val(BtnSave.Tag))
        Dim Picture As New PictureBox With {.Name = "PicQrCode", .Image = ImgQrCodeToForm, .SizeMode = PictureBoxSizeMode.AutoSize, .BorderStyle = BorderStyle.FixedSingle}
        Controls.Add(Picture)
        Picture.Location = New Point(Math.Max(0, BtnQrCode.Right - Picture.Width), Math.Max(0, BtnQrCode.Top - Picture.Height - 2))
        Picture.BringToFront()
    End Sub

    ' True when a QR code was shown.
    Private Function HideQrCode() As Boolean
        Dim Shown() As Control = Controls.Find("PicQrCode", False)
        For Each Picture As Control In Shown
            Picture.Dispose()
        Next
        Return Shown.Length > 0
    End Function

End Class
