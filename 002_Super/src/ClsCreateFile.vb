Imports System.Data.SqlClient
Imports System.IO

Public Class ClsCreateFile

    Public Shared Function CreateFileDb(ByVal DatabaseName As String) As Boolean
        ' ResultTrans is combined with these two constants using And. SucessTrans leaves it
        ' unchanged and FailTrans forces it to False for the rest of the run.
        Const SucessTrans As Boolean = True
        Const FailTrans As Boolean = False
        Dim ResultTrans As Boolean = False
        Dim Cmd As SqlCommand = Nothing
        Dim FilesList() As String = Nothing

        ' The shared connection settings get the target database name first, so every later
        ' ClsDb.Connect call reaches that database.
        ClsDb.ConnectionData.Database = DatabaseName

        ' Returns False when the db folder or its list file is missing, before any UI or shared
        ' state is touched.
        If Not Directory.Exists(Application.StartupPath & "\db") OrElse Not File.Exists(Application.StartupPath & "\db\@FilesList.txt") Then Return False

        Dim Reader As New StreamReader(Application.StartupPath & "\db\@FilesList.txt")

        ' Each line, including blank ones, becomes one array element, so the array index matches
        ' the line number in the list file.
        While Reader.Peek() <> -1
            If FilesList Is Nothing Then
                ReDim FilesList(0)
            Else
                ' ReDim Preserve with upper bound equal to the current Length grows the array by
                ' exactly one. For example, a file with three lines produces lengths 1, 2 and 3.
                ReDim Preserve FilesList(FilesList.Length)
            End If

            FilesList(FilesList.Length - 1) = Reader.ReadLine()
        End While

        Reader.Close()
        ' An empty list file leaves the array Nothing, so the method returns False here.
        If FilesList Is Nothing Then Return False

        ' These shared values are assigned before any script runs.
        currentServer = ClsDb.ConnectionData.ServerName
        currentDatabaseStatus = 1
        currentDatabase = DatabaseName

        FrmCreateFile.Progress.Minimum = 0
        ' The maximum counts blank lines as well, because the value is incremented before the
        ' blank check, so the bar ends exactly at Maximum.
        FrmCreateFile.Progress.Maximum = FilesList.Length
        FrmCreateFile.Progress.Value = 0

        FrmCreateFile.LstFiles.Items.Clear()
        ' Every entry starts as False and only a successful execution sets it. Blank lines keep
        ' False but are ignored when results are combined below.
        Dim FilesResult(FilesList.Length - 1) As Boolean

        For loopCount As Integer = 0 To FilesList.Length - 1
            ' Pumps the message loop so the form keeps repainting during this long call, which
            ' runs on the UI thread.
            Application.DoEvents()

            FrmCreateFile.Progress.Value += 1

            ' Blank or whitespace-only lines get no list item and no result entry, so the status
            ' calls below always refer to this line's item.
            If FilesList(loopCount).Trim.Length > 0 Then
                FrmCreateFile.LstFiles.Items.Add(FilesList(loopCount))
            Else
                Continue For
            End If

            ' Each list entry is a script name without extension. Its file is db\<name>.sql.
            If File.Exists(Application.StartupPath & "\db\" & FilesList(loopCount) & ".sql") Then
                Try
                    Cmd = New SqlCommand(ReadTextFile(Application.StartupPath & "\db\" & FilesList(loopCount) & ".sql"), ClsDb.Connect)

                    ' ExecuteNonQuery returns an Integer, and any nonzero value converts to True.
                    ' A batch that reports -1 counts as success, while one reporting 0 affected
                    ' rows is shown red.
                    If Cmd.ExecuteNonQuery Then
                        FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
                        FilesResult(loopCount) = True
                    Else
                        FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
                    End If

                Catch ex As Exception
                    ' On an exception the item is marked and Continue For skips the
                    ' select-and-scroll steps. The entry in FilesResult stays False.
                    FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).Text &= " (Execute error)."
                    FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red

                    Continue For
                End Try
            Else
                ' A listed script with no .sql file is recorded as a failure, because its
                ' FilesResult entry stays False.
                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).Text &= " (File not found)."
                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
            End If

            ' Selects and scrolls to the newest item, and Update repaints it immediately so
            ' progress is visible.
            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).Selected = True
            FrmCreateFile.LstFiles.EnsureVisible(FrmCreateFile.LstFiles.Items.Count - 1)
            FrmCreateFile.LstFiles.Update()
        Next

        ' Only non-blank lines take part in the result. For example, with lines A, blank and B,
        ' where A succeeds and B fails, the result is True And True And False, which is False.
        ResultTrans = True

        For loopCount As Integer = 0 To FilesResult.Length - 1
            If FilesList(loopCount).Trim.Length > 0 Then ResultTrans = ResultTrans And FilesResult(loopCount)
        Next

        ' Stays 0 unless an inserted country's trimmed name equals the combo box text. It is
        ' passed to the branch insert below.
        Dim CountryID As Integer

        ' One status item covers all country rows. Each iteration recolors this same last item, so
        ' its final colour reflects only the last row, while ResultTrans reflects every row.
        FrmCreateFile.LstFiles.Items.Add("Insert Country")

        For r As Integer = 0 To FrmCreateFile.TableCountry.Rows.Count - 1
            Dim P(7) As SqlParameter

            P(0) = New SqlParameter("@ID", SqlDbType.Int)
            P(1) = New SqlParameter("@Country_name", FrmCreateFile.TableCountry(r).Item("CountryName").ToString.Trim)
            P(2) = New SqlParameter("@Country_name_Latin", FrmCreateFile.TableCountry(r).Item("CountryNameLatin").ToString.Trim)
            P(3) = New SqlParameter("@Numeric_symbole", FrmCreateFile.TableCountry(r).Item("NumricSymbole").ToString.Trim)
            P(4) = New SqlParameter("@Alphabit_symbole1", FrmCreateFile.TableCountry(r).Item("Symbole1").ToString.Trim)
            P(5) = New SqlParameter("@Alphabit_symbole2", FrmCreateFile.TableCountry(r).Item("Symbole2").ToString.Trim)
            P(6) = New SqlParameter("@IS_Active", 1)
            P(7) = New SqlParameter("@Country_Code", "")
            ' @ID is an output parameter, and its value is read only after the procedure call
            ' returns.
            P(0).Direction = ParameterDirection.Output

            If executeProcedure("P_Tb_Countries_Ins", P) Then
                ' The country selected in the combo box is matched by trimmed name, and its
                ' generated ID is kept for the branch.
                If FrmCreateFile.TableCountry(r).Item("CountryName").ToString.Trim = FrmCreateFile.CmbCountry.Text Then
                    CountryID = CInt(P(0).Value)
                End If

                ResultTrans = ResultTrans And SucessTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
            Else
                ResultTrans = ResultTrans And FailTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
            End If

            Application.DoEvents()
        Next

        FrmCreateFile.LstFiles.Items.Add("Insert Currencies")

        Dim Row As DataRow
        ' The first currency whose name equals the combo box text is taken. If nothing matches,
        ' indexing the empty result with (0) throws.
        Row = FrmCreateFile.TableCurrency.Select("CurrencyName = '" & FrmCreateFile.CmbCurrency.Text & "'")(0)

        ' The selected row is copied, the original is deleted and the copy is inserted at index 0.
        ' This makes the chosen currency the first one inserted by the loop.
        Dim dtRowr As DataRow = FrmCreateFile.TableCurrency.NewRow()
        ' Cloning ItemArray copies the values, so the new row does not share an array with the
        ' deleted row.
        dtRowr.ItemArray = CType(Row.ItemArray.Clone, Object())
        Row.Delete()
        FrmCreateFile.TableCurrency.Rows.InsertAt(dtRowr, 0)

        ' As with countries, every row recolors the single Insert Currencies item, and every
        ' failure clears ResultTrans.
        For c As Integer = 0 To FrmCreateFile.TableCurrency.Rows.Count - 1
            Dim P(11) As SqlParameter

            P(0) = New SqlParameter("@ID", SqlDbType.Int)
            P(1) = New SqlParameter("@currency_name", FrmCreateFile.TableCurrency(c).Item("CurrencyName").ToString.Trim)
            P(2) = New SqlParameter("@currency_name_Latin", FrmCreateFile.TableCurrency(c).Item("CurrencyNameLatin").ToString.Trim)
            P(3) = New SqlParameter("@currency_code_name", "")
            P(4) = New SqlParameter("@currency_code_name_latin", "")
            P(5) = New SqlParameter("@currency_part", "")
            P(6) = New SqlParameter("@currency_part_Latin", "")
            P(7) = New SqlParameter("@currency_symbol_alpha", FrmCreateFile.TableCurrency(c).Item("AlphaSymbole").ToString.Trim)
            P(8) = New SqlParameter("@currency_symbol_numeric", FrmCreateFile.TableCurrency(c).Item("NumericSymbole").ToString.Trim)
            P(9) = New SqlParameter("@currency_round_value", 4)
            P(10) = New SqlParameter("@IS_Active", 1)
            P(11) = New SqlParameter("@Currency_Method", 0)
            P(0).Direction = ParameterDirection.Output

            If executeProcedure("P_Tb_Currencies_Ins", P) Then

                ResultTrans = ResultTrans And SucessTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
            Else
                ResultTrans = ResultTrans And FailTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
            End If

            Application.DoEvents()
        Next

        FrmCreateFile.LstFiles.Items.Add("Insert Branch")
        ' This DataTable is passed as the @Branch_Currencies value. A SqlParameter built with a
        ' DataTable value is sent as a structured, table-valued parameter, so its column order
        ' must match the type the procedure expects.
        Dim currencyTbl As New DataTable("Table1")

        currencyTbl.Columns.Add("Branch_ID")
        currencyTbl.Columns.Add("Currecny_ID")
        currencyTbl.Columns.Add("Is_Main_Currency")
        currencyTbl.Columns.Add("Currecny_Order")


        ' Rows.Add assigns values by column position, giving one currency row with Currecny_ID 1
        ' and Is_Main_Currency 1.
        currencyTbl.Rows.Add(0, 1, 1, 0)

        Dim Params(14) As SqlParameter

        Params(0) = New SqlParameter("@ID", SqlDbType.Int)
        Params(1) = New SqlParameter("@Parent_ID", 0)
        Params(2) = New SqlParameter("@Branch_Name", FrmCreateFile.TxtBranch.Text.Trim)
        Params(3) = New SqlParameter("@Branch_Name_Latin", FrmCreateFile.TxtBranchLatin.Text.Trim)
        Params(4) = New SqlParameter("@Is_Active", 1)
        Params(5) = New SqlParameter("@Is_Primary_B", 1)
        ' CountryID comes from the country loop and is 0 when no inserted country matched the
        ' combo box.
        Params(6) = New SqlParameter("@Country_Id", CountryID)
        Params(7) = New SqlParameter("@Branch_city", "")
        Params(8) = New SqlParameter("@Branch_address", "")
        Params(9) = New SqlParameter("@Branch_Phone", "")
        Params(10) = New SqlParameter("@Branch_Fax", "")
        Params(11) = New SqlParameter("@Branch_Manager", "")
        Params(12) = New SqlParameter("@Branch_Email", "")
        Params(13) = New SqlParameter("@Branch_WebSite", "")
        Params(14) = New SqlParameter("@Branch_Currencies", currencyTbl)
        Params(0).Direction = ParameterDirection.Output

        If executeProcedure("P_Tb_branches_Ins", Params) Then

            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        FrmCreateFile.LstFiles.Items.Add("Insert Group User")

        Dim prms(2) As SqlParameter

        ' The group's generated ID is returned through @ID but is not read. The user insert below
        ' uses the fixed Group_ID 1.
        prms(0) = New SqlParameter("@ID", SqlDbType.Int)
        prms(1) = New SqlParameter("@Group_Name", "المديرون")
        prms(2) = New SqlParameter("@Group_Name_Latin", "Administrator")
        prms(0).Direction = ParameterDirection.Output

        If executeProcedure("P_Tb_UserGroups_Ins", prms) Then

            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If


        FrmCreateFile.LstFiles.Items.Add("Insert User")

        Dim usersbr As New DataTable("Branches")
        usersbr.Columns.Add("User_ID")
        usersbr.Columns.Add("Branch_ID")
        usersbr.Columns.Add("IsMain_Branch")
        usersbr.Columns.Add("Is_Active")

        ' One row links the user to Branch_ID 1, with IsMain_Branch and Is_Active both set.
        usersbr.Rows.Add(0, 1, 1, 1)

        Dim Prm(7) As SqlParameter

        Prm(0) = New SqlParameter("@ID", SqlDbType.Int)
        ' The login name is trimmed and lower-cased, while the password is passed exactly as
        ' typed.
        Prm(1) = New SqlParameter("@Login_Name", FrmCreateFile.TxtUserName.Text.Trim.ToLower)
        Prm(2) = New SqlParameter("@Login_Password", FrmCreateFile.TxtUserPassword.Text)
        Prm(3) = New SqlParameter("@Group_ID", 1)
        Prm(4) = New SqlParameter("@User_Type", 2)
        Prm(5) = New SqlParameter("@IS_Active", 1)
        ' The parameter type is set explicitly and the value is DBNull, so no picture is stored
        ' and the type does not have to be inferred from a null.
        Prm(6) = New SqlParameter("@User_Picture", SqlDbType.Image)
        Prm(7) = New SqlParameter("@branchUser", usersbr)

        Prm(6).Value = DBNull.Value
        Prm(0).Direction = ParameterDirection.Output

        If executeProcedure("P_Tb_Users_INS", Prm) Then

            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        ' The chart steps run only when AccountsChart.XML exists. If it is absent, no item is
        ' added and ResultTrans is unchanged.
        If File.Exists(Application.StartupPath & "\db\AccountsChart.XML") Then

            FrmCreateFile.LstFiles.Items.Add("Insert Chart Account")

            Dim nParams(0) As SqlParameter

            ' The whole XML document is sent as text in a single @XmlFile parameter.
            nParams(0) = New SqlParameter("@XmlFile", ReadTextFile(Application.StartupPath & "\db\AccountsChart.XML"))

            If executeProcedure("P_XML_Insert", nParams) Then

                ResultTrans = ResultTrans And SucessTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
                ' The branches XML is sent only after the chart XML succeeds, and the currencies
                ' XML only after the branches XML succeeds. Missing later files are skipped
                ' without changing ResultTrans.
                If File.Exists(Application.StartupPath & "\db\ChartAccBranches.XML") Then
                    Dim nPar(0) As SqlParameter

                    nPar(0) = New SqlParameter("@XmlFile", ReadTextFile(Application.StartupPath & "\db\ChartAccBranches.XML"))

                    If executeProcedure("P_XML_Insert", nPar) Then

                        ResultTrans = ResultTrans And SucessTrans
                        If File.Exists(Application.StartupPath & "\db\ChartAccCurrencies.XML") Then
                            Dim npararr(0) As SqlParameter

                            npararr(0) = New SqlParameter("@XmlFile", ReadTextFile(Application.StartupPath & "\db\ChartAccCurrencies.XML"))

                            If executeProcedure("P_XML_Insert", npararr) Then


                                ResultTrans = ResultTrans And SucessTrans
                            Else
                                ResultTrans = ResultTrans And FailTrans

                                ' Later XML steps add no item of their own. A failure recolors the
                                ' Insert Chart Account item, which was already set green.
                                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
                            End If
                        End If
                    Else
                        ResultTrans = ResultTrans And FailTrans

                        FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
                    End If
                End If

            Else
                ResultTrans = ResultTrans And FailTrans

                FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
            End If

        End If

        FrmCreateFile.LstFiles.Items.Add("Insert Account Default")

        ' A single multi-row INSERT with no column list, so each tuple must supply every column of
        ' Tb_AccountsDefault in table order.
        Dim Acc As String = "INSERT INTO Tb_AccountsDefault " & vbCrLf & _
                            "VALUES	(1, 65, 'الصندوق المحلي', 'Local Cash', 0), " & vbCrLf & _
                            "		(2, 68, 'الصندوق الاجنبي', 'Foreign Cash', 0), " & vbCrLf & _
                            "		(3, 66, 'مصارف مقيمة', 'Current Local Bank', 0), " & vbCrLf & _
                            "		(4, 69, 'مصارف غير مقيمة', 'Current Foreign Bank', 0), " & vbCrLf & _
                            "		(5, 84, 'الموردون', 'Vendors', 0), " & vbCrLf & _
                            "		(6, 0, 'الزبائن', 'Customers', 0), " & vbCrLf & _
                            "		(7, 131, 'الحسم الممنوح', 'Discount Granted', 0), " & vbCrLf & _
                            "		(8, 112, 'الحسم المكتسب', 'Discount Earned', 0), " & vbCrLf & _
                            "		(9, 110, 'مشتريات', 'Total Purchases', 0), " & vbCrLf & _
                            "		(10, 129, 'مبيعات', 'Total sales', 0), " & vbCrLf & _
                            "		(11, 111, 'مرتجع المشتريات', 'Purchases Return', 0), " & vbCrLf & _
                            "		(12, 130, 'مرتجع المبيعات', 'Sales Return', 0), " & vbCrLf & _
                            "		(13, 89, 'حساب القطع الاجنبية', 'Foreign Cutting  Accounts', 0), " & vbCrLf & _
                            "		(14, 113, 'عمولات محققة', 'Commission  Earned', 0), " & vbCrLf & _
                            "		(15, 132, 'عمولات مدفوعة', 'Commission Granted', 0), " & vbCrLf & _
                            "		(16, 60, 'اوراق برسم التحصيل', 'Note  for collection', 0), " & vbCrLf & _
                            "		(17, 0, 'مخزون البضاعة', 'Inventory', 0), " & vbCrLf & _
                            "		(18, 70, 'حسابات مؤقتة انتقالية', 'Temporary Accounts Transition', 0), " & vbCrLf & _
                            "		(19, 114, 'حساب الضريبة', 'Tax', 0), " & vbCrLf & _
                            "		(20, 56, 'جاري الفروع', 'Current account Branches', 0), " & vbCrLf & _
                            "		(21, 136, 'صافي الارباح', 'Net Profits', 0), " & vbCrLf & _
                            "		(22, 0, 'صافي الخسائر', 'Net losses', 0), " & vbCrLf & _
                            "		(23, 196, 'شيكات حوالات مؤقتة', 'Temporary Remittance Checks', 2), " & vbCrLf & _
                            "		(24, 192, 'حوالات لم تسلم', 'Unsent Temporary  Remittances ', 2), " & vbCrLf & _
                            "		(25, 194, 'حوالات قيد المصادقة', 'Remittances under validation', 2)"

        ' Unlike the script loop, this call and the other literal inserts below are not inside a
        ' Try. A SQL error here leaves the method through an exception rather than returning
        ' False.
        Cmd = New SqlCommand(Acc, ClsDb.Connect)

        ' A 25-row insert returns 25, which converts to True.
        If Cmd.ExecuteNonQuery Then
            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        FrmCreateFile.LstFiles.Items.Add("Execute P_SetCurrenciesAcc")

        ' Called with an empty parameter array. It runs after the default accounts are inserted.
        If executeProcedure("P_SetCurrenciesAcc", New SqlParameter() {}) Then
            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        FrmCreateFile.LstFiles.Items.Add("Insert Operations")

        ' These are 21 tuples with explicit IDs. The IDs are grouped by the last column, and the
        ' gaps between groups are part of the data.
        Dim op As String = "INSERT INTO Tb_Operations_Acc " & vbCrLf & _
                             "VALUES	(1, 'قيد افتتاحي', 'Beginning Entry',0), " & vbCrLf & _
                             "		(2, 'سند قيد', 'Entry Voucher',0), " & vbCrLf & _
                             "		(3, 'سند دفع', 'Payment Voucher',0), " & vbCrLf & _
                             "		(4, 'سند قبض', 'Receipt Voucher',0), " & vbCrLf & _
                             "		(5, 'سند يومية', 'Daily voucher',0), " & vbCrLf & _
                             "		(6, 'سند تسوية', 'Adjustment Voucher',0), " & vbCrLf & _
                             "		(7, 'تقويم القطع', 'Cutting Evaluation',0), " & vbCrLf & _
                             "		(8, 'تسوية', 'Adjustment',0), " & vbCrLf & _
                             "		(11, 'تحصيل شيك', 'Check Collecting',0), " & vbCrLf & _
                             "		(51, 'فاتورة بيع و شراء', 'Invoice Sale And Purchase',1), " & vbCrLf & _
                             "		(52, 'فاتورة بيع', 'Invoice Sale',1), " & vbCrLf & _
                             "		(53, 'فاتورة شراء', 'Invoice Purchase',1), " & vbCrLf & _
                             "		(54, 'مناقلة', 'Transaction',1)," & vbCrLf & _
                             "		(71, 'استلام حوالة', 'Remittance receipt',2)," & vbCrLf & _
                             "		(72, 'حوالة واردة صادرة', 'Income & Outcome Remitt.',2)," & vbCrLf & _
                             "		(73, 'حوالة صادرة مباشر', 'Outcome Remittance',2)," & vbCrLf & _
                             "		(74, 'حوالة بنكية', 'Bank Remittance',2)," & vbCrLf & _
                             "		(75, 'مصادقة حوالات', 'Approved Remittance',2)," & vbCrLf & _
                             "		(76, 'دفع حوالة', 'pay Remittance',2)," & vbCrLf & _
                             "		(77, 'ايداع حوالة بالحساب', 'Remittance Deposit',2)," & vbCrLf & _
                             "		(78, 'اعادة توجيه حوالة', 'Remittance Redirect',2)"

        Cmd = New SqlCommand(op, ClsDb.Connect)

        ' Success means a nonzero row count, which is 21 when every row is inserted.
        If Cmd.ExecuteNonQuery Then
            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        FrmCreateFile.LstFiles.Items.Add("Insert Commission")

        ' Two rows. The insert has no column list, so the tuple values must line up with the
        ' table's columns.
        Dim tec As String = "INSERT	Tb_CommissionsDefined " & vbCrLf & _
                            "VALUES	('محصلة', 'Taken', 1, 0), " & vbCrLf & _
                            "		('علينا', 'We Pay', 1, 1) "

        Cmd = New SqlCommand(tec, ClsDb.Connect)

        If Cmd.ExecuteNonQuery Then
            ResultTrans = ResultTrans And SucessTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Green
        Else
            ResultTrans = ResultTrans And FailTrans

            FrmCreateFile.LstFiles.Items(FrmCreateFile.LstFiles.Items.Count - 1).ForeColor = Color.Red
        End If

        ' Returns False if any recorded step failed. A failure after the scripts does not undo
        ' anything already written.
        Return ResultTrans
    End Function

    ''' <summary>
    ''' Returns the whole file as one string, or an empty string when the file does not exist.
    ''' </summary>
    Public Shared Function ReadTextFile(ByVal PathFile As String) As String
        Dim text As String = ""

        If Not File.Exists(PathFile) Then
            Return text
        End If

        ' Reads with the system default encoding unless a byte order mark in the file selects
        ' another one.
        Dim sr As New StreamReader(PathFile, System.Text.Encoding.Default)

        Do While sr.Peek <> -1
            ' Every line, including the last, gets vbNewLine appended, so mixed line endings come
            ' back as CRLF plus one trailing newline. An empty file still returns an empty string.
            text &= sr.ReadLine() & vbNewLine
        Loop

        sr.Close()

        Return text
    End Function

End Class
