<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCalcDose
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
        Dim MedicamentoLabel As System.Windows.Forms.Label
        Dim PesoLabel As System.Windows.Forms.Label
        Dim DoseLabel As System.Windows.Forms.Label
        Me.MedicamentoComboBox = New System.Windows.Forms.ComboBox()
        Me.PesoTextBox = New System.Windows.Forms.TextBox()
        Me.DoseTextBox = New System.Windows.Forms.TextBox()
        Me.btnCalcular = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        MedicamentoLabel = New System.Windows.Forms.Label()
        PesoLabel = New System.Windows.Forms.Label()
        DoseLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MedicamentoLabel
        '
        MedicamentoLabel.AutoSize = True
        MedicamentoLabel.Location = New System.Drawing.Point(20, 16)
        MedicamentoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        MedicamentoLabel.Name = "MedicamentoLabel"
        MedicamentoLabel.Size = New System.Drawing.Size(98, 18)
        MedicamentoLabel.TabIndex = 10
        MedicamentoLabel.Text = "Medicamento:"
        '
        'PesoLabel
        '
        PesoLabel.AutoSize = True
        PesoLabel.Location = New System.Drawing.Point(20, 52)
        PesoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        PesoLabel.Name = "PesoLabel"
        PesoLabel.Size = New System.Drawing.Size(74, 18)
        PesoLabel.TabIndex = 11
        PesoLabel.Text = "Peso (kg):"
        '
        'DoseLabel
        '
        DoseLabel.AutoSize = True
        DoseLabel.Location = New System.Drawing.Point(20, 88)
        DoseLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DoseLabel.Name = "DoseLabel"
        DoseLabel.Size = New System.Drawing.Size(44, 18)
        DoseLabel.TabIndex = 12
        DoseLabel.Text = "Dose:"
        '
        'MedicamentoComboBox
        '
        Me.MedicamentoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MedicamentoComboBox.FormattingEnabled = True
        Me.MedicamentoComboBox.Location = New System.Drawing.Point(130, 12)
        Me.MedicamentoComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.MedicamentoComboBox.Name = "MedicamentoComboBox"
        Me.MedicamentoComboBox.Size = New System.Drawing.Size(315, 26)
        Me.MedicamentoComboBox.TabIndex = 0
        '
        'PesoTextBox
        '
        Me.PesoTextBox.Location = New System.Drawing.Point(130, 48)
        Me.PesoTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PesoTextBox.MaxLength = 7
        Me.PesoTextBox.Name = "PesoTextBox"
        Me.PesoTextBox.Size = New System.Drawing.Size(80, 24)
        Me.PesoTextBox.TabIndex = 1
        '
        'DoseTextBox
        '
        Me.DoseTextBox.Location = New System.Drawing.Point(130, 84)
        Me.DoseTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DoseTextBox.Name = "DoseTextBox"
        Me.DoseTextBox.ReadOnly = True
        Me.DoseTextBox.Size = New System.Drawing.Size(315, 24)
        Me.DoseTextBox.TabIndex = 3
        '
        'btnCalcular
        '
        Me.btnCalcular.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcular.Image = My.Resources.Resources.OK
        Me.btnCalcular.Location = New System.Drawing.Point(213, 124)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(113, 60)
        Me.btnCalcular.TabIndex = 2
        Me.btnCalcular.Text = "Calcular"
        Me.btnCalcular.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalcular.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.Sair3
        Me.btnSair.Location = New System.Drawing.Point(332, 124)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(113, 60)
        Me.btnSair.TabIndex = 4
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'FormCalcDose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 200)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnCalcular)
        Me.Controls.Add(Me.DoseTextBox)
        Me.Controls.Add(DoseLabel)
        Me.Controls.Add(Me.PesoTextBox)
        Me.Controls.Add(PesoLabel)
        Me.Controls.Add(Me.MedicamentoComboBox)
        Me.Controls.Add(MedicamentoLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCalcDose"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo de Doses"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MedicamentoComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PesoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DoseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
