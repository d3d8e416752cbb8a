Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Opens the company database of the tests (TestCompany) before any test runs.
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
    ''' Runs Act, closing each message box it shows; returns the texts they held.
    ''' </summary>
    Public Shared Function Said(ByVal Act As Action) As String
        Dim Texts As String = ""
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                     For Each Field As FieldInfo In Box.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String))
                                         Texts &= Field.GetValue(Box) & "|"
                                     Next
                                     Box.Close()
                                 Next
                             End Sub
        Tmr.Start()
        Act()
        Tmr.Stop()
        Return Texts
    End Function
End Class
