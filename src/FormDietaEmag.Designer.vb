<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDietaEmag
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.alimentosDataGridView = New System.Windows.Forms.DataGridView()
        CType(Me.alimentosDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'alimentosDataGridView
        '
        Me.alimentosDataGridView.AllowUserToAddRows = False
        Me.alimentosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.alimentosDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.alimentosDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.alimentosDataGridView.Name = "alimentosDataGridView"
        Me.alimentosDataGridView.ReadOnly = True
        Me.alimentosDataGridView.Size = New System.Drawing.Size(960, 453)
        Me.alimentosDataGridView.TabIndex = 0
        '
        'FormDietaEmag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 453)
        Me.Controls.Add(Me.alimentosDataGridView)
        Me.Name = "FormDietaEmag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dieta - Tabela de Alimentos"
        CType(Me.alimentosDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents alimentosDataGridView As DataGridView
End Class
