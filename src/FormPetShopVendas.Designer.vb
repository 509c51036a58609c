<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPetShopVendas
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
        Dim ProdutoLabel As System.Windows.Forms.Label
        Dim UnidadesLabel As System.Windows.Forms.Label
        Me.ClienteLabel = New System.Windows.Forms.Label()
        Me.ProdutoComboBox = New System.Windows.Forms.ComboBox()
        Me.UnidadesTextBox = New System.Windows.Forms.TextBox()
        Me.EstoqueLabel = New System.Windows.Forms.Label()
        Me.VendasTextBox = New System.Windows.Forms.TextBox()
        Me.btnVender = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        ProdutoLabel = New System.Windows.Forms.Label()
        UnidadesLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ClienteLabel
        '
        Me.ClienteLabel.AutoSize = True
        Me.ClienteLabel.Location = New System.Drawing.Point(20, 12)
        Me.ClienteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ClienteLabel.Name = "ClienteLabel"
        Me.ClienteLabel.Size = New System.Drawing.Size(58, 18)
        Me.ClienteLabel.TabIndex = 10
        Me.ClienteLabel.Text = "Cliente:"
        '
        'ProdutoLabel
        '
        ProdutoLabel.AutoSize = True
        ProdutoLabel.Location = New System.Drawing.Point(20, 48)
        ProdutoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ProdutoLabel.Name = "ProdutoLabel"
        ProdutoLabel.Size = New System.Drawing.Size(64, 18)
        ProdutoLabel.TabIndex = 11
        ProdutoLabel.Text = "Produto:"
        '
        'UnidadesLabel
        '
        UnidadesLabel.AutoSize = True
        UnidadesLabel.Location = New System.Drawing.Point(20, 84)
        UnidadesLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        UnidadesLabel.Name = "UnidadesLabel"
        UnidadesLabel.Size = New System.Drawing.Size(75, 18)
        UnidadesLabel.TabIndex = 12
        UnidadesLabel.Text = "Unidades:"
        '
        'ProdutoComboBox
        '
        Me.ProdutoComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProdutoComboBox.FormattingEnabled = True
        Me.ProdutoComboBox.Location = New System.Drawing.Point(110, 44)
        Me.ProdutoComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ProdutoComboBox.Name = "ProdutoComboBox"
        Me.ProdutoComboBox.Size = New System.Drawing.Size(335, 26)
        Me.ProdutoComboBox.TabIndex = 0
        '
        'UnidadesTextBox
        '
        Me.UnidadesTextBox.Location = New System.Drawing.Point(110, 80)
        Me.UnidadesTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.UnidadesTextBox.MaxLength = 4
        Me.UnidadesTextBox.Name = "UnidadesTextBox"
        Me.UnidadesTextBox.Size = New System.Drawing.Size(80, 24)
        Me.UnidadesTextBox.TabIndex = 1
        Me.UnidadesTextBox.Text = "1"
        '
        'EstoqueLabel
        '
        Me.EstoqueLabel.AutoSize = True
        Me.EstoqueLabel.Location = New System.Drawing.Point(20, 116)
        Me.EstoqueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EstoqueLabel.Name = "EstoqueLabel"
        Me.EstoqueLabel.Size = New System.Drawing.Size(0, 18)
        Me.EstoqueLabel.TabIndex = 13
        '
        'btnVender
        '
        Me.btnVender.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVender.Image = My.Resources.Resources.OK
        Me.btnVender.Location = New System.Drawing.Point(213, 276)
        Me.btnVender.Name = "btnVender"
        Me.btnVender.Size = New System.Drawing.Size(113, 60)
        Me.btnVender.TabIndex = 2
        Me.btnVender.Text = "Vender"
        Me.btnVender.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVender.UseVisualStyleBackColor = True
        '
        'VendasTextBox
        '
        Me.VendasTextBox.Location = New System.Drawing.Point(20, 144)
        Me.VendasTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.VendasTextBox.Multiline = True
        Me.VendasTextBox.Name = "VendasTextBox"
        Me.VendasTextBox.ReadOnly = True
        Me.VendasTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.VendasTextBox.Size = New System.Drawing.Size(425, 120)
        Me.VendasTextBox.TabIndex = 3
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.Sair3
        Me.btnSair.Location = New System.Drawing.Point(332, 276)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(113, 60)
        Me.btnSair.TabIndex = 4
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'FormPetShopVendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 352)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnVender)
        Me.Controls.Add(Me.VendasTextBox)
        Me.Controls.Add(Me.EstoqueLabel)
        Me.Controls.Add(Me.UnidadesTextBox)
        Me.Controls.Add(UnidadesLabel)
        Me.Controls.Add(Me.ProdutoComboBox)
        Me.Controls.Add(ProdutoLabel)
        Me.Controls.Add(Me.ClienteLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormPetShopVendas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pet Shop - Vendas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ClienteLabel As System.Windows.Forms.Label
    Friend WithEvents ProdutoComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UnidadesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EstoqueLabel As System.Windows.Forms.Label
    Friend WithEvents VendasTextBox As System.Windows.Forms.TextBox
    Friend WithEvents btnVender As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
