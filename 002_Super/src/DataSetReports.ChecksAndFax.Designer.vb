Partial Public Class DataSetReports
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Viw_Checks_MoveDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_Checks_MoveRow)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event Viw_Checks_MoveRowChanged As Viw_Checks_MoveRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event Viw_Checks_MoveRowDeleting As Viw_Checks_MoveRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event Viw_Checks_MoveRowDeleted As Viw_Checks_MoveRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Sub AddViw_Checks_MoveRow(ByVal row As Viw_Checks_MoveRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Function AddViw_Checks_MoveRow(
                            ByVal ID As String,
                            ByVal Parent_ID As String,
                            ByVal Collect_Kind As String,
                            ByVal Operate_Title As String,
                            ByVal Operate_Title_latin As String,
                            ByVal Branch_Id As String,
                            ByVal Branch_Name As String,
                            ByVal Branch_Name_Latin As String,
                            ByVal Collect_No As String,
                            ByVal Collect_Date As String,
                            ByVal Document_NO As String,
                            ByVal CostCenter_ID As String,
                            ByVal CostCenter_Name As String,
                            ByVal CostCenter_Name_Latin As String,
                            ByVal Currency_ID As String,
                            ByVal currency_name As String,
                            ByVal currency_name_Latin As String,
                            ByVal currency_symbol_alpha As String,
                            ByVal DebtAcc As String,
                            ByVal Acc_No As String,
                            ByVal Acc_Name As String,
                            ByVal Acc_Name_Latin As String,
                            ByVal CreditAcc As String,
                            ByVal C_Acc_No As String,
                            ByVal C_Acc_Name As String,
                            ByVal C_Acc_Name_Latin As String,
                            ByVal Check_Value As String,
                            ByVal Commission_Value As String,
                            ByVal Collect_Notes As String,
                            ByVal Lock_Status As String,
                            ByVal User_ID As String,
                            ByVal Login_Name As String) As Viw_Checks_MoveRow
            Dim rowViw_Checks_MoveRow As Viw_Checks_MoveRow = DirectCast(Me.NewRow(), Viw_Checks_MoveRow)
            Dim columnValuesArray() As Object = New Object() {ID, Parent_ID, Collect_Kind, Operate_Title, Operate_Title_latin, Branch_Id, Branch_Name, Branch_Name_Latin, Collect_No, Collect_Date, Document_NO, CostCenter_ID, CostCenter_Name, CostCenter_Name_Latin, Currency_ID, currency_name, currency_name_Latin, currency_symbol_alpha, DebtAcc, Acc_No, Acc_Name, Acc_Name_Latin, CreditAcc, C_Acc_No, C_Acc_Name, C_Acc_Name_Latin, Check_Value, Commission_Value, Collect_Notes, Lock_Status, User_ID, Login_Name}
            rowViw_Checks_MoveRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowViw_Checks_MoveRow)
            Return rowViw_Checks_MoveRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Viw_Checks_MoveDataTable = DirectCast(MyBase.Clone(), Viw_Checks_MoveDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Viw_Checks_MoveDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnParent_ID = MyBase.Columns("Parent_ID")
            Me.columnCollect_Kind = MyBase.Columns("Collect_Kind")
            Me.columnOperate_Title = MyBase.Columns("Operate_Title")
            Me.columnOperate_Title_latin = MyBase.Columns("Operate_Title_latin")
            Me.columnBranch_Id = MyBase.Columns("Branch_Id")
            Me.columnBranch_Name = MyBase.Columns("Branch_Name")
            Me.columnBranch_Name_Latin = MyBase.Columns("Branch_Name_Latin")
            Me.columnCollect_No = MyBase.Columns("Collect_No")
            Me.columnCollect_Date = MyBase.Columns("Collect_Date")
            Me.columnDocument_NO = MyBase.Columns("Document_NO")
            Me.columnCostCenter_ID = MyBase.Columns("CostCenter_ID")
            Me.columnCostCenter_Name = MyBase.Columns("CostCenter_Name")
            Me.columnCostCenter_Name_Latin = MyBase.Columns("CostCenter_Name_Latin")
            Me.columnCurrency_ID = MyBase.Columns("Currency_ID")
            Me.columncurrency_name = MyBase.Columns("currency_name")
            Me.columncurrency_name_Latin = MyBase.Columns("currency_name_Latin")
            Me.columncurrency_symbol_alpha = MyBase.Columns("currency_symbol_alpha")
            Me.columnDebtAcc = MyBase.Columns("DebtAcc")
            Me.columnAcc_No = MyBase.Columns("Acc_No")
            Me.columnAcc_Name = MyBase.Columns("Acc_Name")
            Me.columnAcc_Name_Latin = MyBase.Columns("Acc_Name_Latin")
            Me.columnCreditAcc = MyBase.Columns("CreditAcc")
            Me.columnC_Acc_No = MyBase.Columns("C_Acc_No")
            Me.columnC_Acc_Name = MyBase.Columns("C_Acc_Name")
            Me.columnC_Acc_Name_Latin = MyBase.Columns("C_Acc_Name_Latin")
            Me.columnCheck_Value = MyBase.Columns("Check_Value")
            Me.columnCommission_Value = MyBase.Columns("Commission_Value")
            Me.columnCollect_Notes = MyBase.Columns("Collect_Notes")
            Me.columnLock_Status = MyBase.Columns("Lock_Status")
            Me.columnUser_ID = MyBase.Columns("User_ID")
            Me.columnLogin_Name = MyBase.Columns("Login_Name")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnParent_ID = New Global.System.Data.DataColumn("Parent_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParent_ID)
            Me.columnCollect_Kind = New Global.System.Data.DataColumn("Collect_Kind", GetType(String), Nothing, Global.System.Data.MappingType.Element)

            MyBase.Columns.Add(Me.columnCollect_Kind)
            Me.columnOperate_Title = New Global.System.Data.DataColumn("Operate_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperate_Title)
            Me.columnOperate_Title_latin = New Global.System.Data.DataColumn("Operate_Title_latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperate_Title_latin)
            Me.columnBranch_Id = New Global.System.Data.DataColumn("Branch_Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Id)
            Me.columnBranch_Name = New Global.System.Data.DataColumn("Branch_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Name)
            Me.columnBranch_Name_Latin = New Global.System.Data.DataColumn("Branch_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch_Name_Latin)
            Me.columnCollect_No = New Global.System.Data.DataColumn("Collect_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCollect_No)
            Me.columnCollect_Date = New Global.System.Data.DataColumn("Collect_Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCollect_Date)
            Me.columnDocument_NO = New Global.System.Data.DataColumn("Document_NO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDocument_NO)
            Me.columnCostCenter_ID = New Global.System.Data.DataColumn("CostCenter_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_ID)
            Me.columnCostCenter_Name = New Global.System.Data.DataColumn("CostCenter_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_Name)
            Me.columnCostCenter_Name_Latin = New Global.System.Data.DataColumn("CostCenter_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostCenter_Name_Latin)
            Me.columnCurrency_ID = New Global.System.Data.DataColumn("Currency_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency_ID)
            Me.columncurrency_name = New Global.System.Data.DataColumn("currency_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_name)
            Me.columncurrency_name_Latin = New Global.System.Data.DataColumn("currency_name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_name_Latin)
            Me.columncurrency_symbol_alpha = New Global.System.Data.DataColumn("currency_symbol_alpha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency_symbol_alpha)
            Me.columnDebtAcc = New Global.System.Data.DataColumn("DebtAcc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebtAcc)
            Me.columnAcc_No = New Global.System.Data.DataColumn("Acc_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_No)
            Me.columnAcc_Name = New Global.System.Data.DataColumn("Acc_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_Name)
            Me.columnAcc_Name_Latin = New Global.System.Data.DataColumn("Acc_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAcc_Name_Latin)
            Me.columnCreditAcc = New Global.System.Data.DataColumn("CreditAcc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreditAcc)
            Me.columnC_Acc_No = New Global.System.Data.DataColumn("C_Acc_No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC_Acc_No)
            Me.columnC_Acc_Name = New Global.System.Data.DataColumn("C_Acc_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC_Acc_Name)
            Me.columnC_Acc_Name_Latin = New Global.System.Data.DataColumn("C_Acc_Name_Latin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC_Acc_Name_Latin)
            Me.columnCheck_Value = New Global.System.Data.DataColumn("Check_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheck_Value)
            Me.columnCommission_Value = New Global.System.Data.DataColumn("Commission_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommission_Value)
            Me.columnCollect_Notes = New Global.System.Data.DataColumn("Collect_Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCollect_Notes)
            Me.columnLock_Status = New Global.System.Data.DataColumn("Lock_Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLock_Status)
            Me.columnUser_ID = New Global.System.Data.DataColumn("User_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUser_ID)
            Me.columnLogin_Name = New Global.System.Data.DataColumn("Login_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin_Name)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function NewViw_Checks_MoveRow() As Viw_Checks_MoveRow
            Return DirectCast(Me.NewRow(), Viw_Checks_MoveRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Viw_Checks_MoveRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Viw_Checks_MoveRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Viw_Checks_MoveRowChangedEvent) Is Nothing) Then
                RaiseEvent Viw_Checks_MoveRowChanged(Me, New Viw_Checks_MoveRowChangeEvent(DirectCast(e.Row, Viw_Checks_MoveRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Viw_Checks_MoveRowChangingEvent) Is Nothing) Then
                RaiseEvent Viw_Checks_MoveRowChanging(Me, New Viw_Checks_MoveRowChangeEvent(DirectCast(e.Row, Viw_Checks_MoveRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Viw_Checks_MoveRowDeletedEvent) Is Nothing) Then
                RaiseEvent Viw_Checks_MoveRowDeleted(Me, New Viw_Checks_MoveRowChangeEvent(DirectCast(e.Row, Viw_Checks_MoveRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Viw_Checks_MoveRowDeletingEvent) Is Nothing) Then
                RaiseEvent Viw_Checks_MoveRowDeleting(Me, New Viw_Checks_MoveRowChangeEvent(DirectCast(e.Row, Viw_Checks_MoveRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub RemoveViw_Checks_MoveRow(ByVal row As Viw_Checks_MoveRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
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
            attribute2.FixedValue = "Viw_Checks_MoveDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class Viw_Export_FaxDataTable
        Inherits Global.System.Data.TypedTableBase(Of Viw_Export_FaxRow)

        Private columnR_UID As Global.System.Data.DataColumn

        Private columnR_Date As Global.System.Data.DataColumn

        Private columnNet_Amount_Out As Global.System.Data.DataColumn

        Private columnOut_currency_name As Global.System.Data.DataColumn

        Private columnSender As Global.System.Data.DataColumn

        Private columnBeneficiary As Global.System.Data.DataColumn

        Private columnBeneficiary_Address As Global.System.Data.DataColumn

        Private columnR_AutoNo_OutAcc As Global.System.Data.DataColumn

        Private columnFax_NotePerRemitt As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New()
            MyBase.New()
            Me.TableName = "Viw_Export_Fax"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property R_UIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_UID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property R_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_Date
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Net_Amount_OutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNet_Amount_Out
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Out_currency_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOut_currency_name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property SenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSender
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property BeneficiaryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeneficiary
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Beneficiary_AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeneficiary_Address
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property R_AutoNo_OutAccColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_AutoNo_OutAcc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Fax_NotePerRemittColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFax_NotePerRemitt
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
         Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As Viw_Export_FaxRow
            Get
                Return CType(Me.Rows(index), Viw_Export_FaxRow)
            End Get
        End Property

    End Class

End Class
