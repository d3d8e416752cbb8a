Option Strict Off
Option Explicit On

Partial Public Class DataSetReports
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Viw_Rem_StorageDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_Rem_StorageRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnR_UID = MyBase.Columns("R_UID")
            Me.columnR_No = MyBase.Columns("R_No")
            Me.columnR_Date = MyBase.Columns("R_Date")
            Me.columnR_Method = MyBase.Columns("R_Method")
            Me.columnR_Amount = MyBase.Columns("R_Amount")
            Me.columnR_currency_name = MyBase.Columns("R_currency_name")
            Me.columnR_Commission_V = MyBase.Columns("R_Commission_V")
            Me.columncountry_name = MyBase.Columns("country_name")
            Me.columnDelivery_option = MyBase.Columns("Delivery_option")
            Me.columnOptInMinute = MyBase.Columns("OptInMinute")
            Me.columnBranch_Name = MyBase.Columns("Branch_Name")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnF_Name_S = MyBase.Columns("F_Name_S")
            Me.columnFatherName_S = MyBase.Columns("FatherName_S")
            Me.columnL_Name_S = MyBase.Columns("L_Name_S")
            Me.columnSender_Address = MyBase.Columns("Sender_Address")
            Me.columnF_Name_B = MyBase.Columns("F_Name_B")
            Me.columnFatherName_B = MyBase.Columns("FatherName_B")
            Me.columnL_Name_B = MyBase.Columns("L_Name_B")
            Me.columnBeneficiary_Address = MyBase.Columns("Beneficiary_Address")
            Me.columnBeneficiary_Phones = MyBase.Columns("Beneficiary_Phones")
            Me.columnRelationShip = MyBase.Columns("RelationShip")
            Me.columnReason_Desc = MyBase.Columns("Reason_Desc")
            Me.columnF_Name_By = MyBase.Columns("F_Name_By")
            Me.columnFatherName_By = MyBase.Columns("FatherName_By")
            Me.columnL_Name_By = MyBase.Columns("L_Name_By")
            Me.columnAmount_In = MyBase.Columns("Amount_In")
            Me.columnIn_currency_name = MyBase.Columns("In_currency_name")
            Me.columnCurrency_Method_IN = MyBase.Columns("Currency_Method_IN")
            Me.columnExchangePrice_In = MyBase.Columns("ExchangePrice_In")
            Me.columnIn_CommisionDesc = MyBase.Columns("In_CommisionDesc")
            Me.columnComm_Exch_Value_In = MyBase.Columns("Comm_Exch_Value_In")
            Me.columnIn_Comm_currency_name = MyBase.Columns("In_Comm_currency_name")
            Me.columnExchangePrice_In_Comm = MyBase.Columns("ExchangePrice_In_Comm")
            Me.columnNet_Amount_In = MyBase.Columns("Net_Amount_In")
            Me.columnIn_Acc_No = MyBase.Columns("In_Acc_No")
            Me.columnIn_Acc_Serial_No = MyBase.Columns("In_Acc_Serial_No")
            Me.columnIn_Acc_Name = MyBase.Columns("In_Acc_Name")
            Me.columnAmount_Out = MyBase.Columns("Amount_Out")
            Me.columnOut_currency_name = MyBase.Columns("Out_currency_name")
            Me.columnCurrency_method_Out = MyBase.Columns("Currency_method_Out")
            Me.columnExchangePrice_Out = MyBase.Columns("ExchangePrice_Out")
            Me.columnOut_CommisionDesc = MyBase.Columns("Out_CommisionDesc")
            Me.columnComm_Exch_Value_Out = MyBase.Columns("Comm_Exch_Value_Out")
            Me.columnOut_Comm_currency_name = MyBase.Columns("Out_Comm_currency_name")
            Me.columnExchangePrice_Out_Comm = MyBase.Columns("ExchangePrice_Out_Comm")
            Me.columnOut_Acc_No = MyBase.Columns("Out_Acc_No")
            Me.columnOut_Acc_Serial_No = MyBase.Columns("Out_Acc_Serial_No")
            Me.columnOut_Acc_Name = MyBase.Columns("Out_Acc_Name")
            Me.columnNet_Amount_Out = MyBase.Columns("Net_Amount_Out")
            Me.columnBank_Type = MyBase.Columns("Bank_Type")
            Me.columnCheck_No = MyBase.Columns("Check_No")
            Me.columnMaturity_Date = MyBase.Columns("Maturity_Date")
            Me.columnBank_Name = MyBase.Columns("Bank_Name")
            Me.columnBank_Branch_Name = MyBase.Columns("Bank_Branch_Name")
            Me.columnBank_Address = MyBase.Columns("Bank_Address")
            Me.columnAgent_Name = MyBase.Columns("Agent_Name")
            Me.columnAgent_Address = MyBase.Columns("Agent_Address")
            Me.columnAgent_Phones = MyBase.Columns("Agent_Phones")
            Me.columnType_Move = MyBase.Columns("Type_Move")
            Me.columnBeneficiary_AccNo = MyBase.Columns("Beneficiary_AccNo")
            Me.columnIBANCode = MyBase.Columns("IBANCode")
            Me.columnFull_BankName = MyBase.Columns("Full_BankName")
            Me.columnGoodInfo = MyBase.Columns("GoodInfo")
            Me.columnOrigin_Country = MyBase.Columns("Origin_Country")
            Me.columnInvoice_No = MyBase.Columns("Invoice_No")
            Me.columnShipping_No = MyBase.Columns("Shipping_No")
            Me.columnBankMethod = MyBase.Columns("BankMethod")
            Me.columnCode_Type = MyBase.Columns("Code_Type")
            Me.columnCode_No = MyBase.Columns("Code_No")
            Me.columnBankNote = MyBase.Columns("BankNote")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnR_UID = New Global.System.Data.DataColumn("R_UID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_UID)
            Me.columnR_No = New Global.System.Data.DataColumn("R_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_No)
            Me.columnR_Date = New Global.System.Data.DataColumn("R_Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Date)
            Me.columnR_Method = New Global.System.Data.DataColumn("R_Method", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Method)
            Me.columnR_Amount = New Global.System.Data.DataColumn("R_Amount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Amount)
            Me.columnR_currency_name = New Global.System.Data.DataColumn("R_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_currency_name)
            Me.columnR_Commission_V = New Global.System.Data.DataColumn("R_Commission_V", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Commission_V)
            Me.columncountry_name = New Global.System.Data.DataColumn("country_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncountry_name)
            Me.columnDelivery_option = New Global.System.Data.DataColumn("Delivery_option", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelivery_option)
            Me.columnOptInMinute = New Global.System.Data.DataColumn("OptInMinute", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOptInMinute)
            Me.columnBranch_Name = New Global.System.Data.DataColumn("Branch_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Name)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnF_Name_S = New Global.System.Data.DataColumn("F_Name_S", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_Name_S)
            Me.columnFatherName_S = New Global.System.Data.DataColumn("FatherName_S", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatherName_S)
            Me.columnL_Name_S = New Global.System.Data.DataColumn("L_Name_S", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL_Name_S)
            Me.columnSender_Address = New Global.System.Data.DataColumn("Sender_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSender_Address)
            Me.columnF_Name_B = New Global.System.Data.DataColumn("F_Name_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_Name_B)
            Me.columnFatherName_B = New Global.System.Data.DataColumn("FatherName_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatherName_B)
            Me.columnL_Name_B = New Global.System.Data.DataColumn("L_Name_B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL_Name_B)
            Me.columnBeneficiary_Address = New Global.System.Data.DataColumn("Beneficiary_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBeneficiary_Address)
            Me.columnBeneficiary_Phones = New Global.System.Data.DataColumn("Beneficiary_Phones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBeneficiary_Phones)
            Me.columnRelationShip = New Global.System.Data.DataColumn("RelationShip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRelationShip)
            Me.columnReason_Desc = New Global.System.Data.DataColumn("Reason_Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReason_Desc)
            Me.columnF_Name_By = New Global.System.Data.DataColumn("F_Name_By", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_Name_By)
            Me.columnFatherName_By = New Global.System.Data.DataColumn("FatherName_By", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFatherName_By)
            Me.columnL_Name_By = New Global.System.Data.DataColumn("L_Name_By", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL_Name_By)
            Me.columnAmount_In = New Global.System.Data.DataColumn("Amount_In", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount_In)
            Me.columnIn_currency_name = New Global.System.Data.DataColumn("In_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_currency_name)
            Me.columnCurrency_Method_IN = New Global.System.Data.DataColumn("Currency_Method_IN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency_Method_IN)
            Me.columnExchangePrice_In = New Global.System.Data.DataColumn("ExchangePrice_In", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExchangePrice_In)
            Me.columnIn_CommisionDesc = New Global.System.Data.DataColumn("In_CommisionDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_CommisionDesc)
            Me.columnComm_Exch_Value_In = New Global.System.Data.DataColumn("Comm_Exch_Value_In", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComm_Exch_Value_In)
            Me.columnIn_Comm_currency_name = New Global.System.Data.DataColumn("In_Comm_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_Comm_currency_name)
            Me.columnExchangePrice_In_Comm = New Global.System.Data.DataColumn("ExchangePrice_In_Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExchangePrice_In_Comm)
            Me.columnNet_Amount_In = New Global.System.Data.DataColumn("Net_Amount_In", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNet_Amount_In)
            Me.columnIn_Acc_No = New Global.System.Data.DataColumn("In_Acc_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_Acc_No)
            Me.columnIn_Acc_Serial_No = New Global.System.Data.DataColumn("In_Acc_Serial_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_Acc_Serial_No)
            Me.columnIn_Acc_Name = New Global.System.Data.DataColumn("In_Acc_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIn_Acc_Name)
            Me.columnAmount_Out = New Global.System.Data.DataColumn("Amount_Out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount_Out)
            Me.columnOut_currency_name = New Global.System.Data.DataColumn("Out_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_currency_name)
            Me.columnCurrency_method_Out = New Global.System.Data.DataColumn("Currency_method_Out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency_method_Out)
            Me.columnExchangePrice_Out = New Global.System.Data.DataColumn("ExchangePrice_Out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExchangePrice_Out)
            Me.columnOut_CommisionDesc = New Global.System.Data.DataColumn("Out_CommisionDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_CommisionDesc)
            Me.columnComm_Exch_Value_Out = New Global.System.Data.DataColumn("Comm_Exch_Value_Out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComm_Exch_Value_Out)
            Me.columnOut_Comm_currency_name = New Global.System.Data.DataColumn("Out_Comm_currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_Comm_currency_name)
            Me.columnExchangePrice_Out_Comm = New Global.System.Data.DataColumn("ExchangePrice_Out_Comm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExchangePrice_Out_Comm)
            Me.columnOut_Acc_No = New Global.System.Data.DataColumn("Out_Acc_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_Acc_No)
            Me.columnOut_Acc_Serial_No = New Global.System.Data.DataColumn("Out_Acc_Serial_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_Acc_Serial_No)
            Me.columnOut_Acc_Name = New Global.System.Data.DataColumn("Out_Acc_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut_Acc_Name)
            Me.columnNet_Amount_Out = New Global.System.Data.DataColumn("Net_Amount_Out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNet_Amount_Out)
            Me.columnBank_Type = New Global.System.Data.DataColumn("Bank_Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBank_Type)
            Me.columnCheck_No = New Global.System.Data.DataColumn("Check_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheck_No)
            Me.columnMaturity_Date = New Global.System.Data.DataColumn("Maturity_Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMaturity_Date)
            Me.columnBank_Name = New Global.System.Data.DataColumn("Bank_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBank_Name)
            Me.columnBank_Branch_Name = New Global.System.Data.DataColumn("Bank_Branch_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBank_Branch_Name)
            Me.columnBank_Address = New Global.System.Data.DataColumn("Bank_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBank_Address)
            Me.columnAgent_Name = New Global.System.Data.DataColumn("Agent_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgent_Name)
            Me.columnAgent_Address = New Global.System.Data.DataColumn("Agent_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgent_Address)
            Me.columnAgent_Phones = New Global.System.Data.DataColumn("Agent_Phones", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgent_Phones)
            Me.columnType_Move = New Global.System.Data.DataColumn("Type_Move", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType_Move)
            Me.columnBeneficiary_AccNo = New Global.System.Data.DataColumn("Beneficiary_AccNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBeneficiary_AccNo)
            Me.columnIBANCode = New Global.System.Data.DataColumn("IBANCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIBANCode)
            Me.columnFull_BankName = New Global.System.Data.DataColumn("Full_BankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFull_BankName)
            Me.columnGoodInfo = New Global.System.Data.DataColumn("GoodInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGoodInfo)
            Me.columnOrigin_Country = New Global.System.Data.DataColumn("Origin_Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrigin_Country)
            Me.columnInvoice_No = New Global.System.Data.DataColumn("Invoice_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvoice_No)
            Me.columnShipping_No = New Global.System.Data.DataColumn("Shipping_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShipping_No)
            Me.columnBankMethod = New Global.System.Data.DataColumn("BankMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankMethod)
            Me.columnCode_Type = New Global.System.Data.DataColumn("Code_Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCode_Type)
            Me.columnCode_No = New Global.System.Data.DataColumn("Code_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCode_No)
            Me.columnBankNote = New Global.System.Data.DataColumn("BankNote", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBankNote)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewViw_Rem_StorageRow() As Viw_Rem_StorageRow
            Return CType(Me.NewRow,Viw_Rem_StorageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Viw_Rem_StorageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Viw_Rem_StorageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Viw_Rem_StorageRowChanged(Me, New Viw_Rem_StorageRowChangeEvent(CType(e.Row,Viw_Rem_StorageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Viw_Rem_StorageRowChanging(Me, New Viw_Rem_StorageRowChangeEvent(CType(e.Row,Viw_Rem_StorageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Viw_Rem_StorageRowDeleted(Me, New Viw_Rem_StorageRowChangeEvent(CType(e.Row,Viw_Rem_StorageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Viw_Rem_StorageRowDeleting(Me, New Viw_Rem_StorageRowChangeEvent(CType(e.Row,Viw_Rem_StorageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveViw_Rem_StorageRow(ByVal row As Viw_Rem_StorageRow)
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
            attribute2.FixedValue = "Viw_Rem_StorageDataTable"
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
    Partial Public Class Viw_Rem_PaidDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_Rem_PaidRow)
        
        Private columnR_UID As Global.System.Data.DataColumn
        
        Private columnPaid_No As Global.System.Data.DataColumn
        
        Private columnPaid_Date As Global.System.Data.DataColumn
        
        Private columnBranch_Name As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnF_Name_S As Global.System.Data.DataColumn
        
        Private columnFatherName_S As Global.System.Data.DataColumn
        
        Private columnL_Name_S As Global.System.Data.DataColumn
        
        Private columnSender_Address As Global.System.Data.DataColumn
        
        Private columnF_Name_B As Global.System.Data.DataColumn
        
        Private columnFatherName_B As Global.System.Data.DataColumn
        
        Private columnL_Name_B As Global.System.Data.DataColumn
        
        Private columnF_Name_By As Global.System.Data.DataColumn
        
        Private columnFatherName_By As Global.System.Data.DataColumn
        
        Private columnL_Name_By As Global.System.Data.DataColumn
        
        Private columnBeneficiary_Address As Global.System.Data.DataColumn
        
        Private columnBeneficiary_Phones As Global.System.Data.DataColumn
        
        Private columnRelationShip As Global.System.Data.DataColumn
        
        Private columnReason_Desc As Global.System.Data.DataColumn
        
        Private columnAmount_Owed As Global.System.Data.DataColumn
        
        Private columnR_currency_name As Global.System.Data.DataColumn
        
        Private columnPaid_currency_name As Global.System.Data.DataColumn
        
        Private columnCurrency_Method_Out As Global.System.Data.DataColumn
        
        Private columnExchangePrice_Out As Global.System.Data.DataColumn
        
        Private columnAmount_Paid As Global.System.Data.DataColumn
        
        Private columnCommission_method_out As Global.System.Data.DataColumn
        
        Private columnCommission_Of_Amount_out As Global.System.Data.DataColumn
        
        Private columnR_Amount As Global.System.Data.DataColumn
        
        Private columnType_Move As Global.System.Data.DataColumn
        
        Private columnBank_Type As Global.System.Data.DataColumn
        
        Private columnCheck_No As Global.System.Data.DataColumn
        
        Private columnMaturity_Date As Global.System.Data.DataColumn
        
        Private columnBank_Name As Global.System.Data.DataColumn
        
        Private columnBank_Branch_Name As Global.System.Data.DataColumn
        
        Private columnBank_Address As Global.System.Data.DataColumn
        
        Private columnCommisionDesc As Global.System.Data.DataColumn
        
        Private columnTotal_Paid_Amount As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Viw_Rem_Paid"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property R_UIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_UID
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_Rem_PaidRowChanging As Viw_Rem_PaidRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_Rem_PaidRowChanged As Viw_Rem_PaidRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_Rem_PaidRowDeleting As Viw_Rem_PaidRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event Viw_Rem_PaidRowDeleted As Viw_Rem_PaidRowChangeEventHandler
        
    End Class
    
End Class
