Imports System.Windows.Forms

<TestFixture>
Public Class FrmCheckDataTest
    <Test>
    Public Sub OkHandsBackTheEditedChequeCancelKeepsTheGivenOne()
        Dim Given As New ClsCheckData With {.CheckNo = "100", .BankName = "First"}
        Dim Result As DialogResult
        Using Frm As New FrmCheckData
            Frm.CheckData = Given
            Said(Of FrmCheckData)(Sub() Frm.ShowDialog(), Sub(Shown)
                                                              Shown.Controls("TxtCheckNo").Text = "200"
                                                              ' The spaces around the bank name come back trimmed.
                                                              Shown.Controls("TxtBankName").Text = " Second "
                                                              Click(Shown, "BtnOk")
                                                              Result = Shown.DialogResult
                                                          End Sub)
            Assert.AreEqual(DialogResult.OK, Result)
            Assert.AreEqual("200", Frm.CheckData.CheckNo)
            Assert.AreEqual("Second", Frm.CheckData.BankName)
            ' The given details stay as they were: OK hands back another instance holding the
            ' edits.
            Assert.AreEqual("100", Given.CheckNo)

            ' The same (default) instance shown again shows the details set before it.
            Frm.CheckData = Given
            Dim Before As String = ""
            Said(Of FrmCheckData)(Sub() Frm.ShowDialog(), Sub(Shown)
                                                              Before = Shown.Controls("TxtCheckNo").Text
                                                              Shown.Controls("TxtCheckNo").Text = "999"
                                                              Click(Shown, "BtnCancel")
                                                              Result = Shown.DialogResult
                                                          End Sub)
            Assert.AreEqual(DialogResult.Cancel, Result)
            ' On Cancel, the fields had shown the given cheque number, and the form keeps the very
            ' instance it was given, unchanged.
            Assert.AreEqual("100", Before)
            Assert.AreSame(Given, Frm.CheckData)
            Assert.AreEqual("100", Given.CheckNo)
        End Using
    End Sub
End Class
