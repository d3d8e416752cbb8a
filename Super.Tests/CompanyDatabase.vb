Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Opens the company database of the tests (TestCompany) before any test runs. Its shared members
''' are what the tests share; the project imports the class, so they are called by their names.
''' </summary>
<SetUpFixture>
Public Class CompanyDatabase
    <OneTimeSetUp>
    Public Sub Open()
        TestCompany.Open()
    End Sub

    <OneTimeTearDown>
    Public Sub Drop()
        ClsDb.ConnectionData = New ClsConnectionData With {.Database = "master", .ServerName = ".", .AuthentictionWindows = True}
        ClsDb.ExecuteNonQuery("DROP DATABASE IF EXISTS " & TestCompany.Name & " WITH (FORCE)")
    End Sub

    ''' <summary>
    ''' Runs Act, closing each message box it shows; returns their texts, each followed by "|".
    ''' </summary>
    Public Shared Function Said(ByVal Act As Action) As String
        Return Said(Of Form)(Act, Nothing)
    End Function

    ''' <summary>
    ''' Runs Act as Said does; each T it shows is handed to Answer (from the message loop, so that the
    ''' message boxes Answer brings up are closed too) and then closed if still shown.
    ''' </summary>
    Public Shared Function Said(Of T As Form)(ByVal Act As Action, ByVal Answer As Action(Of T)) As String
        Dim Texts As String = ""
        Dim Answered As New List(Of T)
        Dim Tmr As New Timer With {.Interval = 50}
        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                     ' Mono's message box keeps its text in this field.
                                     Texts &= Box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box) & "|"
                                     Box.Close()
                                 Next
                                 If Answer Is Nothing Then Return
                                 For Each Frm As T In Application.OpenForms.OfType(Of T).Where(Function(f) f.Visible AndAlso Not Answered.Contains(f)).ToList
                                     Answered.Add(Frm)
                                     Frm.BeginInvoke(Sub()
                                                         Answer(Frm)
                                                         If Frm.Visible Then Frm.Close()
                                                     End Sub)
                                 Next
                             End Sub
        Tmr.Start()
        Act()
        Tmr.Dispose()
        Return Texts
    End Function

    ' Clicks the button, answering the message boxes it shows; their texts.
    Public Shared Function Said(ByVal Btn As Button) As String
        Return Said(AddressOf Btn.PerformClick)
    End Function

    ' The first value the query gives, its values bound to @0, @1 ….
    Public Shared Function Value(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Return ClsDb.ExecuteQueryResultTable(Sql, Values).Rows(0)(0)
    End Function

    ' What the entry of the document (its kind and id) leaves unbalanced in the main currency; it has two lines or more.
    Public Shared Function Unbalanced(ByVal Kind As Integer, ByVal Id As Integer) As Decimal
        Return Value("SELECT COALESCE(sum(d.ExchangeValue), 0) FROM Tb_AccEntry e JOIN Tb_AccEntry_Det d ON d.Entry_ID = e.ID " &
                     "WHERE e.KindEntry = @0 AND e.MoveID = @1 HAVING count(*) > 1", Kind, Id)
    End Function

    ' A currency of the test's own, bought and sold at the prices given in the main currency, offered
    ' by the branch and on every account; its id.
    Public Shared Function AddCurrency(ByVal Name As String, ByVal Purchase As Double, ByVal Sale As Double) As Integer
        Dim Id As Integer = Value("INSERT INTO Tb_Currencies (currency_name, Currency_Method, Purchase_Price, Sale_Price) VALUES (@0, 0, @1, @2) RETURNING ID", Name, Purchase, Sale)
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Branch_Currencies (Branch_ID, Currecny_ID, Currecny_Order) VALUES (@0, @1, 99); " &
                              "INSERT INTO Tb_AccountsChart_Currencies (Account_ID, Currency_ID) SELECT ID, @1 FROM Tb_AccountsChart WHERE Acc_Level = 4", currentLoginBranchId, Id)
        Return Id
    End Function

    ' An entry of the kind through the journal function, its lines (account, currency, debit, credit, price); its id.
    Public Shared Function Post(ByVal Kind As Integer, ByVal EntryDate As String, ByVal ParamArray Lines()() As Object) As Integer
        Dim Entry As Integer = Value("SELECT F_AccEntry_New(@0, NULL, @1, @2, @3, 'test')", Kind, EntryDate, currentLoginBranchId, currentLoginUserId)
        For Each Line As Object() In Lines
            ClsDb.ExecuteNonQuery("INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice) VALUES (@0, @1, @2, @3, @4, @5)",
                                  {CObj(Entry)}.Concat(Line).ToArray)
        Next
        Return Entry
    End Function

    ' A remittance received in cash in the main currency and sent in Currency to the account of the
    ' remittances our branches pay, through the office Agent (0 none), by the procedure the receipt
    ' screen saves with; its general number.
    Public Shared Function SendRemittance(ByVal Amount As Double, ByVal Commission As Double, ByVal Currency As Object, ByVal Agent As Object) As Long
        Dim Main As Object = Value("SELECT F_Main_Currency(@0)", currentLoginBranchId)
        Dim Id As Object = Value("CALL P_Tb_Rem_Storage_Ins(r_kind => 71, r_date => LOCALTIMESTAMP::timestamp, r_currency_id => @0, r_amount => @1, r_commission_v => @2, " &
                                 "sender_name => 'Adel Nasser', beneficiary_name => 'Hadi Salem', beneficiary_phones => '0933', account_id_in => 201, currency_id_in => @3, " &
                                 "amount_in => @1, net_amount_in => @1, account_id_out => 221, agent_id => @4, currency_id_out => @0, amount_out => @5, net_amount_out => @5, " &
                                 "userid => @6, branchid => @7)", Currency, Amount, Commission, Main, Agent, Amount - Commission, currentLoginUserId, currentLoginBranchId)
        Return Value("SELECT R_UID FROM Tb_Rem_Storage WHERE ID = @0", Id)
    End Function

    ' A number as the screens show it.
    Public Shared Function Number(ByVal Text As Object) As Double
        Return Val(Convert.ToString(Text).Replace(",", ""))
    End Function

    Public Shared Function FindControl(ByVal Frm As Form, ByVal Name As String) As Control
        Return Frm.Controls.Find(Name, True)(0)
    End Function

    Public Shared Sub Click(ByVal Frm As Form, ByVal Name As String)
        CType(FindControl(Frm, Name), Button).PerformClick()
    End Sub

    ' A key typed in the control: its character (WM_CHAR) through the control's window procedure, as
    ' the keyboard sends it; then the events it posts are run.
    Public Shared Sub KeyPress(ByVal Ctl As Control, ByVal Key As Char)
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, {Message.Create(Ctl.Handle, &H102, New IntPtr(AscW(Key)), IntPtr.Zero)})
        Application.DoEvents()
    End Sub

    ' A grid cell's text edited, as typing in it does.
    Public Shared Sub EditCell(ByVal Grid As DataGridView, ByVal Cell As DataGridViewCell, ByVal Text As String)
        Grid.CurrentCell = Cell
        Grid.BeginEdit(False)
        Grid.EditingControl.Text = Text
        Grid.EndEdit()
    End Sub

    ' The last document, reached by typing its number and Enter.
    Public Shared Sub Browse(ByVal Frm As Form)
        FindControl(Frm, "TxtRecordNum").Text = Mid(FindControl(Frm, "LblRecordCount").Text, 2)
        KeyPress(FindControl(Frm, "TxtRecordNum"), ChrW(13))
    End Sub

    Public Shared Sub Run(ByVal Frm As Form, ByVal Method As String, ByVal ParamArray Args() As Object)
        Frm.GetType.GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm, Args)
    End Sub

    ' The whole year, the from-date checked.
    Public Shared Sub Dates(ByVal Frm As Form, ByVal Year As Integer)
        Dim From As DateTimePicker = FindControl(Frm, "DtpFromDate")
        From.Checked = True
        From.Value = New Date(Year, 1, 1)
        CType(FindControl(Frm, "DtpToDate"), DateTimePicker).Value = New Date(Year, 12, 31)
    End Sub

    ' Runs the events until Done holds, for a minute at most.
    Public Shared Sub Pump(ByVal Done As Func(Of Boolean))
        Dim Limit As Date = Now.AddMinutes(1)
        While Not Done() AndAlso Now < Limit
            Application.DoEvents()
        End While
    End Sub
End Class
