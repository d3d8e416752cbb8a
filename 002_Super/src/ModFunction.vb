Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports SuperC
Imports System.Text
Imports System.Threading
Imports System.Management
''' <summary>
''' Module of shared helpers called from the forms. It covers stored-procedure and count queries on
''' ClsDb.Connect, exchange-rate lookups, numeric text formatting driven by ClsSetting, main-menu
''' visibility from dongle or license data, confirmation prompts, and a Code 128 text encoder.
''' </summary>
Module ModFunction
    ''' <summary>
    ''' getExchangeRate fills this from the Method column it reads, so callers get back one of these
    ''' two values.
    ''' </summary>
    Enum MethodPrice As Integer
        Mul = 0
        Div = 1
    End Enum


    ''' <summary>
    ''' Passed to F_Get_Exchange_Rate as its integer value. The numbering does not follow
    ''' declaration order (Purchase is 0, Sale is 1), so the numbers, not the order, are what the
    ''' query receives.
    ''' </summary>
    Enum KindPrice As Integer
        Sale = 1
        Purchase = 0
        Breakeven = 2
    End Enum

    ''' <summary>
    ''' Sent to F_GetForeignExchRate as an integer by getExchangePrice111.
    ''' </summary>
    Public Enum OutputPriceType As Integer
        Sale = 0
        Purchase = 1
        Rating = 2
        LastExchange = 3
    End Enum
    ''' <summary>
    ''' Sent to F_GetForeignExchRate as an integer argument by getExchangePrice111.
    ''' </summary>
    Public Enum MethodType As Integer
        Mul = 0
        Div = 1
    End Enum

    ''' <summary>
    ''' Sent to F_GetForeignExchRate as an integer argument by getExchangePrice111.
    ''' </summary>
    Public Enum KindPriceType As Integer
        Remitt = 0
        Exchange = 1
    End Enum
    Public Function executeProcedure(ByVal ProcedureName As String, ByRef Parameters() As SqlClient.SqlParameter) As Boolean
        Try

            ' ReDim Preserve with an upper bound equal to the old Length adds exactly one slot.
            ' For example, four parameters (0 to 3) become five (0 to 4), and the new index 4 is
            ' Length - 1.
            ReDim Preserve Parameters(Parameters.Length)
            Parameters(Parameters.Length - 1) = New SqlClient.SqlParameter("@returnSuccess", SqlDbType.Bit)
            Parameters(Parameters.Length - 1).Direction = ParameterDirection.Output

            Dim Cmd As New SqlClient.SqlCommand()
            Cmd.Connection = ClsDb.Connect
            ' 600 seconds gives long procedures room to finish instead of failing at the 30-second
            ' default.
            Cmd.CommandTimeout = 600
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = ProcedureName
            Cmd.Parameters.AddRange(Parameters)
            Cmd.ExecuteNonQuery()
            ' The output value is only filled after ExecuteNonQuery returns. It is converted to
            ' Boolean implicitly, so a DBNull here throws and ends in the Catch, giving False.
            Return Parameters(Parameters.Length - 1).Value
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fire-and-forget overload: starts a new thread to run a parameterless procedure and returns
    ''' at once. The caller gets no result, and errors are swallowed inside the thread.
    ''' </summary>
    Public Sub executeProcedure(ByVal ProcedureName As String)

        Dim MyThread As New Thread(Sub()
                                       Try

                                           Dim Cmd As New SqlClient.SqlCommand()
                                           Cmd.Connection = ClsDb.Connect
                                           Cmd.CommandTimeout = 600
                                           Cmd.CommandType = CommandType.StoredProcedure
                                           Cmd.CommandText = ProcedureName
                                           Cmd.ExecuteNonQuery()

                                       Catch ex As Exception

                                       End Try
                                   End Sub)
        MyThread.Start()
    End Sub
    ''' <summary>
    ''' Updates one column of one row by Id through p_UpdateSpecificColumn. Table and column names
    ''' travel as parameter values, and the success bit comes back through executeProcedure, which
    ''' appends the fifth parameter.
    ''' </summary>
    Public Function executeUpdateFieldProcedure(ByVal Id As Integer, ByVal Table As String, ByVal Column As String, ByVal Value As Object) As Boolean
        Dim Parameters(0 To 3) As SqlClient.SqlParameter
        Parameters(0) = New SqlClient.SqlParameter("@ID", Id)
        Parameters(1) = New SqlClient.SqlParameter("@TableName", Table)
        Parameters(2) = New SqlClient.SqlParameter("@ColumnName", Column)
        Parameters(3) = New SqlClient.SqlParameter("@ValueUpdated", Value)
        Return executeProcedure("p_UpdateSpecificColumn", Parameters)
    End Function
    ''' <summary>
    ''' Removes the element at ItemIndex by copying every other element into a new array. An
    ''' out-of-range index still replaces the array with an equal copy. Removing the only element,
    ''' or passing an empty array, leaves Array as Nothing.
    ''' </summary>
    Public Sub removeItemSqlParameter(ByRef Array() As SqlParameter, ByVal ItemIndex As Integer)
        Dim newArray() As SqlParameter = Nothing
        Dim i As Integer = 0
        For i = 0 To Array.Length - 1
            If i = ItemIndex Then
                Continue For
            End If
            ' The first kept element creates a one-element array; each later one extends it by one
            ' slot.
            If newArray IsNot Nothing Then
                ReDim Preserve newArray(newArray.Length)
            Else
                ReDim Preserve newArray(0)
            End If

            newArray(newArray.Length - 1) = Array(i)
        Next
        Array = newArray
    End Sub
    ''' <summary>
    ''' Counts the rows of TableName. StrWhere, when given, is appended verbatim after WHERE, and
    ''' both strings go into the SQL text as given.
    ''' </summary>
    Public Function recordCountTable(ByVal TableName As String, Optional ByVal StrWhere As String = "") As Integer
        Dim ReadMaxCode As SqlClient.SqlDataReader
        ' For example, TableName "Tb_AccEntry" with StrWhere "Cancel_Status=0" gives "Select
        ' Count(*) AS Expr1 From Tb_AccEntry Where Cancel_Status=0".
        Dim commandStr As String = "Select Count(*) AS Expr1 From " & TableName & " " & IIf(StrWhere = "", "", "Where " & StrWhere)
        Dim CmdMaxCode As New SqlClient.SqlCommand(commandStr, ClsDb.Connect)
        ReadMaxCode = CmdMaxCode.ExecuteReader()
        Dim MaxCode As Integer
        While ReadMaxCode.Read
            ' Count(*) yields a single row, so the loop runs once and the count is taken through
            ' its string form.
            MaxCode = CInt(ReadMaxCode.Item(0).ToString)
        End While
        ReadMaxCode.Close()
        Return MaxCode
    End Function
    ''' <summary>
    ''' Loads every FliedId value of TableName, optionally filtered, in ascending order into
    ''' Identities, and returns how many there were. Identities is replaced, so any list the caller
    ''' passed is discarded. Values goes to ClsDb.Command together with the text.
    ''' </summary>
    Public Function getRecordCountTable(ByVal TableName As String, ByVal FliedId As String, ByRef Identities As List(Of Int64), Optional ByVal StrWhere As String = "", Optional ByVal Values() As Object = Nothing) As Integer
        ' IIf returns Object, hence the ToString before the ORDER BY part is concatenated.
        Dim commandStr As String = "SELECT " & FliedId & " FROM " & TableName & " " & IIf(StrWhere = "", "", "WHERE " & StrWhere).ToString & " ORDER BY " & FliedId
        Dim adp As New SqlClient.SqlDataAdapter(ClsDb.Command(commandStr, Values))
        adp.SelectCommand.CommandTimeout = 600
        Dim dt As New DataTable
        adp.Fill(dt)
        Dim MaxCode As Integer = dt.Rows.Count
        Identities = New List(Of Long)
        For i As Long = 0 To MaxCode - 1
            ' Val converts each value through its text form, so non-numeric text becomes 0 instead
            ' of throwing.
            Identities.Add(Val(dt.Rows(i).Item(0)))
        Next
        adp.Dispose()
        Return MaxCode
    End Function


    ''' <summary>
    ''' Reads a rate from F_Get_Exchange_Rate for the currency pair. Equal currencies return 1 at
    ''' once and leave Method untouched. Method is ByRef and receives the Method column of the last
    ''' row read. If no row comes back, the result stays 1 and Method keeps the caller's value.
    ''' </summary>
    Public Function getExchangeRate(ByVal FromCurrency As Integer, ByVal ToCurrency As Integer, ByRef Method As MethodPrice, ByVal Kind As KindPrice, ByVal BranchId As Integer, ByVal AccountId As Integer, ByVal UserId As Integer, Optional connection As SqlConnection = Nothing) As Double
        Dim ExchangePrice As Double = 1
        If FromCurrency = ToCurrency Then
            Return ExchangePrice
        End If
        ' Enums concatenate as their numbers. For example, currencies 2 and 5, KindPrice.Sale,
        ' branch 1, account 0 and user 3 give "SELECT Method, Price FROM F_Get_Exchange_Rate(2, 5,
        ' 1, NULL, 1, 0, 3)".
        Dim CommandStr As String = "SELECT Method, Price FROM F_Get_Exchange_Rate(" & FromCurrency & ", " & ToCurrency & ", " & Kind & ", NULL, " & BranchId & ", " & Val(AccountId) & ", " & UserId & ")"
        Dim con As SqlConnection = New SqlConnection
        ' A connection passed by the caller is used in place of ClsDb.Connect.
        If connection IsNot Nothing Then
            con = connection
        Else
            con = ClsDb.Connect
        End If
        ' The connection is opened only when it was closed, and closed again only in that case, so
        ' a connection the caller already had open stays open.
        Dim openedHere As Boolean = (con.State = ConnectionState.Closed)
        If openedHere Then con.Open()
        Dim Cmd As New SqlCommand(CommandStr, con)
        Dim dr As SqlDataReader = Cmd.ExecuteReader()
        While dr.Read
            Method = dr("Method")
            ExchangePrice = dr("Price")
        End While
        dr.Close()
        If openedHere Then con.Close()
        Return ExchangePrice
    End Function


    ''' <summary>
    ''' Single-value variant reading dbo.F_GetForeignExchRate, with each enum passed as its integer.
    ''' Equal currencies return 1 without a query, and an empty result also leaves 1. The value is
    ''' read as text and converted to Double.
    ''' </summary>
    Public Function getExchangePrice111(ByVal Currency1 As Integer, ByVal Currency2 As Integer, ByVal Method As MethodType, ByVal Kind As KindPriceType, ByVal Output As OutputPriceType, ByVal Branch As Integer, ByVal Account As Integer) As Double
        Dim ExchangePrice As Double = 1
        If Currency1 = Currency2 Then
            Return ExchangePrice
        End If
        Dim CommandStr As String = "SELECT dbo.F_GetForeignExchRate(" & Currency1 & ", " & Currency2 & ", " & Method & ", " & Kind & ", " & Output & ", " & Branch & ", " & Account & ")"
        Dim Cmd As New SqlCommand(CommandStr, ClsDb.Connect)
        Dim dr As SqlDataReader = Cmd.ExecuteReader()
        While dr.Read
            ExchangePrice = dr.Item(0).ToString
        End While
        dr.Close()
        Return ExchangePrice
    End Function
    ''' <summary>
    ''' KeyPress filter: sets Handled, which drops the key, unless the key is a digit, a character
    ''' in OtherSymbols, or a dot when WithDot is set. sender is late-bound and must expose a text
    ''' property. For example, with WithDot on and text "12.5", a second dot is dropped.
    ''' </summary>
    Public Sub filterNumberOnly(ByVal sender As Object, ByRef ev As System.Windows.Forms.KeyPressEventArgs, Optional ByVal WithDot As Boolean = False, Optional ByVal OtherSymbols As String = "")
        ' Backspace (8) and Enter (13) always pass through unfiltered.
        If Asc(ev.KeyChar) <> CInt(System.Windows.Forms.Keys.Back) And Asc(ev.KeyChar) <> CInt(System.Windows.Forms.Keys.Enter) Then
            Dim SystemSymnols As String = "1234567890" + OtherSymbols
            If WithDot = True Then
                SystemSymnols = SystemSymnols & "."
            End If
            ' A dot is rejected whenever the text already holds one, even if OtherSymbols lists a
            ' dot.
            If ev.KeyChar.ToString = "." Then
                If sender.text.ToString().Contains(".") Then
                    ev.Handled = True
                    Exit Sub
                End If
            End If
            ev.Handled = Not SystemSymnols.Contains(ev.KeyChar.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Returns every maximized MDI child of FrmMain to normal size; minimized and normal children
    ''' are left alone.
    ''' </summary>
    Public Sub normalFormWindowState()
        For Each form As Form In FrmMain.MdiChildren
            If form.WindowState = FormWindowState.Maximized Then
                form.WindowState = FormWindowState.Normal
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds the position of the cell's Value among its Items by equality. When several items
    ''' match, the last match wins. When none matches, the result is 0, the same as a match on the
    ''' first item.
    ''' </summary>
    Public Function getSelectedIndexComboBoxCell(ByVal Cmb As DataGridViewComboBoxCell) As Integer
        Dim Index As Integer = 0
        For i As Integer = 0 To Cmb.Items.Count - 1
            If Cmb.Items(i) = Cmb.Value Then
                Index = i
            End If
        Next
        Return Index
    End Function
    ''' <summary>
    ''' Sets Value to the item at Index. An Index below 0 or past the last item leaves Value
    ''' unchanged.
    ''' </summary>
    Public Sub setSelectedIndexComboBoxCell(ByVal Cmb As DataGridViewComboBoxCell, ByVal Index As Integer)
        For i As Integer = 0 To Cmb.Items.Count - 1
            If i = Index Then
                Cmb.Value = Cmb.Items(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws a separator of two lines, gray above silver, across each panel that is given: at y 37
    ''' and 38 in Top, and at y 1 and 2 in Bottom. Each call adds a new ShapeContainer, so calling
    ''' it again on the same panel stacks another pair.
    ''' </summary>
    Public Sub addLineShape(ByVal Top As Panel, ByVal Bottom As Panel)

        If Top IsNot Nothing Then
            Dim ShapeContainer1 As New Microsoft.VisualBasic.PowerPacks.ShapeContainer
            ShapeContainer1.Parent = Top

            ' The width is taken at call time; the left, top and right anchors then stretch the
            ' line when the panel resizes.
            With New Microsoft.VisualBasic.PowerPacks.LineShape(0, 37, Top.Width, 37)
                .Parent = ShapeContainer1
                .BorderColor = Color.Gray
                .BringToFront()
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            End With
            With New Microsoft.VisualBasic.PowerPacks.LineShape(0, 38, Top.Width, 38)
                .Parent = ShapeContainer1
                .BorderColor = Color.Silver
                .BringToFront()
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            End With
        End If
        If Bottom IsNot Nothing Then
            Dim ShapeContainer1 As New Microsoft.VisualBasic.PowerPacks.ShapeContainer
            ShapeContainer1.Parent = Bottom
            With New Microsoft.VisualBasic.PowerPacks.LineShape(0, 1, Bottom.Width, 1)
                .Parent = ShapeContainer1
                .BorderColor = Color.Gray
                .BringToFront()
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            End With
            With New Microsoft.VisualBasic.PowerPacks.LineShape(0, 2, Bottom.Width, 2)
                .Parent = ShapeContainer1
                .BorderColor = Color.Silver
                .BringToFront()
                .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            End With
        End If
    End Sub
    ''' <summary>
    ''' Builds a custom numeric format string: one optional "#" per allowed decimal digit after a
    ''' dot, prefixed by "#,0" with digit grouping or "0" without. For example, 2 digits with
    ''' grouping give "#,0.##", which shows 1234.5 as "1,234.5"; 0 digits without grouping give "0".
    ''' </summary>
    Public Function getFormatNumber(Optional ByVal FormatExchangePrice As Boolean = False) As String
        Dim format As String = ""
        ' FormatExchangePrice selects the price digit count. A count of 0 makes the loop run zero
        ' times, so no dot is added.
        For i As Byte = 1 To IIf(FormatExchangePrice, ClsSetting.DigitsAfterDecimalPrice, ClsSetting.DigitsAfterDecimal)
            format = format & "#"
        Next
        If format.Trim.Length > 0 Then
            format = "." & format.Trim
        End If
        If ClsSetting.DigitGrouping = True Then
            format = "#,0" & format
        Else
            format = "0" & format
        End If
        Return format
    End Function
    ''' <summary>
    ''' Removes comma separators, then parses with Val, which reads leading numeric characters and
    ''' stops at the first other one. For example, "1,234.50" gives 1234.5 and "12abc" gives 12.
    ''' Nothing or unparsable text gives 0.
    ''' </summary>
    Public Function getNumber(ByVal Number As String) As Double
        Dim myStr As String = ""
        If Number IsNot Nothing Then
            myStr = Number.Replace(",", "")
        End If
        Return Val(myStr)
    End Function
    ''' <summary>
    ''' Applies ClsSetting.DateFormat, plus TimeFormat when withTime is set, as the picker's
    ''' CustomFormat.
    ''' </summary>
    Public Sub setFormatDateTimePicker(ByRef dtp As DateTimePicker, Optional withTime As Boolean = False)
        Dim sDateFormat As String = ClsSetting.DateFormat
        If withTime Then
            sDateFormat = sDateFormat & " " & ClsSetting.TimeFormat
        End If
        ' Under right-to-left layout the whole pattern is reversed character by character. For
        ' example, "dd/MM/yyyy HH:mm" becomes "mm:HH yyyy/MM/dd".
        If dtp.RightToLeftLayout = True Then
            dtp.CustomFormat = StrReverse(sDateFormat)
        Else
            dtp.CustomFormat = sDateFormat
        End If
    End Sub
    ''' <summary>
    ''' Reformats a text box's content in place as the user types. The whole part is regrouped
    ''' through getFormatNumber. The typed decimal part is kept as typed unless it exceeds the
    ''' allowed digits, in which case it is rounded by ClsSetting.RoundingType. The caret is then
    ''' shifted by the change in length. sender is late-bound and needs Text and SelectionStart.
    ''' </summary>
    Public Sub setFormatNumber(ByRef sender As Object, Optional ByVal FormatExchangePrice As Boolean = False)
        If sender Is Nothing OrElse sender.Text.ToString.Length = 0 Then
            Exit Sub
        End If
        ' Mid starting at the last position gives the last character, so a trailing dot such as in
        ' "12." is kept, with an empty decimal part.
        Dim isExistsDot As Boolean = Mid(sender.Text, sender.Text.ToString.Length, sender.Text.ToString.Length) = "."
        Dim WholeNumber As String = ""
        Dim DecimalNumber As String = ""
        Dim arr() As String = Split(sender.Text, ".")
        WholeNumber = arr(0)
        If arr.Length > 1 Then
            isExistsDot = True
            DecimalNumber = arr(1)
        End If

        'Rounding Type Decimal Number
        Dim DigitsAfterDecimal As Byte = IIf(FormatExchangePrice, ClsSetting.DigitsAfterDecimalPrice, ClsSetting.DigitsAfterDecimal)
        ' Trace with 2 allowed digits and fraction "456": type 0 rounds 0.456 to 0.46; type 1
        ' takes Ceiling(45.6)=46 and gives 0.46; type 2 takes Floor and gives 0.45. Midpoints
        ' follow Math.Round's default to-even rule.
        If DecimalNumber.Length > DigitsAfterDecimal Then
            Select Case ClsSetting.RoundingType
                Case 0
                    DecimalNumber = Math.Round(Val("0." & DecimalNumber), DigitsAfterDecimal)
                Case 1 'Ceiling
                    DecimalNumber = Math.Ceiling(Val("0." & DecimalNumber) * Math.Pow(10, DigitsAfterDecimal))
                    DecimalNumber = Val(DecimalNumber) / Math.Pow(10, DigitsAfterDecimal)
                Case 2 'Floor
                    DecimalNumber = Math.Floor(Val("0." & DecimalNumber) * Math.Pow(10, DigitsAfterDecimal))
                    DecimalNumber = Val(DecimalNumber) / Math.Pow(10, DigitsAfterDecimal)

            End Select

            ' A fraction that rounds to a whole 0 or 1 is folded into the whole part and the dot
            ' is dropped. For example, "1,299.996" with 2 digits becomes 1299 + 1, shown as
            ' "1,300".
            If Val(DecimalNumber) = 0 Or Val(DecimalNumber) = 1 Then
                WholeNumber = getNumber(WholeNumber) + Val(DecimalNumber)
                isExistsDot = False
                DecimalNumber = ""
            End If
            ' Strips the "0." that the number-to-text conversion leaves, for example "0.46"
            ' becomes "46".
            DecimalNumber = DecimalNumber.Replace("0.", "")
        End If
        'End
        Dim WholeNumberValue As Double = getNumber(WholeNumber)
        ' Caret shift example: typing "1234" with the caret at 4 yields "1,234". The length grows
        ' by 1, so the caret moves to 5 and stays after the last digit; a negative result is
        ' clamped to 0.
        Dim beforeCursorSignPosition As Integer = sender.SelectionStart
        Dim beforeLenght As Integer = sender.Text.Length
        sender.Text = Format(WholeNumberValue, getFormatNumber(FormatExchangePrice)) & IIf(isExistsDot, "." & DecimalNumber, "")
        Dim newPosition As Integer = beforeCursorSignPosition + (sender.Text.Length - beforeLenght)
        sender.SelectionStart = IIf(newPosition >= 0, newPosition, 0)
    End Sub
    ''' <summary>
    ''' Sets which main-menu groups are shown. Precedence runs from a hardware dongle, to a license
    ''' row for the C: volume serial with a matching build, to a license row for another build, to
    ''' none. The last two branches read the registry SystemType string. FrmMain.Tag records the
    ''' branch taken as 1, 2, 3 or 0.
    ''' </summary>
    Public Sub ShowMainMenu()
        Dim AccessCurrent As Boolean = (currentLoginUserId > 0 And currentLoginBranchId)
        FrmMain.MnuFileRotateDb.Enabled = AccessCurrent
        FrmMain.MnuFileDb_Backup.Enabled = AccessCurrent
        FrmMain.MnuFileDb_Restore.Enabled = AccessCurrent

        'Main Menu
        Dim OldVisible(0 To FrmMain.Menu_Main.Items.Count - 1) As Object
        ' Snapshot of each top-level item's visibility, compared at the end to decide whether the
        ' toolbar must be rebuilt.
        For i As Integer = 0 To FrmMain.Menu_Main.Items.Count - 1
            OldVisible(i) = FrmMain.Menu_Main.Items(i).Visible
        Next
        ' The upper-cased C: volume serial is passed through License.encode and used as the key
        ' for the license lookup. ActiveIsTemp repeats the same steps.
        Dim HDD As New ManagementObject("win32_logicaldisk.deviceid=""C:""")
        Dim serialNumber As String = HDD("VolumeSerialNumber").ToString.Trim.ToUpper
        Dim objLicense As New License
        Dim Encode As String = objLicense.encode(serialNumber)
        Dim dt As DataTable = objLicense.findLicense(Encode)
        Dim VerNo As Integer = objLicense.getVersion()
        Dim Dongle As New ClsDongle()
        ' The dongle wins. Each readDongleModule index drives one group, and Vouchers and Tools
        ' follow Accounts.
        If Dongle.Success Then 'Read key From Dongle
            FrmMain.MnuAccounts.Visible = Dongle.readDongleModule(0) And AccessCurrent
            FrmMain.MnuVouchers.Visible = FrmMain.MnuAccounts.Visible
            FrmMain.MnuTools.Visible = FrmMain.MnuAccounts.Visible
            FrmMain.MnuRemittance.Visible = Dongle.readDongleModule(1) And AccessCurrent
            FrmMain.MnuExchange.Visible = Dongle.readDongleModule(2) And AccessCurrent
            FrmMain.MnuStores.Visible = Dongle.readDongleModule(3) And AccessCurrent
            FrmMain.MnuCars.Visible = Dongle.readDongleModule(4) And AccessCurrent
            FrmMain.MnuGold.Visible = Dongle.readDongleModule(5) And AccessCurrent
            FrmMain.Tag = 1
        ElseIf dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso VerNo = My.Application.Info.Version.Build Then 'Read key from HDD if Temp Version
            Dim SyncType As String = dt(0)("License").ToString
            FrmMain.MnuAccounts.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuVouchers.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuTools.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuRemittance.Visible = AccessCurrent And SyncType.Contains("MT")
            FrmMain.MnuExchange.Visible = AccessCurrent And SyncType.Contains("CE")
            FrmMain.MnuStores.Visible = AccessCurrent And SyncType.Contains("SM")
            FrmMain.MnuCars.Visible = AccessCurrent And SyncType.Contains("CG")
            FrmMain.MnuGold.Visible = AccessCurrent And SyncType.Contains("GT")
            FrmMain.Tag = 2
        ElseIf (dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso VerNo <> My.Application.Info.Version.Build) Then
            Dim SyncType As String = GetSetting("SuperForAccounting", "Super", "SystemType", "GA+MT+CE+SM+CG+GT")
            FrmMain.MnuAccounts.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuVouchers.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuTools.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuRemittance.Visible = AccessCurrent And SyncType.Contains("MT")
            FrmMain.MnuExchange.Visible = AccessCurrent And SyncType.Contains("CE")
            FrmMain.MnuStores.Visible = AccessCurrent And SyncType.Contains("SM")
            FrmMain.MnuCars.Visible = AccessCurrent And SyncType.Contains("CG")
            FrmMain.MnuGold.Visible = AccessCurrent And SyncType.Contains("GT")
            FrmMain.Tag = 3
        Else
            ' Without dongle or license, the groups saved by an earlier call stay in effect
            ' through the registry value.
            Dim SyncType As String = GetSetting("SuperForAccounting", "Super", "SystemType", "GA+MT+CE+SM+CG+GT")

            FrmMain.MnuAccounts.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuVouchers.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuTools.Visible = AccessCurrent And SyncType.Contains("GA")
            FrmMain.MnuRemittance.Visible = AccessCurrent And SyncType.Contains("MT")
            FrmMain.MnuExchange.Visible = AccessCurrent And SyncType.Contains("CE")
            FrmMain.MnuStores.Visible = AccessCurrent And SyncType.Contains("SM")
            FrmMain.MnuCars.Visible = AccessCurrent And SyncType.Contains("CG")
            FrmMain.MnuGold.Visible = AccessCurrent And SyncType.Contains("GT")
            FrmMain.Tag = 0
        End If
        ' After login the visible groups are saved as a "+"-joined code list. For example,
        ' Accounts and Exchange visible give "GA+CE". With Accounts hidden the string starts with
        ' "+", which Contains still matches.
        If currentLoginUserId > 0 Then
            Dim val As String = ""
            If FrmMain.MnuAccounts.Visible = True Then
                val = "GA"
            End If

            If FrmMain.MnuRemittance.Visible = True Then
                val = val & "+MT"
            End If
            If FrmMain.MnuExchange.Visible = True Then
                val = val & "+CE"
            End If
            If FrmMain.MnuStores.Visible = True Then
                val = val & "+SM"
            End If
            If FrmMain.MnuCars.Visible = True Then
                val = val & "+CG"
            End If
            If FrmMain.MnuGold.Visible = True Then
                val = val & "+GT"
            End If
            SaveSetting("SuperForAccounting", "Super", "SystemType", val)
        End If
        ' The toolbar is rebuilt once, at the first top-level item whose visibility differs from
        ' the snapshot.
        For i As Integer = 0 To FrmMain.Menu_Main.Items.Count - 1
            If OldVisible(i) <> FrmMain.Menu_Main.Items(i).Visible Then
                FrmMain.CreateControlsForToolsbar()
                Exit For
            End If
        Next
        ' Only when both a user and a branch are set is the lock image removed and print page
        ' setup loaded.
        If Val(currentLoginUserId) > 0 And Val(currentLoginBranchId) > 0 Then
            FrmMain.Controls.RemoveByKey("ImgLock")
            ClsReport.ReadPrintPageSetup()
        End If
    End Sub

    ''' <summary>
    ''' Prompts only when the NotificationClosing option is on. Otherwise it returns Yes, so callers
    ''' go ahead without asking.
    ''' </summary>
    Public Function MessageQuestionCloseWindows() As MsgBoxResult
        Dim response As MsgBoxResult = MsgBoxResult.Yes
        If ClsOption.GetOptionScalar(ClsOption.Optionsoftwarecode.NotificationClosing) = True Then
            response = MsgBox(getLanguage(169), MsgBoxStyle.YesNo + MsgBoxStyle.Question + msgBoxAlignment, getLanguage(162))
        End If
        Return response
    End Function
    ''' <summary>
    ''' Same pattern, gated by NotificationSaving; Yes when the prompt is off.
    ''' </summary>
    Public Function MessageQuestionSave() As MsgBoxResult
        Dim response As MsgBoxResult = MsgBoxResult.Yes
        If ClsOption.GetOptionScalar(ClsOption.Optionsoftwarecode.NotificationSaving) = True Then
            response = MsgBox(getLanguage(171), MsgBoxStyle.YesNo + MsgBoxStyle.Question + msgBoxAlignment, getLanguage(162))
        End If
        Return response
    End Function
    ''' <summary>
    ''' Same pattern, gated by NotificationEdit; Yes when the prompt is off.
    ''' </summary>
    Public Function MessageQuestionUpdate() As MsgBoxResult
        Dim response As MsgBoxResult = MsgBoxResult.Yes
        If ClsOption.GetOptionScalar(ClsOption.Optionsoftwarecode.NotificationEdit) = True Then
            response = MsgBox(getLanguage(173), MsgBoxStyle.YesNo + MsgBoxStyle.Question + msgBoxAlignment, getLanguage(162))
        End If
        Return response
    End Function
    ''' <summary>
    ''' Same pattern, gated by NotificationDelete; Yes when the prompt is off.
    ''' </summary>
    Public Function MessageQuestionDelete() As MsgBoxResult
        Dim response As MsgBoxResult = MsgBoxResult.Yes
        If ClsOption.GetOptionScalar(ClsOption.Optionsoftwarecode.NotificationDelete) = True Then
            response = MsgBox(getLanguage(176), MsgBoxStyle.YesNo + MsgBoxStyle.Question + msgBoxAlignment, getLanguage(162))
        End If
        Return response
    End Function
    ''' <summary>
    ''' Drops the first space-separated token and rejoins the rest with single spaces. For example,
    ''' "1021 Cash Box" gives "Cash Box".
    ''' </summary>
    Public Function removeAccountNo(ByVal AccountName As String) As String
        Dim arr As String() = AccountName.Split(" ")
        Dim name As String = ""
        For i As Integer = 1 To arr.Length - 1
            name = name & " " & arr(i)
        Next
        Return name.Trim
    End Function
    ''' <summary>
    ''' Keeps only the first token and trims trailing dashes from it. For example, "1021- Cash"
    ''' gives "1021".
    ''' </summary>
    Public Function removeAccountName(ByVal AccountName As String) As String
        Dim arr As String() = AccountName.Split(" ")
        Dim name As String = arr(0)
        Return name.TrimEnd("-").Trim
    End Function
    ''' <summary>
    ''' Returns the first space-separated token. For example, "M-15 Steel Bar" gives "M-15".
    ''' </summary>
    Public Function removeMaterialName(ByVal MaterialName As String) As String
        Dim arr() As String = MaterialName.Split(" ")
        If arr.Length > 0 Then
            Return arr(0).Trim
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Keeps every character for which Char.IsNumber is true, which also admits non-ASCII digits
    ''' and other numeric symbols. For example, "A1-2b3" gives "123".
    ''' </summary>
    Public Function GetNumbersFromString(ByVal str As String) As String
        Dim sb As StringBuilder = New StringBuilder()
        For Each c As Char In str
            If [Char].IsNumber(c) Then
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Compares this build with the highest V_Build in Tb_ReleaseHistory, which is 0 when the table
    ''' is empty. Equal builds mean ready. A higher database build shows a warning and returns
    ''' False. A lower one opens FrmUpdate and is ready only on OK. Builds of 0 or 1 skip everything
    ''' and return False.
    ''' </summary>
    Public Function checkUpdate() As Boolean
        Dim ready As Boolean = False
        If My.Application.Info.Version.Build > 1 Then
            Dim maxversion As Integer = ClsDb.GetDataTable("Tb_ReleaseHistory", "ISNULL(MAX(V_Build), 0)", "", "")(0).Item(0)
            Dim versionNeeded As Integer = My.Application.Info.Version.Build
            If maxversion = versionNeeded Then
                ready = True
            ElseIf maxversion > versionNeeded Then
                MsgBox(getLanguage(819), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            ElseIf maxversion < versionNeeded Then
                If FrmUpdate.ShowDialog() = DialogResult.OK Then
                    ready = True
                End If
            End If
        End If
        Return ready
    End Function

    ''' <summary>
    ''' Returns False at the first unmet rule: minimum length, then minimum counts of ASCII
    ''' uppercase, lowercase, digits and other characters. With the defaults, "Abcdef1!" passes and
    ''' "abcdef1!" fails for lack of an uppercase letter.
    ''' </summary>
    Public Function ValidatePassword(ByVal pwd As String, Optional ByVal minLength As Integer = 8, _
     Optional ByVal numUpper As Integer = 1, Optional ByVal numLower As Integer = 1, Optional _
     ByVal numNumbers As Integer = 1, Optional ByVal numSpecial As Integer = 1) As Boolean
        ' Replace [A-Z] with \p{Lu}, to include Unicode uppercase characters.
        Dim upper As Regex = New Regex("[A-Z]")
        ' Replace [a-z] with \p{Ll}, to include Unicode lowercase characters.
        Dim lower As Regex = New Regex("[a-z]")
        Dim number As Regex = New Regex("[0-9]")
        ' Special is "none of the above".
        Dim special As Regex = New Regex("[^a-zA-Z0-9]")

        ' Len of Nothing is 0, so a missing password fails the default length rule.
        If Len(pwd) < minLength Then
            Return False
        End If

        If upper.Matches(pwd).Count < numUpper Then
            Return False
        End If

        If lower.Matches(pwd).Count < numLower Then
            Return False
        End If

        If number.Matches(pwd).Count < numNumbers Then
            Return False
        End If

        ' Spaces and letters outside A-Z and a-z, such as é, count toward the special total.
        If special.Matches(pwd).Count < numSpecial Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Permission code 15 must grant read, or a message is shown and nothing opens. The first
    ''' non-cancelled Tb_AccEntry row matching KindEntry and Move_ID opens in FrmEntryReview as an
    ''' MDI child. If no row matches, nothing happens.
    ''' </summary>
    Public Sub OpenVoucherEntries(ByVal Move_ID As Integer, ByVal KindEntry As Integer)
        Dim permission = New ClsPermission(Val(currentLoginUserId), 15, Val(currentLoginBranchId))
        If permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim dtEntry = ClsDb.GetDataTable("Tb_AccEntry", "ID", "Cancel_Status=0 and KindEntry=" & KindEntry & " and MoveID = " & Move_ID, "")
        If dtEntry.Rows.Count = 0 Then Exit Sub
        Dim ID As Integer = dtEntry(0)(0)
        Dim Entry = New FrmEntryReview(Val(ID), permission)
        Entry.MdiParent = FrmMain
        Entry.Show()
    End Sub
    ''' <summary>
    ''' Allows new entries when a dongle is present or ActiveIsTemp is True. Otherwise it allows
    ''' them only while Tb_AccEntry holds 200 rows or fewer, cancelled ones included. Or does not
    ''' short-circuit, so the license lookup runs even when the dongle succeeded.
    ''' </summary>
    Public Function CheckActiveAndCountEntries() As Boolean
        Dim Dongle As New ClsDongle()
        If Dongle.Success = True Or ActiveIsTemp() = True Then 'Read key From Dongle
            Return True
        End If
        If Val(ClsDb.GetDataTable("Tb_AccEntry", "COUNT(*)", "", "")(0)(0)) <= 200 Then
            Return True
        Else
            MsgBox("هذه النسخة تجريبية، محدودة عدد العمليات." + Chr(13) + Chr(10) + "لا يمكن تسجيل عمليات جديدة.", MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Return False
        End If
    End Function
    ''' <summary>
    ''' True only when a license row exists for the encoded C: volume serial and its version equals
    ''' this build, the same test ShowMainMenu uses for its second branch.
    ''' </summary>
    Public Function ActiveIsTemp() As Boolean
        Dim HDD As New ManagementObject("win32_logicaldisk.deviceid=""C:""")
        Dim serialNumber As String = HDD("VolumeSerialNumber").ToString.Trim.ToUpper
        Dim objLicense As New License
        Dim Encode As String = objLicense.encode(serialNumber)
        Dim dt As DataTable = objLicense.findLicense(Encode)
        Dim VerNo As Integer = objLicense.getVersion()
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso VerNo = My.Application.Info.Version.Build Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Mirrors the image horizontally in place under right-to-left layout; a second call on the
    ''' same image flips it back.
    ''' </summary>
    Public Sub RotateImageRightLayout(ByRef Img As Image)
        If FrmMain.RightToLeftLayout Then
            Img.RotateFlip(RotateFlipType.RotateNoneFlipX)
        End If
    End Sub
    ''' <summary>
    ''' Covers the form with a gray fill panel holding a centered bold label, named "waitPanal" and
    ''' "waitTitle" for later lookup. The label's Tag keeps its starting text. A second call adds
    ''' another pair, and the name lookups return the first match.
    ''' </summary>
    Public Sub setWaitForm(ByVal frm As Form)
        Dim waitpanel As New Panel
        waitpanel.BackColor = Color.FromArgb(224, 224, 224)
        waitpanel.Dock = DockStyle.Fill
        waitpanel.TabIndex = 0
        waitpanel.Name = "waitPanal"

        Dim lbl As New Label
        lbl.AutoSize = False
        lbl.Dock = DockStyle.Fill
        lbl.Text = getLanguage(959)
        lbl.Tag = lbl.Text
        lbl.Font = New Font(frm.Font.Name, 12, FontStyle.Bold)
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Name = "waitTitle"

        frm.Controls.Add(waitpanel)
        frm.Controls.Add(lbl)
        ' The panel is raised above the other controls before the label is moved into it by name.
        frm.Controls("waitPanal").BringToFront()
        frm.Controls("waitTitle").Parent = frm.Controls("waitPanal")
    End Sub
    ''' <summary>
    ''' Maps indexes 0 to 6 to language strings 994 to 1000; any other index gives an empty string.
    ''' </summary>
    Public Function getDayName(ByVal DayIndex As Byte) As String
        Dim DayName As String = ""
        Select Case DayIndex
            Case 0
                DayName = getLanguage(994)
            Case 1
                DayName = getLanguage(995)
            Case 2
                DayName = getLanguage(996)
            Case 3
                DayName = getLanguage(997)
            Case 4
                DayName = getLanguage(998)
            Case 5
                DayName = getLanguage(999)
            Case 6
                DayName = getLanguage(1000)
        End Select
        Return DayName
    End Function
    ''' <summary>
    ''' Builds the character string for a Code 128 font. Runs of digits are packed two per character
    ''' and other text is written one character per character, with marker characters switching
    ''' between the two modes. A mod-103 check character and Chr(206) are appended at the end. Empty
    ''' or out-of-range input only writes a console line, and encoding continues.
    ''' </summary>
    Public Function BarcodeCode128Encode(ByVal chaine As String) As String
        Dim i As Integer = 1
        Dim constante As Integer = 0
        Dim calculette As Integer
        Dim type_texte As Boolean
        Dim chaine_codee As String = ""
        Dim longueur_chaine As Integer = chaine.Length
        If longueur_chaine = 0 Then
            Console.WriteLine("\n chaine vide")
        Else
            For i = 0 To longueur_chaine - 1
                If Asc(chaine(i)) < 32 Or Asc(chaine(i)) > 126 Then
                    Console.WriteLine("\n chaine invalide")
                End If
            Next
        End If
        type_texte = True
        i = 0
        While i < longueur_chaine
            If type_texte = True Then
                ' At the start, or when exactly the last four characters remain, four digits are
                ' enough to enter pair mode; elsewhere six are needed.
                If i = 0 Or i + 3 = longueur_chaine - 1 Then
                    calculette = 4
                Else
                    calculette = 6
                End If
                calculette = calculette - 1
                ' Scans the window backwards. calculette drops below 0 only if every character is
                ' a digit 0-9 (codes 48 to 57); a window running past the end keeps text mode.
                If Not i + calculette > longueur_chaine - 1 Then
                    While calculette >= 0
                        If Asc(chaine(i + calculette)) < 48 Or Asc(chaine(i + calculette)) > 57 Then
                            Console.WriteLine("\n exit")
                            Exit While
                        End If
                        calculette = calculette - 1
                    End While
                End If
                ' All digits: the output starts with Chr(205) at position 0, or Chr(199) is
                ' appended mid-string. Otherwise a leading Chr(204) starts in text mode.
                If calculette < 0 Then
                    If i = 0 Then
                        chaine_codee = Chr(205)
                    Else
                        chaine_codee += Chr(199)
                    End If
                    type_texte = False
                Else
                    If i = 0 Then
                        chaine_codee = Chr(204)
                    End If
                End If
            End If
            If type_texte = False Then
                ' Pair mode continues only while positions i+1 and i are both digits.
                calculette = 2
                calculette = calculette - 1
                If i + calculette < longueur_chaine Then
                    While calculette >= 0
                        If Asc(chaine(i + calculette)) < 48 Or Asc(chaine(i + calculette)) > 57 Then
                            Exit While
                        End If
                        calculette = calculette - 1
                    End While
                End If
                If calculette < 0 Then
                    ' Two digits become one character: pairs below 95 are offset by 32, others by
                    ' 100. For example, "12" gives Chr(44) and "95" gives Chr(195).
                    Dim dummy As Integer = Integer.Parse(chaine.Substring(i, 2))
                    Console.WriteLine("\n  dummy ici : " & dummy)
                    If dummy < 95 Then
                        dummy += 32
                    Else
                        dummy += 100
                    End If
                    chaine_codee = chaine_codee & Chr(dummy)
                    i += 2
                Else
                    ' With fewer than two digits left, Chr(200) is appended and text mode resumes,
                    ' so the same pass writes the current character as text.
                    chaine_codee = chaine_codee & Chr(200)
                    type_texte = True
                End If
            End If
            If type_texte Then
                chaine_codee = chaine_codee & chaine(i)
                i += 1
            End If
        End While
        ' Each output character is mapped back to its value (below 127 minus 32, otherwise minus
        ' 100). The sum is the first value plus each value times its position, modulo 103.
        For i = 0 To chaine_codee.Length - 1
            Dim dummy As Integer = Asc(chaine_codee(i))
            Console.WriteLine("\n  et voila dummy : " & dummy)
            If dummy < 127 Then
                dummy -= 32
            Else
                dummy -= 100
            End If
            If i = 0 Then
                constante = dummy
            End If
            constante = (constante + i * dummy) Mod 103
        Next
        ' Trace for "AB": Chr(204), A and B map to 104, 33 and 34. 104 + 33 = 137 mod 103 = 34,
        ' then 34 + 68 = 102, written as Chr(202) before Chr(206).
        If constante < 95 Then
            constante += 32
        Else
            constante += 100
        End If
        chaine_codee = chaine_codee & Chr(constante) & Chr(206)
        Return chaine_codee
    End Function

    Public Sub DtpDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Turns a 1-based column number into spreadsheet letters, for example 1 gives "A", 28 "AB", 53
    ''' "BA" and 703 "AAA". Zero or a negative number gives an empty string.
    ''' </summary>
    Public Function convertNumberColumnToChar(ByVal col As Integer)
        Dim result As String = ""

        While (col > 0)

            If col <= 26 Then
                ' Chr(col + 64) maps 1 to 26 onto "A" to "Z".
                result = result & Chr(col + 64)
                col = 0
            ElseIf col - 26 <= 26 Then
                result = result & "A"
                col = (col - 26)
            ElseIf col - 26 - 26 <= 26 Then
                result = result & "B"
                col = (col - 26 - 26)
            ElseIf col - 26 - 26 - 26 <= 26 Then
                result = result & "C"
                col = (col - 26 - 26 - 26)
            Else
                ' Past the first four bands, the leading letters come from recursion on (col - 1)
                ' \ 26. For example, 703 recurses on 27, which gives "AA", and then leaves col at
                ' 1 for the final "A".
                result = result & convertNumberColumnToChar((col - 1) \ 26)
                col = (col - 1) Mod 26 + 1
            End If

        End While
        Return result
    End Function


End Module
