<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'Form deixa a descrição de componentes limpa.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelAnimais = New System.Windows.Forms.Label()
        Me.ComboBoxAnimais = New System.Windows.Forms.ComboBox()
        Me.btnAnimal = New System.Windows.Forms.Button()
        Me.btnNovoAnimal = New System.Windows.Forms.Button()
        Me.btnLivroCaixa = New System.Windows.Forms.Button()
        Me.btnSistema = New System.Windows.Forms.Button()
        Me.btnSobre = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelAnimais
        '
        Me.LabelAnimais.AutoSize = True
        Me.LabelAnimais.Location = New System.Drawing.Point(12, 15)
        Me.LabelAnimais.Name = "LabelAnimais"
        Me.LabelAnimais.Size = New System.Drawing.Size(44, 13)
        Me.LabelAnimais.TabIndex = 0
        Me.LabelAnimais.Text = "Animais"
        '
        'ComboBoxAnimais
        '
        Me.ComboBoxAnimais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAnimais.Location = New System.Drawing.Point(70, 12)
        Me.ComboBoxAnimais.Name = "ComboBoxAnimais"
        Me.ComboBoxAnimais.Size = New System.Drawing.Size(300, 21)
        Me.ComboBoxAnimais.TabIndex = 1
        '
        'btnAnimal
        '
        Me.btnAnimal.Location = New System.Drawing.Point(12, 50)
        Me.btnAnimal.Name = "btnAnimal"
        Me.btnAnimal.Size = New System.Drawing.Size(116, 30)
        Me.btnAnimal.TabIndex = 2
        Me.btnAnimal.Text = "Abrir Animal"
        Me.btnAnimal.UseVisualStyleBackColor = True
        '
        'btnNovoAnimal
        '
        Me.btnNovoAnimal.Location = New System.Drawing.Point(134, 50)
        Me.btnNovoAnimal.Name = "btnNovoAnimal"
        Me.btnNovoAnimal.Size = New System.Drawing.Size(116, 30)
        Me.btnNovoAnimal.TabIndex = 3
        Me.btnNovoAnimal.Text = "Novo Animal"
        Me.btnNovoAnimal.UseVisualStyleBackColor = True
        '
        'btnLivroCaixa
        '
        Me.btnLivroCaixa.Location = New System.Drawing.Point(256, 50)
        Me.btnLivroCaixa.Name = "btnLivroCaixa"
        Me.btnLivroCaixa.Size = New System.Drawing.Size(116, 30)
        Me.btnLivroCaixa.TabIndex = 4
        Me.btnLivroCaixa.Text = "Livro Caixa"
        Me.btnLivroCaixa.UseVisualStyleBackColor = True
        '
        'btnSistema
        '
        Me.btnSistema.Location = New System.Drawing.Point(12, 94)
        Me.btnSistema.Name = "btnSistema"
        Me.btnSistema.Size = New System.Drawing.Size(116, 30)
        Me.btnSistema.TabIndex = 5
        Me.btnSistema.Text = "Sistema"
        Me.btnSistema.UseVisualStyleBackColor = True
        '
        'btnSobre
        '
        Me.btnSobre.Location = New System.Drawing.Point(134, 94)
        Me.btnSobre.Name = "btnSobre"
        Me.btnSobre.Size = New System.Drawing.Size(116, 30)
        Me.btnSobre.TabIndex = 6
        Me.btnSobre.Text = "Sobre"
        Me.btnSobre.UseVisualStyleBackColor = True
        '
        'FormPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 136)
        Me.Controls.Add(Me.LabelAnimais)
        Me.Controls.Add(Me.ComboBoxAnimais)
        Me.Controls.Add(Me.btnAnimal)
        Me.Controls.Add(Me.btnNovoAnimal)
        Me.Controls.Add(Me.btnLivroCaixa)
        Me.Controls.Add(Me.btnSistema)
        Me.Controls.Add(Me.btnSobre)
        Me.Name = "FormPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Velneza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelAnimais As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAnimais As System.Windows.Forms.ComboBox
    Friend WithEvents btnAnimal As System.Windows.Forms.Button
    Friend WithEvents btnNovoAnimal As System.Windows.Forms.Button
    Friend WithEvents btnLivroCaixa As System.Windows.Forms.Button
    Friend WithEvents btnSistema As System.Windows.Forms.Button
    Friend WithEvents btnSobre As System.Windows.Forms.Button
End Class
