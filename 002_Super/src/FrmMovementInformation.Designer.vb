<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMovementInformation
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMovementInformation))
        Me.LstInfo = New System.Windows.Forms.ListView()
        Me.ColLstDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColLstValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'LstInfo
        '
        resources.ApplyResources(Me.LstInfo, "LstInfo")
        Me.LstInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColLstDescription, Me.ColLstValue})
        Me.LstInfo.FullRowSelect = True
        Me.LstInfo.Name = "LstInfo"
        Me.LstInfo.UseCompatibleStateImageBehavior = False
        Me.LstInfo.View = System.Windows.Forms.View.Details
        '
        'ColLstDescription
        '
        resources.ApplyResources(Me.ColLstDescription, "ColLstDescription")
        '
        'ColLstValue
        '
        resources.ApplyResources(Me.ColLstValue, "ColLstValue")
        '
        'FrmMovementInformation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LstInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMovementInformation"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LstInfo As System.Windows.Forms.ListView
    Friend WithEvents ColLstDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColLstValue As System.Windows.Forms.ColumnHeader
End Class
