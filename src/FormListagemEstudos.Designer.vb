<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormListagemEstudos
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
        Me.estudosDataGridView = New System.Windows.Forms.DataGridView()
        Me.EstudoTextBox = New System.Windows.Forms.TextBox()
        CType(Me.estudosDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'estudosDataGridView
        '
        Me.estudosDataGridView.AllowUserToAddRows = False
        Me.estudosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.estudosDataGridView.Dock = System.Windows.Forms.DockStyle.Top
        Me.estudosDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.estudosDataGridView.MultiSelect = False
        Me.estudosDataGridView.Name = "estudosDataGridView"
        Me.estudosDataGridView.ReadOnly = True
        Me.estudosDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.estudosDataGridView.Size = New System.Drawing.Size(640, 200)
        Me.estudosDataGridView.TabIndex = 0
        '
        'EstudoTextBox
        '
        Me.EstudoTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EstudoTextBox.Location = New System.Drawing.Point(0, 200)
        Me.EstudoTextBox.Multiline = True
        Me.EstudoTextBox.Name = "EstudoTextBox"
        Me.EstudoTextBox.ReadOnly = True
        Me.EstudoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EstudoTextBox.Size = New System.Drawing.Size(640, 253)
        Me.EstudoTextBox.TabIndex = 1
        '
        'FormListagemEstudos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 453)
        Me.Controls.Add(Me.EstudoTextBox)
        Me.Controls.Add(Me.estudosDataGridView)
        Me.Name = "FormListagemEstudos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estudos - Listagem"
        CType(Me.estudosDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents estudosDataGridView As DataGridView
    Friend WithEvents EstudoTextBox As TextBox
End Class
