<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormListagemLivroCaixa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormListagemLivroCaixa))
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.livrocaixaDataGridView = New System.Windows.Forms.DataGridView()
        Me.FillToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxRelatorioTipo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButtonPeriodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBoxData1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxData2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxCampoPesquisa = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox3 = New System.Windows.Forms.ToolStripTextBox()
        Me.FillToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        CType(Me.livrocaixaDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FillToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleDescription = ""
        Me.btnExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Image = My.Resources.Resources.excel
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExcel.Location = New System.Drawing.Point(219, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(65, 57)
        Me.btnExcel.TabIndex = 12
        Me.btnExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btnManual
        '
        Me.btnManual.Image = My.Resources.Resources.help_icon
        Me.btnManual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManual.Location = New System.Drawing.Point(288, 0)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(65, 57)
        Me.btnManual.TabIndex = 6
        Me.btnManual.Text = "Manual"
        Me.btnManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnManual.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Image = My.Resources.Resources.Sair3
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(359, 0)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(65, 57)
        Me.btnSair.TabIndex = 7
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.Image = My.Resources.Resources.Excluir
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExcluir.Location = New System.Drawing.Point(148, 0)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(65, 57)
        Me.btnExcluir.TabIndex = 3
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAdicionar.Location = New System.Drawing.Point(6, 0)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(65, 57)
        Me.btnAdicionar.TabIndex = 1
        Me.btnAdicionar.Text = "Adicionar"
        Me.btnAdicionar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnExcel)
        Me.Panel1.Controls.Add(Me.btnManual)
        Me.Panel1.Controls.Add(Me.btnSair)
        Me.Panel1.Controls.Add(Me.btnExcluir)
        Me.Panel1.Controls.Add(Me.btnEditar)
        Me.Panel1.Controls.Add(Me.btnAdicionar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1076, 61)
        Me.Panel1.TabIndex = 30
        '
        'btnEditar
        '
        Me.btnEditar.Image = CType(resources.GetObject("btnEditar.Image"), System.Drawing.Image)
        Me.btnEditar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEditar.Location = New System.Drawing.Point(77, 0)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(65, 57)
        Me.btnEditar.TabIndex = 2
        Me.btnEditar.Text = "Editar"
        Me.btnEditar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'livrocaixaDataGridView
        '
        Me.livrocaixaDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.livrocaixaDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.livrocaixaDataGridView.Location = New System.Drawing.Point(8, 90)
        Me.livrocaixaDataGridView.Name = "livrocaixaDataGridView"
        Me.livrocaixaDataGridView.ReadOnly = True
        Me.livrocaixaDataGridView.Size = New System.Drawing.Size(1056, 351)
        Me.livrocaixaDataGridView.TabIndex = 29
        '
        'FillToolStrip
        '
        Me.FillToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FillToolStrip.AutoSize = False
        Me.FillToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.FillToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripComboBoxRelatorioTipo, Me.ToolStripButtonPeriodo, Me.ToolStripTextBoxData1, Me.ToolStripLabel4, Me.ToolStripTextBoxData2, Me.ToolStripLabel6, Me.ToolStripComboBoxCampoPesquisa, Me.ToolStripLabel5, Me.ToolStripTextBox3, Me.FillToolStripButton})
        Me.FillToolStrip.Location = New System.Drawing.Point(0, 62)
        Me.FillToolStrip.Name = "FillToolStrip"
        Me.FillToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.FillToolStrip.Size = New System.Drawing.Size(1389, 25)
        Me.FillToolStrip.TabIndex = 31
        Me.FillToolStrip.Text = " "
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripLabel2.Text = "Relatório:"
        '
        'ToolStripComboBoxRelatorioTipo
        '
        Me.ToolStripComboBoxRelatorioTipo.Items.AddRange(New Object() {"Detalhado", "Totais Diários", "Totais Mensais", "Totais Anuais"})
        Me.ToolStripComboBoxRelatorioTipo.Name = "ToolStripComboBoxRelatorioTipo"
        Me.ToolStripComboBoxRelatorioTipo.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripComboBoxRelatorioTipo.Text = "Detalhado"
        '
        'ToolStripButtonPeriodo
        '
        Me.ToolStripButtonPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButtonPeriodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonPeriodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPeriodo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripButtonPeriodo.Name = "ToolStripButtonPeriodo"
        Me.ToolStripButtonPeriodo.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripButtonPeriodo.Text = "Período de:"
        '
        'ToolStripTextBoxData1
        '
        Me.ToolStripTextBoxData1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripTextBoxData1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripTextBoxData1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripTextBoxData1.Name = "ToolStripTextBoxData1"
        Me.ToolStripTextBoxData1.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBoxData1.Tag = ""
        Me.ToolStripTextBoxData1.ToolTipText = "digite aqui sua pesquisa"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(26, 22)
        Me.ToolStripLabel4.Text = "até:"
        '
        'ToolStripTextBoxData2
        '
        Me.ToolStripTextBoxData2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripTextBoxData2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripTextBoxData2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripTextBoxData2.Name = "ToolStripTextBoxData2"
        Me.ToolStripTextBoxData2.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBoxData2.Tag = ""
        Me.ToolStripTextBoxData2.ToolTipText = "digite aqui sua pesquisa"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripLabel6.Text = "Selecionar campo:"
        '
        'ToolStripComboBoxCampoPesquisa
        '
        Me.ToolStripComboBoxCampoPesquisa.Items.AddRange(New Object() {"", "Referente", "Forma de Pagamento", "Cliente", "Cidade", "Veterinário"})
        Me.ToolStripComboBoxCampoPesquisa.Name = "ToolStripComboBoxCampoPesquisa"
        Me.ToolStripComboBoxCampoPesquisa.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(15, 22)
        Me.ToolStripLabel5.Text = "="
        '
        'ToolStripTextBox3
        '
        Me.ToolStripTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripTextBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripTextBox3.Name = "ToolStripTextBox3"
        Me.ToolStripTextBox3.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBox3.ToolTipText = "digite aqui sua pesquisa"
        '
        'FillToolStripButton
        '
        Me.FillToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FillToolStripButton.Image = My.Resources.Resources.OK
        Me.FillToolStripButton.Name = "FillToolStripButton"
        Me.FillToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FillToolStripButton.Text = "Fill"
        Me.FillToolStripButton.ToolTipText = "Clique aqui para selecionar"
        '
        'FormListagemLivroCaixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 453)
        Me.Controls.Add(Me.FillToolStrip)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.livrocaixaDataGridView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormListagemLivroCaixa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Livro Caixa - Listagem"
        Me.Panel1.ResumeLayout(False)
        CType(Me.livrocaixaDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FillToolStrip.ResumeLayout(False)
        Me.FillToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExcel As Button
    Protected WithEvents btnManual As Button
    Protected WithEvents btnSair As Button
    Protected WithEvents btnExcluir As Button
    Protected WithEvents btnAdicionar As Button
    Friend WithEvents Panel1 As Panel
    Protected WithEvents btnEditar As Button
    Friend WithEvents livrocaixaDataGridView As DataGridView
    Friend WithEvents FillToolStrip As ToolStrip
    Friend WithEvents ToolStripComboBoxCampoPesquisa As ToolStripComboBox
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents ToolStripTextBoxData1 As ToolStripTextBox
    Friend WithEvents ToolStripTextBoxData2 As ToolStripTextBox
    Friend WithEvents ToolStripTextBox3 As ToolStripTextBox
    Friend WithEvents FillToolStripButton As ToolStripButton
    Friend WithEvents ToolStripComboBoxRelatorioTipo As ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripLabel6 As ToolStripLabel
    Friend WithEvents ToolStripButtonPeriodo As ToolStripButton
End Class
