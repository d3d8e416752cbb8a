''' <summary>
''' The cheque details of a document paid by cheque, edited in FrmCheckData.
''' </summary>
Public Class ClsCheckData
    Public CheckNo As String = ""
    Public DateCheck As Date = Date.Today
    Public DateMaturity As Date = Date.Today
    Public BankName As String = ""
    Public BankBranch As String = ""
    Public BankAddress As String = ""
    Public BeneficiaryName As String = ""
End Class
