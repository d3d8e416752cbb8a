Imports System.Windows.Forms
Imports Telerik.WinControls.UI

Partial Public Class StoresTest
    ''' <summary>
    ''' The material's cost is 4 and no other price enters, so selling 3 lowers the closing stock by
    ''' 3 × 4 = 12.
    ''' </summary>
    <Test>
    Public Sub FinalAccountsCloseWithTheStockAtItsAveragePrice()
        AddMaterial("F1", "Final tea", AddGroup("F"), 4)
        StringAssert.Contains(getLanguage(170), SaveInvoice(101, "Final tea", 10))
        Dim Before As Double = ClosingStock()
        StringAssert.Contains(getLanguage(170), SaveInvoice(102, "Final tea", 3))
        Assert.AreEqual(Before - 3 * 4, ClosingStock())
    End Sub

    ' The closing stock the profit and loss account (301) takes on its credit side, on the account
    ' of the inventory role.
    Private Function ClosingStock() As Double
        Using Frm As New FrmFinalAccounts
            Frm.Show()
            ' The preview is taken in currency 1 for final account 301.
            CType(FindControl(Frm, "CmbCurrency"), ComboBox).SelectedValue = 1
            CType(FindControl(Frm, "CmbFinalAccount"), ComboBox).SelectedValue = 301
            Click(Frm, "BtnPreview")
            ' The credit grid's Exch_Balance is read on the row whose ID is the account held under
            ' Default_ID 17 in Tb_AccountsDefault.
            Return CType(CType(FindControl(Frm, "DgvFinalCredit"), RadGridView).DataSource, DataTable).Select("ID = " &
                ClsDb.ExecuteQueryResultTable("SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 17").Rows(0)(0))(0)("Exch_Balance")
        End Using
    End Function
End Class
