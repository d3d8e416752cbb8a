Imports System.Windows.Forms
Imports Telerik.WinControls.UI

''' <summary>
''' Non-posting through its screen: two closing vouchers of 2003, one of which lost its entry.
''' </summary>
<TestFixture>
Public Class NonPostingTest
    <Test>
    Public Sub NonPostingListsTheDocumentWhoseEntryIsMissing()
        ' Each voucher comes from the closing procedure with its lines as JSON. Its result, the
        ' voucher ID, is what the entry's MoveID refers to.
        Dim Voucher As String = "CALL P_Tb_Closing_Ins(code => 17, date => @0, accountid => 206, currencyid => 1, note => 'NonPosting', userid => @1, branchid => @2, details => @3)"
        Dim Missing As Integer = Value(Voucher, "2003-08-01", currentLoginUserId, currentLoginBranchId, "[{""accountid"":209,""currencyid"":1,""debit"":0,""credit"":1}]")
        Value(Voucher, "2003-08-02", currentLoginUserId, currentLoginBranchId, "[{""accountid"":209,""currencyid"":1,""debit"":0,""credit"":2}]")
        ' Only the first voucher loses its entry; the second keeps it and so must not be listed.
        ClsDb.ExecuteNonQuery("DELETE FROM Tb_AccEntry WHERE KindEntry = 17 AND MoveID = @0", Missing)
        Using Frm As New FrmNotGenerateEntry
            Frm.Show()
            CType(FindControl(Frm, "DtpFromDate"), DateTimePicker).Value = #1/1/2003#
            CType(FindControl(Frm, "DtpToDate"), DateTimePicker).Value = #12/31/2003#
            Click(Frm, "BtnDisplay")
            Dim Rows As DataRowCollection = CType(CType(FindControl(Frm, "RadDVGEntry"), RadGridView).DataSource, DataTable).Rows
            ' One row over the whole year: the voucher without an entry, with kind 17 and the name
            ' GetOperationName gives that kind.
            Assert.AreEqual(1, Rows.Count)
            Assert.AreEqual({Missing, 17, ClsDb.GetOperationName(17)}, {Rows(0)("ID"), Rows(0)("KindEntry"), Rows(0)("OperateTitle")})
        End Using
    End Sub
End Class
