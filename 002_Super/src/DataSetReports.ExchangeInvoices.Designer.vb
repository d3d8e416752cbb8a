Option Strict Off
Option Explicit On

Partial Public Class DataSetReports
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Viw_ExcInvoicesDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_ExcInvoicesRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoicesRowDeleting As Viw_ExcInvoicesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoicesRowDeleted As Viw_ExcInvoicesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddViw_ExcInvoicesRow(ByVal row As Viw_ExcInvoicesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddViw_ExcInvoicesRow( _
                    ByVal ID As String,  _
                    ByVal Exch_Date As String,  _
                    ByVal Exch_Kind As String,  _
                    ByVal Operate_Title As String,  _
                    ByVal Operate_Title_latin As String,  _
                    ByVal Exch_No As String,  _
                    ByVal Branch_ID As String,  _
                    ByVal Branch_Name As String,  _
                    ByVal Branch_Name_Latin As String,  _
                    ByVal Teller_ID As String,  _
                    ByVal Teller_Desc As String,  _
                    ByVal Teller_Desc_Latin As String,  _
                    ByVal Type_Deal As String,  _
                    ByVal Document_NO As String,  _
                    ByVal Exch_Currency_ID As String,  _
                    ByVal currency_name As String,  _
                    ByVal currency_name_Latin As String,  _
                    ByVal currency_symbol_alpha As String,  _
                    ByVal Account_ID As String,  _
                    ByVal Acc_No As String,  _
                    ByVal Acc_Name As String,  _
                    ByVal Acc_Name_Latin As String,  _
                    ByVal Reason_ID As String,  _
                    ByVal Reason_Desc As String,  _
                    ByVal Reason_Desc_Latin As String,  _
                    ByVal CardInfo_ID As String,  _
                    ByVal CostCenter_ID As String,  _
                    ByVal CostCenter_Name As String,  _
                    ByVal CostCenter_Name_Latin As String,  _
                    ByVal AdjustCurrency_ID As String,  _
                    ByVal Adjust_currency_name As String,  _
                    ByVal Adjust_currency_name_Latin As String,  _
                    ByVal Adjust_currency_symbol_alpha As String,  _
                    ByVal Currency_Method As String,  _
                    ByVal ExchangePrice As String,  _
                    ByVal Comission_Type As String,  _
                    ByVal CommisionDesc As String,  _
                    ByVal CommisionDesc_Latin As String,  _
                    ByVal Comission_Value As String,  _
                    ByVal Contra_Account_ID As String,  _
                    ByVal ComissionAcc As String,  _
                    ByVal Amount_Cash As String,  _
                    ByVal Exch_Total As String,  _
                    ByVal Confirm_Status As String,  _
                    ByVal Cancel_Status As String,  _
                    ByVal Lock_Status As String,  _
                    ByVal Notes As String,  _
                    ByVal User_ID As String,  _
                    ByVal Login_Name As String,  _
                    ByVal F_Name As String,  _
                    ByVal L_Name As String,  _
                    ByVal FatherName As String,  _
                    ByVal MotherName As String) As Viw_ExcInvoicesRow
            Dim rowViw_ExcInvoicesRow As Viw_ExcInvoicesRow = CType(Me.NewRow,Viw_ExcInvoicesRow)
            Dim columnValuesArray() As Object = New Object() {ID, Exch_Date, Exch_Kind, Operate_Title, Operate_Title_latin, Exch_No, Branch_ID, Branch_Name, Branch_Name_Latin, Teller_ID, Teller_Desc, Teller_Desc_Latin, Type_Deal, Document_NO, Exch_Currency_ID, currency_name, currency_name_Latin, currency_symbol_alpha, Account_ID, Acc_No, Acc_Name, Acc_Name_Latin, Reason_ID, Reason_Desc, Reason_Desc_Latin, CardInfo_ID, CostCenter_ID, CostCenter_Name, CostCenter_Name_Latin, AdjustCurrency_ID, Adjust_currency_name, Adjust_currency_name_Latin, Adjust_currency_symbol_alpha, Currency_Method, ExchangePrice, Comission_Type, CommisionDesc, CommisionDesc_Latin, Comission_Value, Contra_Account_ID, ComissionAcc, Amount_Cash, Exch_Total, Confirm_Status, Cancel_Status, Lock_Status, Notes, User_ID, Login_Name, F_Name, L_Name, FatherName, MotherName}
            rowViw_ExcInvoicesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowViw_ExcInvoicesRow)
            Return rowViw_ExcInvoicesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Viw_ExcInvoicesDataTable = CType(MyBase.Clone,Viw_ExcInvoicesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Viw_ExcInvoicesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnExch_Date = MyBase.Columns("Exch_Date")
            Me.columnExch_Kind = MyBase.Columns("Exch_Kind")
            Me.columnOperate_Title = MyBase.Columns("Operate_Title")
            Me.columnOperate_Title_latin = MyBase.Columns("Operate_Title_latin")
            Me.columnExch_No = MyBase.Columns("Exch_No")
            Me.columnBranch_ID = MyBase.Columns("Branch_ID")
            Me.columnBranch_Name = MyBase.Columns("Branch_Name")
            Me.columnBranch_Name_Latin = MyBase.Columns("Branch_Name_Latin")
            Me.columnTeller_ID = MyBase.Columns("Teller_ID")
            Me.columnTeller_Desc = MyBase.Columns("Teller_Desc")
            Me.columnTeller_Desc_Latin = MyBase.Columns("Teller_Desc_Latin")
            Me.columnType_Deal = MyBase.Columns("Type_Deal")
            Me.columnDocument_NO = MyBase.Columns("Document_NO")
            Me.columnExch_Currency_ID = MyBase.Columns("Exch_Currency_ID")
            Me.columncurrency_name = MyBase.Columns("currency_name")
            Me.columncurrency_name_Latin = MyBase.Columns("currency_name_Latin")
            Me.columncurrency_symbol_alpha = MyBase.Columns("currency_symbol_alpha")
            Me.columnAccount_ID = MyBase.Columns("Account_ID")
            Me.columnAcc_No = MyBase.Columns("Acc_No")
            Me.columnAcc_Name = MyBase.Columns("Acc_Name")
            Me.columnAcc_Name_Latin = MyBase.Columns("Acc_Name_Latin")
            Me.columnReason_ID = MyBase.Columns("Reason_ID")
            Me.columnReason_Desc = MyBase.Columns("Reason_Desc")
            Me.columnReason_Desc_Latin = MyBase.Columns("Reason_Desc_Latin")
            Me.columnCardInfo_ID = MyBase.Columns("CardInfo_ID")
            Me.columnCostCenter_ID = MyBase.Columns("CostCenter_ID")
            Me.columnCostCenter_Name = MyBase.Columns("CostCenter_Name")
            Me.columnCostCenter_Name_Latin = MyBase.Columns("CostCenter_Name_Latin")
            Me.columnAdjustCurrency_ID = MyBase.Columns("AdjustCurrency_ID")
            Me.columnAdjust_currency_name = MyBase.Columns("Adjust_currency_name")
            Me.columnAdjust_currency_name_Latin = MyBase.Columns("Adjust_currency_name_Latin")
            Me.columnAdjust_currency_symbol_alpha = MyBase.Columns("Adjust_currency_symbol_alpha")
            Me.columnCurrency_Method = MyBase.Columns("Currency_Method")
            Me.columnExchangePrice = MyBase.Columns("ExchangePrice")
            Me.columnComission_Type = MyBase.Columns("Comission_Type")
            Me.columnCommisionDesc = MyBase.Columns("CommisionDesc")
            Me.columnCommisionDesc_Latin = MyBase.Columns("CommisionDesc_Latin")
            Me.columnComission_Value = MyBase.Columns("Comission_Value")
            Me.columnContra_Account_ID = MyBase.Columns("Contra_Account_ID")
            Me.columnComissionAcc = MyBase.Columns("ComissionAcc")
            Me.columnAmount_Cash = MyBase.Columns("Amount_Cash")
            Me.columnExch_Total = MyBase.Columns("Exch_Total")
            Me.columnConfirm_Status = MyBase.Columns("Confirm_Status")
            Me.columnCancel_Status = MyBase.Columns("Cancel_Status")
            Me.columnLock_Status = MyBase.Columns("Lock_Status")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnUser_ID = MyBase.Columns("User_ID")
            Me.columnLogin_Name = MyBase.Columns("Login_Name")
            Me.columnF_Name = MyBase.Columns("F_Name")
            Me.columnL_Name = MyBase.Columns("L_Name")
            Me.columnFatherName = MyBase.Columns("FatherName")
            Me.columnMotherName = MyBase.Columns("MotherName")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnExch_Date = New Global.System.Data.DataColumn("Exch_Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExch_Date)
            Me.columnExch_Kind = New Global.System.Data.DataColumn("Exch_Kind", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExch_Kind)
            Me.columnOperate_Title = New Global.System.Data.DataColumn("Operate_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperate_Title)
            Me.columnOperate_Title_latin = New Global.System.Data.DataColumn("Operate_Title_latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperate_Title_latin)
            Me.columnExch_No = New Global.System.Data.DataColumn("Exch_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExch_No)
            Me.columnBranch_ID = New Global.System.Data.DataColumn("Branch_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_ID)
            Me.columnBranch_Name = New Global.System.Data.DataColumn("Branch_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Name)
            Me.columnBranch_Name_Latin = New Global.System.Data.DataColumn("Branch_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Name_Latin)
            Me.columnTeller_ID = New Global.System.Data.DataColumn("Teller_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeller_ID)
            Me.columnTeller_Desc = New Global.System.Data.DataColumn("Teller_Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeller_Desc)
            Me.columnTeller_Desc_Latin = New Global.System.Data.DataColumn("Teller_Desc_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTeller_Desc_Latin)
            Me.columnType_Deal = New Global.System.Data.DataColumn("Type_Deal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType_Deal)
            Me.columnDocument_NO = New Global.System.Data.DataColumn("Document_NO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDocument_NO)
            Me.columnExch_Currency_ID = New Global.System.Data.DataColumn("Exch_Currency_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExch_Currency_ID)
            Me.columncurrency_name = New Global.System.Data.DataColumn("currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_name)
            Me.columncurrency_name_Latin = New Global.System.Data.DataColumn("currency_name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_name_Latin)
            Me.columncurrency_symbol_alpha = New Global.System.Data.DataColumn("currency_symbol_alpha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_symbol_alpha)
            Me.columnAccount_ID = New Global.System.Data.DataColumn("Account_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccount_ID)
            Me.columnAcc_No = New Global.System.Data.DataColumn("Acc_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_No)
            Me.columnAcc_Name = New Global.System.Data.DataColumn("Acc_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_Name)
            Me.columnAcc_Name_Latin = New Global.System.Data.DataColumn("Acc_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_Name_Latin)
            Me.columnReason_ID = New Global.System.Data.DataColumn("Reason_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReason_ID)
            Me.columnReason_Desc = New Global.System.Data.DataColumn("Reason_Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReason_Desc)
            Me.columnReason_Desc_Latin = New Global.System.Data.DataColumn("Reason_Desc_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReason_Desc_Latin)
            Me.columnCardInfo_ID = New Global.System.Data.DataColumn("CardInfo_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardInfo_ID)
            Me.columnCostCenter_ID = New Global.System.Data.DataColumn("CostCenter_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_ID)
            Me.columnCostCenter_Name = New Global.System.Data.DataColumn("CostCenter_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_Name)
            Me.columnCostCenter_Name_Latin = New Global.System.Data.DataColumn("CostCenter_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_Name_Latin)
            Me.columnAdjustCurrency_ID = New Global.System.Data.DataColumn("AdjustCurrency_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjustCurrency_ID)
            Me.columnAdjust_currency_name = New Global.System.Data.DataColumn("Adjust_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjust_currency_name)
            Me.columnAdjust_currency_name_Latin = New Global.System.Data.DataColumn("Adjust_currency_name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjust_currency_name_Latin)
            Me.columnAdjust_currency_symbol_alpha = New Global.System.Data.DataColumn("Adjust_currency_symbol_alpha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdjust_currency_symbol_alpha)
            Me.columnCurrency_Method = New Global.System.Data.DataColumn("Currency_Method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency_Method)
            Me.columnExchangePrice = New Global.System.Data.DataColumn("ExchangePrice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExchangePrice)
            Me.columnComission_Type = New Global.System.Data.DataColumn("Comission_Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComission_Type)
            Me.columnCommisionDesc = New Global.System.Data.DataColumn("CommisionDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommisionDesc)
            Me.columnCommisionDesc_Latin = New Global.System.Data.DataColumn("CommisionDesc_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommisionDesc_Latin)
            Me.columnComission_Value = New Global.System.Data.DataColumn("Comission_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComission_Value)
            Me.columnContra_Account_ID = New Global.System.Data.DataColumn("Contra_Account_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContra_Account_ID)
            Me.columnComissionAcc = New Global.System.Data.DataColumn("ComissionAcc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComissionAcc)
            Me.columnAmount_Cash = New Global.System.Data.DataColumn("Amount_Cash", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount_Cash)
            Me.columnExch_Total = New Global.System.Data.DataColumn("Exch_Total", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExch_Total)
            Me.columnConfirm_Status = New Global.System.Data.DataColumn("Confirm_Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfirm_Status)
            Me.columnCancel_Status = New Global.System.Data.DataColumn("Cancel_Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCancel_Status)
            Me.columnLock_Status = New Global.System.Data.DataColumn("Lock_Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLock_Status)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnUser_ID = New Global.System.Data.DataColumn("User_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUser_ID)
            Me.columnLogin_Name = New Global.System.Data.DataColumn("Login_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin_Name)
            Me.columnF_Name = New Global.System.Data.DataColumn("F_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_Name)
            Me.columnL_Name = New Global.System.Data.DataColumn("L_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL_Name)
            Me.columnFatherName = New Global.System.Data.DataColumn("FatherName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatherName)
            Me.columnMotherName = New Global.System.Data.DataColumn("MotherName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMotherName)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewViw_ExcInvoicesRow() As Viw_ExcInvoicesRow
            Return CType(Me.NewRow,Viw_ExcInvoicesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Viw_ExcInvoicesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Viw_ExcInvoicesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Viw_ExcInvoicesRowChangedEvent) Is Nothing) Then
                RaiseEvent Viw_ExcInvoicesRowChanged(Me, New Viw_ExcInvoicesRowChangeEvent(CType(e.Row,Viw_ExcInvoicesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Viw_ExcInvoicesRowChangingEvent) Is Nothing) Then
                RaiseEvent Viw_ExcInvoicesRowChanging(Me, New Viw_ExcInvoicesRowChangeEvent(CType(e.Row,Viw_ExcInvoicesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Viw_ExcInvoicesRowDeletedEvent) Is Nothing) Then
                RaiseEvent Viw_ExcInvoicesRowDeleted(Me, New Viw_ExcInvoicesRowChangeEvent(CType(e.Row,Viw_ExcInvoicesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Viw_ExcInvoicesRowDeletingEvent) Is Nothing) Then
                RaiseEvent Viw_ExcInvoicesRowDeleting(Me, New Viw_ExcInvoicesRowChangeEvent(CType(e.Row,Viw_ExcInvoicesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveViw_ExcInvoicesRow(ByVal row As Viw_ExcInvoicesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetReports = New DataSetReports()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Viw_ExcInvoicesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Viw_ExcInvoices_DetDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_ExcInvoices_DetRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnParent_ID As Global.System.Data.DataColumn
        
        Private columnCurrency_ID As Global.System.Data.DataColumn
        
        Private columncurrency_name As Global.System.Data.DataColumn
        
        Private columncurrency_name_Latin As Global.System.Data.DataColumn
        
        Private columncurrency_symbol_alpha As Global.System.Data.DataColumn
        
        Private columnSaleBuy_Type As Global.System.Data.DataColumn
        
        Private columnSaleBuy_Value As Global.System.Data.DataColumn
        
        Private columnCurrency_Method As Global.System.Data.DataColumn
        
        Private columnExchangePrice As Global.System.Data.DataColumn
        
        Private columnNet_Amount As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoices_DetRowChanging As Viw_ExcInvoices_DetRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoices_DetRowChanged As Viw_ExcInvoices_DetRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoices_DetRowDeleting As Viw_ExcInvoices_DetRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_ExcInvoices_DetRowDeleted As Viw_ExcInvoices_DetRowChangeEventHandler
        
    End Class
    
End Class
