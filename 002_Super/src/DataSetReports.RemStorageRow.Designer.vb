Partial Public Class DataSetReports
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Viw_Rem_StorageRow
        Inherits Global.System.Data.DataRow
        
        Private tableViw_Rem_Storage As Viw_Rem_StorageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property R_Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.R_DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Date' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.R_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property R_Method() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.R_MethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Method' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.R_MethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property R_Amount() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.R_AmountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Amount' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.R_AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property R_currency_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.R_currency_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_currency_name' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.R_currency_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property R_Commission_V() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.R_Commission_VColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_Commission_V' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.R_Commission_VColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property country_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.country_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'country_name' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.country_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Delivery_option() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Delivery_optionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Delivery_option' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Delivery_optionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OptInMinute() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.OptInMinuteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OptInMinute' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.OptInMinuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Branch_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Branch_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch_Name' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Branch_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notes' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property F_Name_S() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.F_Name_SColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F_Name_S' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.F_Name_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FatherName_S() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.FatherName_SColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FatherName_S' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.FatherName_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property L_Name_S() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.L_Name_SColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L_Name_S' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.L_Name_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Sender_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Sender_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sender_Address' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Sender_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property F_Name_B() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.F_Name_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F_Name_B' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.F_Name_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FatherName_B() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.FatherName_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FatherName_B' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.FatherName_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property L_Name_B() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.L_Name_BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L_Name_B' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.L_Name_BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Beneficiary_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Beneficiary_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Beneficiary_Address' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Beneficiary_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Beneficiary_Phones() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Beneficiary_PhonesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Beneficiary_Phones' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Beneficiary_PhonesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RelationShip() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.RelationShipColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RelationShip' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.RelationShipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Reason_Desc() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Reason_DescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Reason_Desc' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Reason_DescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property F_Name_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.F_Name_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F_Name_By' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.F_Name_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FatherName_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.FatherName_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FatherName_By' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.FatherName_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property L_Name_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.L_Name_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L_Name_By' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.L_Name_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Amount_In() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Amount_InColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount_In' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Amount_InColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_currency_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_currency_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_currency_name' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_currency_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Currency_Method_IN() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Currency_Method_INColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency_Method_IN' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Currency_Method_INColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ExchangePrice_In() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.ExchangePrice_InColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExchangePrice_In' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.ExchangePrice_InColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_CommisionDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_CommisionDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_CommisionDesc' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_CommisionDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Comm_Exch_Value_In() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Comm_Exch_Value_InColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comm_Exch_Value_In' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Comm_Exch_Value_InColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_Comm_currency_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_Comm_currency_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_Comm_currency_name' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_Comm_currency_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ExchangePrice_In_Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.ExchangePrice_In_CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExchangePrice_In_Comm' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.ExchangePrice_In_CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property Net_Amount_In() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.Net_Amount_InColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Net_Amount_In' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.Net_Amount_InColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_Acc_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_Acc_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_Acc_No' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_Acc_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_Acc_Serial_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_Acc_Serial_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_Acc_Serial_No' in table 'Viw_Rem_Storage' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_Acc_Serial_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property In_Acc_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableViw_Rem_Storage.In_Acc_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_Acc_Name' in table 'Viw_Rem_Storage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableViw_Rem_Storage.In_Acc_NameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
