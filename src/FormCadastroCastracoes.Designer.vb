<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCadastroCastracoes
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
        Dim DataCastracaoLabel As System.Windows.Forms.Label
        Dim DataPrevistaLabel As System.Windows.Forms.Label
        Dim ObsLabel As System.Windows.Forms.Label
        Me.DataCastracaoTextBox = New System.Windows.Forms.TextBox()
        Me.DataPrevistaTextBox = New System.Windows.Forms.TextBox()
        Me.ObsTextBox = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        DataCastracaoLabel = New System.Windows.Forms.Label()
        DataPrevistaLabel = New System.Windows.Forms.Label()
        ObsLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DataCastracaoLabel
        '
        DataCastracaoLabel.AutoSize = True
        DataCastracaoLabel.Location = New System.Drawing.Point(20, 16)
        DataCastracaoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataCastracaoLabel.Name = "DataCastracaoLabel"
        DataCastracaoLabel.Size = New System.Drawing.Size(130, 18)
        DataCastracaoLabel.TabIndex = 10
        DataCastracaoLabel.Text = "Data da castração:"
        '
        'DataPrevistaLabel
        '
        DataPrevistaLabel.AutoSize = True
        DataPrevistaLabel.Location = New System.Drawing.Point(20, 52)
        DataPrevistaLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataPrevistaLabel.Name = "DataPrevistaLabel"
        DataPrevistaLabel.Size = New System.Drawing.Size(100, 18)
        DataPrevistaLabel.TabIndex = 11
        DataPrevistaLabel.Text = "Data prevista:"
        '
        'ObsLabel
        '
        ObsLabel.AutoSize = True
        ObsLabel.Location = New System.Drawing.Point(20, 88)
        ObsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ObsLabel.Name = "ObsLabel"
        ObsLabel.Size = New System.Drawing.Size(95, 18)
        ObsLabel.TabIndex = 12
        ObsLabel.Text = "Observações:"
        '
        'DataCastracaoTextBox
        '
        Me.DataCastracaoTextBox.Location = New System.Drawing.Point(160, 12)
        Me.DataCastracaoTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DataCastracaoTextBox.MaxLength = 10
        Me.DataCastracaoTextBox.Name = "DataCastracaoTextBox"
        Me.DataCastracaoTextBox.Size = New System.Drawing.Size(120, 24)
        Me.DataCastracaoTextBox.TabIndex = 0
        '
        'DataPrevistaTextBox
        '
        Me.DataPrevistaTextBox.Location = New System.Drawing.Point(160, 48)
        Me.DataPrevistaTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DataPrevistaTextBox.MaxLength = 10
        Me.DataPrevistaTextBox.Name = "DataPrevistaTextBox"
        Me.DataPrevistaTextBox.Size = New System.Drawing.Size(120, 24)
        Me.DataPrevistaTextBox.TabIndex = 1
        '
        'ObsTextBox
        '
        Me.ObsTextBox.Location = New System.Drawing.Point(160, 84)
        Me.ObsTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ObsTextBox.MaxLength = 255
        Me.ObsTextBox.Multiline = True
        Me.ObsTextBox.Name = "ObsTextBox"
        Me.ObsTextBox.Size = New System.Drawing.Size(285, 90)
        Me.ObsTextBox.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = My.Resources.Resources.Cancelar
        Me.btnCancelar.Location = New System.Drawing.Point(94, 190)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(113, 89)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Image = My.Resources.Resources.Gravar
        Me.btnSalvar.Location = New System.Drawing.Point(213, 190)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(113, 89)
        Me.btnSalvar.TabIndex = 4
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.Sair3
        Me.btnFechar.Location = New System.Drawing.Point(332, 190)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(113, 89)
        Me.btnFechar.TabIndex = 5
        Me.btnFechar.Text = "Salvar e Sair"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'FormCadastroCastracoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 298)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.ObsTextBox)
        Me.Controls.Add(ObsLabel)
        Me.Controls.Add(Me.DataPrevistaTextBox)
        Me.Controls.Add(DataPrevistaLabel)
        Me.Controls.Add(Me.DataCastracaoTextBox)
        Me.Controls.Add(DataCastracaoLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCadastroCastracoes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Castrações - Cadastro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataCastracaoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DataPrevistaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ObsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
