''' <summary>
''' Shows a checklist dialog of countries or currencies, loaded from XML files in the application's
''' db folder, so the user can tick entries. The constructor picks the kind, builds and binds the
''' grid columns, and loads the rows. The Load handler then ticks each row whose name already
''' appears in TableSelected, so the caller must set that field after construction and before
''' showing the form. The link toggles every tick at once, OK closes the form with DialogResult OK,
''' and Cancel closes and disposes it.
''' </summary>
Public Class FrmInsertCountriesCurrencies
    ''' <summary>
    ''' Rows the caller has already chosen. Load ticks a grid row when this table has a CountryName
    ''' or CurrencyName column holding that row's name; Nothing or an empty table leaves every row
    ''' unticked.
    ''' </summary>
    Public TableSelected As DataTable
    ''' <summary>
    ''' Selects which list the constructor builds; it handles only these two values.
    ''' </summary>
    Enum Kind
        Countries
        Currencies
    End Enum
    Public Sub New(K As FrmInsertCountriesCurrencies.Kind)
        ' This call is required by the designer.
        InitializeComponent()

        DgvInsert.Rows.Clear()
        Dim DgvI As DataGridView
        DgvI = DgvInsert
        If K = Kind.Countries Then
            Me.Text = getLanguage(196)
            ' Only the name column is shown, and it is read-only, so the user can change only the
            ' tick column; the other bound columns stay hidden.
            DgvI.Columns.Add("ColCountryName", getLanguage(198))
            DgvI.Columns.Add("ColCountryNameLatin", "Country Latin")
            DgvI.Columns.Add("ColNumricSymbole", "Numric Symbole")
            DgvI.Columns.Add("ColSymbole1", "Symbole1")
            DgvI.Columns.Add("ColSymbole2", "Symbole2")

            DgvI.Columns("ColCountryName").DataPropertyName = "CountryName"
            DgvI.Columns("ColCountryNameLatin").DataPropertyName = "CountryNameLatin"
            DgvI.Columns("ColNumricSymbole").DataPropertyName = "NumricSymbole"
            DgvI.Columns("ColSymbole1").DataPropertyName = "Symbole1"
            DgvI.Columns("ColSymbole2").DataPropertyName = "Symbole2"

            DgvI.Columns("ColCountryName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DgvI.Columns("ColCountryName").ReadOnly = True
            DgvI.Columns("ColCountryNameLatin").Visible = False
            DgvI.Columns("ColNumricSymbole").Visible = False
            DgvI.Columns("ColSymbole1").Visible = False
            DgvI.Columns("ColSymbole2").Visible = False
            ' When the file is missing, the grid keeps its columns but has no rows.
            If System.IO.File.Exists(Application.StartupPath & "\db\Countries.xml") Then
                ' The table name and columns are set before ReadXml so the file's elements load
                ' into columns that match the DataPropertyName bindings above.
                Dim dataListGri As New DataTable("Country")
                dataListGri.Columns.Clear()
                dataListGri.Columns.Add("CountryName")
                dataListGri.Columns.Add("CountryNameLatin")
                dataListGri.Columns.Add("NumricSymbole")
                dataListGri.Columns.Add("Symbole1")
                dataListGri.Columns.Add("Symbole2")
                dataListGri.ReadXml(Application.StartupPath & "\db\Countries.xml")
                DgvInsert.DataSource = dataListGri
            End If
        ElseIf K = Kind.Currencies Then
            Me.Text = getLanguage(209)
            DgvI.Columns.Add("ColCurrencyName", getLanguage(210))
            DgvI.Columns.Add("ColCurrencyNameLatin", "Currency Name Latin")
            DgvI.Columns.Add("ColAlphaSymbole", "Alpha Symbole")
            DgvI.Columns.Add("ColNumericSymbole", "Numeric Symbole")

            DgvI.Columns("ColCurrencyName").DataPropertyName = "CurrencyName"
            DgvI.Columns("ColCurrencyNameLatin").DataPropertyName = "CurrencyNameLatin"
            DgvI.Columns("ColAlphaSymbole").DataPropertyName = "AlphaSymbole"
            DgvI.Columns("ColNumericSymbole").DataPropertyName = "NumericSymbole"

            DgvI.Columns("ColCurrencyName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DgvI.Columns("ColCurrencyName").ReadOnly = True
            DgvI.Columns("ColCurrencyNameLatin").Visible = False
            DgvI.Columns("ColAlphaSymbole").Visible = False
            DgvI.Columns("ColNumericSymbole").Visible = False
            If System.IO.File.Exists(Application.StartupPath & "\db\Currencies.xml") Then
                Dim dataListGri As New DataTable("Currency")
                dataListGri.Columns.Clear()
                dataListGri.Columns.Add("CurrencyName")
                dataListGri.Columns.Add("CurrencyNameLatin")
                dataListGri.Columns.Add("AlphaSymbole")
                dataListGri.Columns.Add("NumericSymbole")
                dataListGri.ReadXml(Application.StartupPath & "\db\Currencies.xml")
                DgvInsert.DataSource = dataListGri
            End If
        End If
        DgvI = Nothing
    End Sub
    Private Sub FrmInsertCountriesCurrencies_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        LnkSelect.Text = getLanguage(84)
        BtnOk.Text = getLanguage(10)
        BtnCancel.Text = getLanguage(12)
        ' This runs after the constructor has filled the grid. Which name column is compared
        ' depends on TableSelected's columns, which are tested for each row.
        If TableSelected IsNot Nothing AndAlso TableSelected.Rows.Count > 0 Then
            For I = 0 To DgvInsert.RowCount - 1
                If TableSelected.Columns.Contains("CountryName") Then
                    ' Appending an empty string turns a Nothing cell into empty text, and doubling
                    ' single quotes keeps a name such as Cote d'Ivoire from breaking the Select
                    ' filter expression.
                    If TableSelected.Select("CountryName = '" & Replace(CStr(DgvInsert.Rows(I).Cells("ColCountryName").Value & ""), "'", "''") & "'").Length > 0 Then
                        DgvInsert.Rows(I).Cells("ColSelect").Value = True
                    End If
                ElseIf TableSelected.Columns.Contains("CurrencyName") Then
                    If TableSelected.Select("CurrencyName = '" & Replace(CStr(DgvInsert.Rows(I).Cells("ColCurrencyName").Value & ""), "'", "''") & "'").Length > 0 Then
                        DgvInsert.Rows(I).Cells("ColSelect").Value = True
                    End If
                End If
            Next
        End If
        DgvInsert.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Setting DialogResult closes a modally shown form and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Closed before it is disposed: Mono enables the windows a dialog disabled only when it closes.
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub LnkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkSelect.LinkClicked
        ' Tag holds the next state: 1 ticks every row and 0 clears them. For example, with Tag 1
        ' all rows are ticked, Tag becomes 0 and the text switches to getLanguage(85); the next
        ' click clears all rows and restores getLanguage(84).
        For I = 0 To DgvInsert.RowCount - 1
            DgvInsert.Rows(I).Cells("ColSelect").Value = CBool(LnkSelect.Tag)
        Next
        LnkSelect.Tag = IIf(LnkSelect.Tag = 1, 0, 1)
        LnkSelect.Text = IIf(LnkSelect.Tag = 1, getLanguage(84), getLanguage(85))
    End Sub
End Class
