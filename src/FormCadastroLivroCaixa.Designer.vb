<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCadastroLivroCaixa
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
        Dim EntradaLabel As System.Windows.Forms.Label
        Dim CidadeLabel As System.Windows.Forms.Label
        Dim ReferenteLabel As System.Windows.Forms.Label
        Dim VeterinarioLabel As System.Windows.Forms.Label
        Dim SaidaLabel As System.Windows.Forms.Label
        Dim FormaDePgtoLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCadastroLivroCaixa))
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.VeterinarioComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FORMADEPAGTOComboBox = New System.Windows.Forms.ComboBox()
        Me.EntradaTextBox = New System.Windows.Forms.TextBox()
        Me.ClienteTextBox = New System.Windows.Forms.TextBox()
        Me.CidadeTextBox = New System.Windows.Forms.TextBox()
        Me.ReferenteTextBox = New System.Windows.Forms.TextBox()
        Me.SaidaTextBox = New System.Windows.Forms.TextBox()
        Me.DataTextBox = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnAjuda = New System.Windows.Forms.Button()
        EntradaLabel = New System.Windows.Forms.Label()
        CidadeLabel = New System.Windows.Forms.Label()
        ReferenteLabel = New System.Windows.Forms.Label()
        VeterinarioLabel = New System.Windows.Forms.Label()
        SaidaLabel = New System.Windows.Forms.Label()
        FormaDePgtoLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'EntradaLabel
        '
        EntradaLabel.AutoSize = True
        EntradaLabel.Location = New System.Drawing.Point(20, 120)
        EntradaLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        EntradaLabel.Name = "EntradaLabel"
        EntradaLabel.Size = New System.Drawing.Size(86, 18)
        EntradaLabel.TabIndex = 65
        EntradaLabel.Text = "Entrada R$:"
        '
        'CidadeLabel
        '
        CidadeLabel.AutoSize = True
        CidadeLabel.Location = New System.Drawing.Point(20, 84)
        CidadeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        CidadeLabel.Name = "CidadeLabel"
        CidadeLabel.Size = New System.Drawing.Size(58, 18)
        CidadeLabel.TabIndex = 60
        CidadeLabel.Text = "Cidade:"
        '
        'ReferenteLabel
        '
        ReferenteLabel.AutoSize = True
        ReferenteLabel.Location = New System.Drawing.Point(20, 221)
        ReferenteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ReferenteLabel.Name = "ReferenteLabel"
        ReferenteLabel.Size = New System.Drawing.Size(76, 18)
        ReferenteLabel.TabIndex = 62
        ReferenteLabel.Text = "Referente:"
        '
        'VeterinarioLabel
        '
        VeterinarioLabel.AutoSize = True
        VeterinarioLabel.Location = New System.Drawing.Point(20, 256)
        VeterinarioLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        VeterinarioLabel.Name = "VeterinarioLabel"
        VeterinarioLabel.Size = New System.Drawing.Size(90, 18)
        VeterinarioLabel.TabIndex = 64
        VeterinarioLabel.Text = "Funcionário:"
        '
        'SaidaLabel
        '
        SaidaLabel.AutoSize = True
        SaidaLabel.Location = New System.Drawing.Point(20, 156)
        SaidaLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        SaidaLabel.Name = "SaidaLabel"
        SaidaLabel.Size = New System.Drawing.Size(72, 18)
        SaidaLabel.TabIndex = 67
        SaidaLabel.Text = "Saída R$:"
        '
        'FormaDePgtoLabel
        '
        FormaDePgtoLabel.AutoSize = True
        FormaDePgtoLabel.Location = New System.Drawing.Point(20, 189)
        FormaDePgtoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        FormaDePgtoLabel.Name = "FormaDePgtoLabel"
        FormaDePgtoLabel.Size = New System.Drawing.Size(56, 18)
        FormaDePgtoLabel.TabIndex = 69
        FormaDePgtoLabel.Text = "Forma:"
        '
        'btnCliente
        '
        Me.btnCliente.Location = New System.Drawing.Point(10, 42)
        Me.btnCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(76, 37)
        Me.btnCliente.TabIndex = 1
        Me.btnCliente.Text = "Cliente:"
        Me.btnCliente.UseVisualStyleBackColor = True
        '
        'VeterinarioComboBox
        '
        Me.VeterinarioComboBox.FormattingEnabled = True
        Me.VeterinarioComboBox.Location = New System.Drawing.Point(124, 251)
        Me.VeterinarioComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.VeterinarioComboBox.MaxLength = 25
        Me.VeterinarioComboBox.Name = "VeterinarioComboBox"
        Me.VeterinarioComboBox.Size = New System.Drawing.Size(492, 26)
        Me.VeterinarioComboBox.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 18)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Data:"
        '
        'FORMADEPAGTOComboBox
        '
        Me.FORMADEPAGTOComboBox.FormattingEnabled = True
        Me.FORMADEPAGTOComboBox.Items.AddRange(New Object() {"Boleto", "Cartão - crédito", "Cartão - débito", "Cheque", "Cheque pré datado", "Depósito em conta", "Dinheiro", "Fiado", "Nota promissória", "Parcelado em cheques", "Parcelado no cartão"})
        Me.FORMADEPAGTOComboBox.Location = New System.Drawing.Point(124, 185)
        Me.FORMADEPAGTOComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FORMADEPAGTOComboBox.MaxLength = 30
        Me.FORMADEPAGTOComboBox.Name = "FORMADEPAGTOComboBox"
        Me.FORMADEPAGTOComboBox.Size = New System.Drawing.Size(492, 26)
        Me.FORMADEPAGTOComboBox.Sorted = True
        Me.FORMADEPAGTOComboBox.TabIndex = 6
        Me.FORMADEPAGTOComboBox.Text = "Dinheiro"
        '
        'EntradaTextBox
        '
        Me.EntradaTextBox.Location = New System.Drawing.Point(124, 116)
        Me.EntradaTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.EntradaTextBox.MaxLength = 12
        Me.EntradaTextBox.Name = "EntradaTextBox"
        Me.EntradaTextBox.Size = New System.Drawing.Size(492, 24)
        Me.EntradaTextBox.TabIndex = 4
        '
        'ClienteTextBox
        '
        Me.ClienteTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ClienteTextBox.Location = New System.Drawing.Point(124, 47)
        Me.ClienteTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ClienteTextBox.MaxLength = 50
        Me.ClienteTextBox.Name = "ClienteTextBox"
        Me.ClienteTextBox.Size = New System.Drawing.Size(492, 24)
        Me.ClienteTextBox.TabIndex = 2
        '
        'CidadeTextBox
        '
        Me.CidadeTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CidadeTextBox.Location = New System.Drawing.Point(124, 80)
        Me.CidadeTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CidadeTextBox.MaxLength = 40
        Me.CidadeTextBox.Name = "CidadeTextBox"
        Me.CidadeTextBox.Size = New System.Drawing.Size(492, 24)
        Me.CidadeTextBox.TabIndex = 3
        '
        'ReferenteTextBox
        '
        Me.ReferenteTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ReferenteTextBox.Location = New System.Drawing.Point(124, 217)
        Me.ReferenteTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ReferenteTextBox.MaxLength = 50
        Me.ReferenteTextBox.Name = "ReferenteTextBox"
        Me.ReferenteTextBox.Size = New System.Drawing.Size(492, 24)
        Me.ReferenteTextBox.TabIndex = 7
        '
        'SaidaTextBox
        '
        Me.SaidaTextBox.Location = New System.Drawing.Point(124, 152)
        Me.SaidaTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SaidaTextBox.MaxLength = 12
        Me.SaidaTextBox.Name = "SaidaTextBox"
        Me.SaidaTextBox.Size = New System.Drawing.Size(492, 24)
        Me.SaidaTextBox.TabIndex = 5
        '
        'DataTextBox
        '
        Me.DataTextBox.Location = New System.Drawing.Point(124, 12)
        Me.DataTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DataTextBox.MaxLength = 10
        Me.DataTextBox.Name = "DataTextBox"
        Me.DataTextBox.Size = New System.Drawing.Size(492, 24)
        Me.DataTextBox.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = My.Resources.Resources.Cancelar
        Me.btnCancelar.Location = New System.Drawing.Point(142, 300)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(113, 89)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAdicionar.Location = New System.Drawing.Point(264, 300)
        Me.btnAdicionar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(113, 89)
        Me.btnAdicionar.TabIndex = 10
        Me.btnAdicionar.Text = "Salvar e Adicionar"
        Me.btnAdicionar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.Location = New System.Drawing.Point(503, 300)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(113, 89)
        Me.btnFechar.TabIndex = 12
        Me.btnFechar.Text = "Salvar e Sair"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(384, 300)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(113, 89)
        Me.btnSalvar.TabIndex = 11
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnAjuda
        '
        Me.btnAjuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAjuda.Image = My.Resources.Resources.help_icon
        Me.btnAjuda.Location = New System.Drawing.Point(23, 300)
        Me.btnAjuda.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(113, 89)
        Me.btnAjuda.TabIndex = 72
        Me.btnAjuda.Text = "Ajuda"
        Me.btnAjuda.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAjuda.UseVisualStyleBackColor = True
        '
        'FormCadastroLivroCaixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 413)
        Me.Controls.Add(Me.btnAjuda)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAdicionar)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnCliente)
        Me.Controls.Add(Me.VeterinarioComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FORMADEPAGTOComboBox)
        Me.Controls.Add(Me.EntradaTextBox)
        Me.Controls.Add(EntradaLabel)
        Me.Controls.Add(Me.ClienteTextBox)
        Me.Controls.Add(CidadeLabel)
        Me.Controls.Add(Me.CidadeTextBox)
        Me.Controls.Add(ReferenteLabel)
        Me.Controls.Add(Me.ReferenteTextBox)
        Me.Controls.Add(VeterinarioLabel)
        Me.Controls.Add(SaidaLabel)
        Me.Controls.Add(Me.SaidaTextBox)
        Me.Controls.Add(FormaDePgtoLabel)
        Me.Controls.Add(Me.DataTextBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCadastroLivroCaixa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Livro Caixa - Cadastro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents VeterinarioComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FORMADEPAGTOComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EntradaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClienteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CidadeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReferenteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaidaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DataTextBox As System.Windows.Forms.TextBox
    Protected WithEvents btnCancelar As System.Windows.Forms.Button
    Protected WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Protected WithEvents btnAjuda As System.Windows.Forms.Button
End Class
