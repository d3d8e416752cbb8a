Imports System.Windows.Forms

<TestFixture>
Public Class FrmCheckDataTest
    <Test>
    Public Sub OkHandsBackTheEditedChequeCancelKeepsTheGivenOne()
        Dim Given As New ClsCheckData With {.CheckNo = "100", .BankName = "First"}
        Using Frm As New FrmCheckData
            Frm.CheckData = Given
            Assert.AreEqual(DialogResult.OK, ShowAndClick(Frm, "BtnOk", Sub()
                                                                            Frm.Controls("TxtCheckNo").Text = "200"
                                                                            Frm.Controls("TxtBankName").Text = " Second "
                                                                        End Sub))
            Assert.AreEqual("200", Frm.CheckData.CheckNo)
            Assert.AreEqual("Second", Frm.CheckData.BankName)
            Assert.AreEqual("100", Given.CheckNo)

            ' The same (default) instance shown again shows the details set before it.
            Frm.CheckData = Given
            Dim Shown As String = ""
            Assert.AreEqual(DialogResult.Cancel, ShowAndClick(Frm, "BtnCancel", Sub()
                                                                                    Shown = Frm.Controls("TxtCheckNo").Text
                                                                                    Frm.Controls("TxtCheckNo").Text = "999"
                                                                                End Sub))
            Assert.AreEqual("100", Shown)
            Assert.AreSame(Given, Frm.CheckData)
            Assert.AreEqual("100", Given.CheckNo)
        End Using
    End Sub

    Private Function ShowAndClick(ByVal Frm As Form, ByVal ButtonName As String, ByVal Edit As Action) As DialogResult
        Dim Tmr As New Timer With {.Interval = 50}
        AddHandler Tmr.Tick, Sub()
                                 Tmr.Stop()
                                 Edit()
                                 CType(Frm.Controls(ButtonName), Button).PerformClick()
                             End Sub
        Tmr.Start()
        Return Frm.ShowDialog()
    End Function
End Class
