<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormListagemHonorarios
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
        Me.honorariosDataGridView = New System.Windows.Forms.DataGridView()
        CType(Me.honorariosDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'honorariosDataGridView
        '
        Me.honorariosDataGridView.AllowUserToAddRows = False
        Me.honorariosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.honorariosDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.honorariosDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.honorariosDataGridView.Name = "honorariosDataGridView"
        Me.honorariosDataGridView.ReadOnly = True
        Me.honorariosDataGridView.Size = New System.Drawing.Size(640, 453)
        Me.honorariosDataGridView.TabIndex = 0
        '
        'FormListagemHonorarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 453)
        Me.Controls.Add(Me.honorariosDataGridView)
        Me.Name = "FormListagemHonorarios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Honorários - Tabela"
        CType(Me.honorariosDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents honorariosDataGridView As DataGridView
End Class
