<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRetornaPeriodo
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelData1 = New System.Windows.Forms.Label()
        Me.DateTimePickerData1 = New System.Windows.Forms.DateTimePicker()
        Me.LabelData2 = New System.Windows.Forms.Label()
        Me.DateTimePickerData2 = New System.Windows.Forms.DateTimePicker()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelData1
        '
        Me.LabelData1.AutoSize = True
        Me.LabelData1.Location = New System.Drawing.Point(12, 18)
        Me.LabelData1.Name = "LabelData1"
        Me.LabelData1.Size = New System.Drawing.Size(24, 13)
        Me.LabelData1.TabIndex = 0
        Me.LabelData1.Text = "De:"
        '
        'DateTimePickerData1
        '
        Me.DateTimePickerData1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePickerData1.Location = New System.Drawing.Point(50, 14)
        Me.DateTimePickerData1.Name = "DateTimePickerData1"
        Me.DateTimePickerData1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePickerData1.TabIndex = 1
        '
        'LabelData2
        '
        Me.LabelData2.AutoSize = True
        Me.LabelData2.Location = New System.Drawing.Point(12, 50)
        Me.LabelData2.Name = "LabelData2"
        Me.LabelData2.Size = New System.Drawing.Size(26, 13)
        Me.LabelData2.TabIndex = 2
        Me.LabelData2.Text = "Até:"
        '
        'DateTimePickerData2
        '
        Me.DateTimePickerData2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePickerData2.Location = New System.Drawing.Point(50, 46)
        Me.DateTimePickerData2.Name = "DateTimePickerData2"
        Me.DateTimePickerData2.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePickerData2.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Image = My.Resources.Resources.OK
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(180, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 52)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'FormRetornaPeriodo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 80)
        Me.Controls.Add(Me.LabelData1)
        Me.Controls.Add(Me.DateTimePickerData1)
        Me.Controls.Add(Me.LabelData2)
        Me.Controls.Add(Me.DateTimePickerData2)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRetornaPeriodo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Período"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelData1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerData1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelData2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
