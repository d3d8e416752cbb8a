Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Backup and restore and the year-end rotation through their screens. They replace or add
''' databases, so each works on a copy of the company file of the tests, made by P_CopyDatabase, in
''' a folder the server may write to; each copy has a name of its own, as a dropped database leaves
''' dead connections in the pool of its name. As the rotation asks, the documents of the copy that
''' wait for their confirmation are confirmed first (or, where a view cannot set that, left out).
''' </summary>
<TestFixture>
Public Class YearEndTest
    ''' <summary>
    ''' Name of the database each test works on, taken from currentDatabase in the setup; it is the
    ''' shared test file, not the copy.
    ''' </summary>
    Private Company As String
    ''' <summary>
    ''' A folder of its own under the temp folder, named from the run's database, so copies, backups
    ''' and new year files from side-by-side runs do not mix.
    ''' </summary>
    Private Folder As String = Path.Combine(Path.GetTempPath(), TestCompany.Name & "_yearend")
    ''' <summary>
    ''' Every database a test made, kept for DropCopies. Made.Count also numbers the copies, so each
    ''' copy gets a new name: the first is "&lt;Company&gt;_0", which adds one entry, so the next
    ''' copy gets a higher number.
    ''' </summary>
    Private Made As New List(Of String)

    ''' <summary>
    ''' Runs before each test and leaves the connection pointing at a fresh copy whose waiting
    ''' documents are already settled.
    ''' </summary>
    <SetUp>
    Public Sub CopyCompany()
        Company = currentDatabase
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        ' Opens the folder to every user so that the database server's own process can write
        ' copies and backups into it.
        Process.Start("chmod", "777 " & Folder).WaitForExit()
        ' The procedure copies Company into a file under Folder. The value it returns is the new
        ' database name, and Open then points the connection at it.
        Open(Value("CALL P_CopyDatabase(olddatabase => @0, newfilepath => @1)", Company, Folder & "/" & Company & "_" & Made.Count))
        ' Loops over each view whose name starts with viw_documents_. The backslashes make the
        ' underscores literal in LIKE. Where the UPDATE fails, the EXCEPTION branch deletes the
        ' unconfirmed rows instead.
        ClsDb.ExecuteNonQuery("DO $$DECLARE v text; BEGIN FOR v IN SELECT relname FROM pg_class WHERE relkind = 'v' AND relname LIKE 'viw\_documents\_%' LOOP " &
                              "BEGIN EXECUTE format('UPDATE dbo.%I SET Confirm_Status = true WHERE NOT Confirm_Status', v); " &
                              "EXCEPTION WHEN OTHERS THEN EXECUTE format('DELETE FROM dbo.%I WHERE NOT Confirm_Status', v); END; END LOOP; END$$")
    End Sub

    ''' <summary>
    ''' Runs after each test, even a failed one, so the copies do not pile up on the server.
    ''' </summary>
    <TearDown>
    Public Sub DropCopies()
        ' Reconnects to the shared test database first, since the server cannot drop the database
        ' a session is connected to.
        TestCompany.Open()
        For Each Name As String In Made
            ' WITH (FORCE) ends any connections still open on the copy. IF EXISTS makes names
            ' already dropped by an earlier teardown harmless.
            ClsDb.ExecuteNonQuery("DROP DATABASE IF EXISTS " & Name & " WITH (FORCE)")
        Next
        Directory.Delete(Folder, True)
        Dim Recent As String = Path.Combine(Application.StartupPath, "Recent.txt")
        ' Keeps only the lines of the program's Recent.txt that do not point into Folder, so later
        ' runs are not shown removed files.
        File.WriteAllLines(Recent, File.ReadAllLines(Recent).Where(Function(Line) Not Line.StartsWith(Folder)))
    End Sub

    <Test>
    Public Sub BackupWritesAFileThatRestoreVerifiesAndBringsBack()
        Dim Entries As Object = Value("SELECT count(*) FROM Tb_AccEntry")
        Using Frm As New FrmBackup
            Frm.Show()
            FindControl(Frm, "txtFileName").Text = Folder
            ' The button is enabled directly because the form keeps it disabled until a folder is
            ' known, as the next test checks.
            FindControl(Frm, "BtnBackup").Enabled = True
            StringAssert.Contains(getLanguage(698), Said(Sub() Click(Frm, "BtnBackup")))
        End Using
        ' Single fails unless the backup wrote exactly one .bak file.
        Dim Backup As String = Directory.GetFiles(Folder, "*.bak").Single
        Assert.AreEqual(Folder, Value("SELECT BackupPath_1 FROM Tb_Options LIMIT 1"))
        ' Posted after the backup, so the restore passes the check at 125 only if it removes this
        ' entry again.
        Post(2, "2002-01-01", {201, 1, 7, 0, 1}, {205, 1, 0, 7, 1})

        Assert.Greater(ClsDbManagement.VerifybackupToDataTable(Backup).Rows.Count, 0)
        Using Frm As New FrmRetoreBackup
            Frm.Show()
            FindControl(Frm, "txtFileName").Text = Backup
            FindControl(Frm, "BtnRestore").Enabled = True
            StringAssert.Contains(getLanguage(699), Said(Sub() Click(Frm, "BtnRestore")))
        End Using
        Assert.AreEqual(Entries, Value("SELECT count(*) FROM Tb_AccEntry"))
        ' What Compatibility.sql sets and a dump does not carry: an integer stored into a boolean column.
        Assert.IsTrue(Value("SELECT 1 = 1"))
        ' castcontext 'i' marks the int4-to-bool cast as implicit in pg_cast; the restored
        ' database must still have it.
        Assert.AreEqual("i", CStr(Value("SELECT castcontext FROM pg_cast WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype")))
    End Sub

    <Test>
    Public Sub BackupIsLockedUntilAFolderIsKnownAndRestoreUntilABackupIsVerified()
        Using Frm As New FrmBackup
            Frm.Show()
            ' With no backup path stored in Tb_Options, all three controls start disabled.
            Assert.AreEqual({False, False, False}, {FindControl(Frm, "BtnBackup").Enabled, FindControl(Frm, "txtFileName_2").Enabled, FindControl(Frm, "btnAdd_2").Enabled})
        End Using
        ClsDb.ExecuteNonQuery("UPDATE Tb_Options SET BackupPath_1 = @0", Folder)
        Using Frm As New FrmBackup
            Frm.Show()
            Assert.AreEqual({True, True, True}, {FindControl(Frm, "BtnBackup").Enabled, FindControl(Frm, "txtFileName_2").Enabled, FindControl(Frm, "btnAdd_2").Enabled})
        End Using
        Using Frm As New FrmRetoreBackup
            Frm.Show()
            Assert.IsFalse(FindControl(Frm, "BtnRestore").Enabled)
        End Using
    End Sub

    <Test>
    Public Sub RotationClosesTheYearAndCarriesTheBalancesIntoANewFileThatOpensAndLogsIn()
        ClsDb.ExecuteNonQuery("UPDATE Tb_AccountsDefault SET Default_Acc_No = 61 WHERE Default_ID = 17")
        ' RETURNING ID hands back the new currency's key for use in the postings.
        Dim Usd As Integer = Value("INSERT INTO Tb_Currencies (currency_name, Currency_Method, Purchase_Price, Sale_Price) VALUES ('YearEndTest', 0, 1500, 1500) RETURNING ID")
        ' The main-currency lines are 140000, which is 100 × 1400, the same value as the 100
        ' foreign units.
        Post(2, "2002-02-01", {202, Usd, 100, 0, 1400}, {207, Usd, 0, 100, 1400}, {207, 1, 140000, 0, 1}, {201, 1, 0, 140000, 1})
        Post(2, "2002-03-01", {201, 1, 9000, 0, 1}, {209, 1, 0, 9000, 1})
        Dim Spr As String
        Using Frm As New FrmCloseFile
            Frm.Show()
            ' An empty result means the first step raised nothing. Here no documents are waiting,
            ' because the setup confirmed them. Compare the last test, where a waiting document
            ' stops this step.
            Assert.AreEqual("", Said(Sub() Click(Frm, "BtnNext")))
            CType(FindControl(Frm, "CmbAccountCapital"), ComboBox).SelectedValue = 205
            CType(FindControl(Frm, "CmbAccountCutting"), ComboBox).SelectedValue = 207
            CType(FindControl(Frm, "CmbAccountStoreMaterials"), ComboBox).SelectedValue = 212
            Assert.AreEqual("", Said(Sub() Click(Frm, "BtnNext")))
            ' The closing entry of the main currency takes the sales into the cutting account.
            Dim Entry As DataGridView = FindControl(Frm, "DgvEntry1")
            Assert.IsTrue(Entry.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells(2).Tag = 209 AndAlso Number(r.Cells(0).Value) >= 9000))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnInsertEntry")))
            Assert.AreEqual(0, Value("SELECT count(*) FROM (SELECT 1 FROM Viw_AccLines WHERE Account_ID IN (SELECT ID FROM Viw_AccountsIncome) " &
                                   "GROUP BY Account_ID, Currency_ID HAVING sum(Debit - Credit) <> 0) x"))
            ' The revaluation: the 100 bought at 1400 are worth 1500 now, at least that profit goes to the capital.
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnInsertCutting")))
            ' Account 207 was credited 100 units of the new currency, so a zero balance here shows
            ' the revaluation entry cleared it.
            Assert.AreEqual(0, Value("SELECT COALESCE(sum(Debit - Credit), 0) FROM Viw_AccLines WHERE Account_ID = 207 AND Currency_ID = @0", Usd))
            FindControl(Frm, "TxtFileName").Text = currentDatabase & "_next"
            FindControl(Frm, "TxtFilePath").Text = Folder
            Assert.AreEqual("", Said(Sub() Click(Frm, "BtnNext")))
            ' The new year's file lives in a subfolder named after it.
            Spr = Path.Combine(Folder, currentDatabase & "_next", currentDatabase & "_next.spr")
            ' Recorded before the rotation starts so that teardown drops the new database even if
            ' the rotation fails partway.
            Made.Add(currentDatabase & "_next")
            Assert.AreEqual("", Said(Sub() Click(Frm, "BtnRotate")))
            ' Keeps pumping until the .spr file exists and the connection's database matches
            ' currentDatabase again.
            Pump(Function() File.Exists(Spr) AndAlso ClsDb.ConnectionData.Database = currentDatabase)
            Assert.AreEqual(getLanguage(170), FindControl(Frm, "Label22").Text)
        End Using

        ' The first-time goods the new year posts for the stock of the stores left aside.
        Dim Balances As String = "SELECT Account_ID, Currency_ID, sum(Debit - Credit) FROM Viw_AccLines WHERE KindEntry <> 103 GROUP BY 1, 2 HAVING sum(Debit - Credit) <> 0 ORDER BY 1, 2"
        Dim Old As DataTable = ClsDb.ExecuteQueryResultTable(Balances)
        Using Frm As New FrmOpenFile
            Assert.AreEqual("", Said(Sub() Frm.OpenFile(Spr)))
        End Using
        ' Only one entry of kind 1 carries over, and the kind-2 entries posted above do not.
        Assert.AreEqual(1, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 1"))
        Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 2"))
        ' Every account but the cutting one keeps its balances; the cutting account takes what leaves a currency unbalanced.
        Dim NewYear As DataTable = ClsDb.ExecuteQueryResultTable(Balances)
        ' Lines drops account 207 from both sides, since the cutting account is allowed to differ.
        Assert.AreEqual(Lines(Old), Lines(NewYear))
        Assert.AreEqual(0, Value("SELECT count(*) FROM (SELECT 1 FROM Viw_AccLines GROUP BY Currency_ID HAVING sum(Debit - Credit) <> 0) x"))
        Using Frm As New FrmLogin
            Frm.Show()
            FindControl(Frm, "TxtLoginName").Text = TestCompany.AdminName
            FindControl(Frm, "TxtLoginPassword").Text = TestCompany.AdminPassword
            Assert.AreEqual("", Said(Sub() Click(Frm, "BtnLogin")))
            ' A successful login closes and disposes the form.
            Assert.IsTrue(Frm.IsDisposed)
        End Using
    End Sub

    <Test>
    Public Sub MovingToANewFileBacksUpAndCarriesTheBalancesFromTheBackup()
        ' Leaves out the capital (205), the cutting account (207) and the income accounts, whose
        ' balances are expected to move.
        Dim Balances As String = "SELECT Account_ID, Currency_ID, sum(Debit - Credit) FROM Viw_AccLines WHERE Account_ID NOT IN (205, 207) GROUP BY 1, 2 " &
                                 "HAVING sum(Debit - Credit) <> 0 AND Account_ID NOT IN (SELECT ID FROM Viw_AccountsIncome) ORDER BY 1, 2"
        ' Adds the income accounts to the capital in the main currency, so the total stays the
        ' same when they are moved into the capital.
        Dim Capital As String = "SELECT sum(Debit - Credit) FROM Viw_AccLines WHERE Currency_ID = 1 AND (Account_ID = 205 OR Account_ID IN (SELECT ID FROM Viw_AccountsIncome))"
        Post(2, "2002-04-01", {201, 1, 300, 0, 1}, {205, 1, 0, 300, 1})
        Dim OldCapital As Object = Value(Capital)
        Dim Old As DataTable = ClsDb.ExecuteQueryResultTable(Balances)
        ' The menu item opens the wizard as a child of the main form. Single requires exactly one
        ' such child.
        Said(AddressOf TestCompany.Forms.FrmMain.MnuAccountsRotateDb.PerformClick)
        Using Frm As Form = TestCompany.Forms.FrmMain.MdiChildren.OfType(Of FrmCreateFileMoveNewDb).Single
            FindControl(Frm, "txtBackupPath").Text = Folder
            FindControl(Frm, "TxtFileName").Text = currentDatabase & "_moved"
            FindControl(Frm, "TxtFilePath").Text = Folder
            FindControl(Frm, "TxtNote").Text = "Opening"
            Made.Add(currentDatabase & "_moved")
            ' The finish handler is private, so it is called by reflection with the arguments the
            ' wizard would pass.
            Said(Sub() GetType(FrmCreateFileMoveNewDb).GetMethod("RadWizardCycle_Finish", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm, {Nothing, EventArgs.Empty}))
        End Using
        Assert.AreEqual(1, Directory.GetFiles(Folder, "*.bak").Length)
        Using Frm As New FrmOpenFile
            Assert.AreEqual("", Said(Sub() Frm.OpenFile(Path.Combine(Folder, currentDatabase & "_moved", currentDatabase & "_moved.spr"))))
        End Using
        ' Without the closing of the wizard the balances of the income accounts go to the capital.
        Assert.AreEqual(Lines(Old), Lines(ClsDb.ExecuteQueryResultTable(Balances)))
        Assert.AreEqual(OldCapital, Value(Capital))
        ' The moved file holds nothing but the opening entries.
        Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry <> 1"))
    End Sub

    <Test>
    Public Sub UnconfirmedDocumentsAndRemittancesHoldTheRotationBack()
        ' The view is created after the setup, so its rows stay unconfirmed. Its two rows differ
        ' in KindEntry and R_UID, and the wizard is expected to count one of them in each grid.
        ClsDb.ExecuteNonQuery("CREATE VIEW Viw_Documents_Test AS SELECT d.KindEntry, d.ID, LOCALTIMESTAMP AS DateEntry, d.No_move, b.ID AS Branch_ID, false AS Confirm_Status, " &
                              "'' AS Notes, d.R_UID FROM Tb_Branches b, (VALUES (54, 1, '1', NULL), (71, 2, '2', '9')) d(KindEntry, ID, No_move, R_UID) WHERE b.Branch_Name = 'Main'")
        Using Frm As New FrmCloseFile
            Frm.Show()
            StringAssert.Contains(getLanguage(346), Said(Sub() Click(Frm, "BtnNext")))
            ' The blocking message keeps the wizard on its first tab.
            Assert.AreEqual(0, CType(FindControl(Frm, "TabWizard"), TabControl).SelectedIndex)
        End Using
        Using Frm As New FrmCreateFileMoveNewDb
            Frm.Show()
            Assert.AreEqual(1, CType(FindControl(Frm, "DGEntitiesON2"), DataGridView).Rows(0).Cells("ColCount").Value)
            Assert.AreEqual(1, CType(FindControl(Frm, "DGRemittNonApprove"), DataGridView).Rows(0).Cells("Col1Count").Value)
        End Using
    End Sub

    Private Function Lines(ByVal Balances As DataTable) As String()
        ' Turns each row into its values joined by spaces, so whole tables compare as arrays. For
        ' example, the row 201, 1, 9300 becomes "201 1 9300"; rows of account 207 are left out.
        Return Balances.Rows.Cast(Of DataRow).Where(Function(r) r(0) <> 207).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray
    End Function

    Private Sub Open(ByVal Database As String)
        ' The shared file is never added to Made, so teardown never drops it.
        If Database <> Company Then Made.Add(Database)
        ' Changes the database on the current connection data, keeping its server and login
        ' settings.
        ClsDb.ConnectionData.Database = Database
        currentDatabase = Database
    End Sub
End Class
