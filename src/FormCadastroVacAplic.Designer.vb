<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCadastroVacAplic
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
        Dim DataLabel As System.Windows.Forms.Label
        Dim VacinaLabel As System.Windows.Forms.Label
        Me.DataTextBox = New System.Windows.Forms.TextBox()
        Me.VacinaComboBox = New System.Windows.Forms.ComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        DataLabel = New System.Windows.Forms.Label()
        VacinaLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DataLabel
        '
        DataLabel.AutoSize = True
        DataLabel.Location = New System.Drawing.Point(20, 16)
        DataLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataLabel.Name = "DataLabel"
        DataLabel.Size = New System.Drawing.Size(43, 18)
        DataLabel.TabIndex = 10
        DataLabel.Text = "Data:"
        '
        'VacinaLabel
        '
        VacinaLabel.AutoSize = True
        VacinaLabel.Location = New System.Drawing.Point(20, 52)
        VacinaLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        VacinaLabel.Name = "VacinaLabel"
        VacinaLabel.Size = New System.Drawing.Size(57, 18)
        VacinaLabel.TabIndex = 11
        VacinaLabel.Text = "Vacina:"
        '
        'DataTextBox
        '
        Me.DataTextBox.Location = New System.Drawing.Point(100, 12)
        Me.DataTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DataTextBox.MaxLength = 10
        Me.DataTextBox.Name = "DataTextBox"
        Me.DataTextBox.Size = New System.Drawing.Size(120, 24)
        Me.DataTextBox.TabIndex = 0
        '
        'VacinaComboBox
        '
        Me.VacinaComboBox.FormattingEnabled = True
        Me.VacinaComboBox.Location = New System.Drawing.Point(100, 48)
        Me.VacinaComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.VacinaComboBox.MaxLength = 50
        Me.VacinaComboBox.Name = "VacinaComboBox"
        Me.VacinaComboBox.Size = New System.Drawing.Size(345, 26)
        Me.VacinaComboBox.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = My.Resources.Resources.Cancelar
        Me.btnCancelar.Location = New System.Drawing.Point(94, 92)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(113, 89)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Image = My.Resources.Resources.Gravar
        Me.btnSalvar.Location = New System.Drawing.Point(213, 92)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(113, 89)
        Me.btnSalvar.TabIndex = 3
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.Sair3
        Me.btnFechar.Location = New System.Drawing.Point(332, 92)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(113, 89)
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "Salvar e Sair"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'FormCadastroVacAplic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 200)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.VacinaComboBox)
        Me.Controls.Add(VacinaLabel)
        Me.Controls.Add(Me.DataTextBox)
        Me.Controls.Add(DataLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCadastroVacAplic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vacinas Aplicadas - Cadastro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VacinaComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
