Partial Class FormSistema
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSistema))
        Me.ConveniosDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabSistema = New System.Windows.Forms.TabControl()
        Me.TabPageGeral = New System.Windows.Forms.TabPage()
        Me.LabelClinica = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LabelVencAssinatura = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxGmail = New System.Windows.Forms.TextBox()
        Me.TextBoxSenhaGmail = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnFechar1 = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.TextBoxAviso = New System.Windows.Forms.TextBox()
        Me.TextBoxcep = New System.Windows.Forms.TextBox()
        Me.TextBoxEndereco = New System.Windows.Forms.TextBox()
        Me.TextBoxTercVet = New System.Windows.Forms.TextBox()
        Me.TextBoxCRMVSegVet = New System.Windows.Forms.TextBox()
        Me.TextBoxCRMVTercVet = New System.Windows.Forms.TextBox()
        Me.TextBoxFone = New System.Windows.Forms.TextBox()
        Me.TextBoxBairro = New System.Windows.Forms.TextBox()
        Me.TextBoxSegVet = New System.Windows.Forms.TextBox()
        Me.LabelVeterinarioPrincCRMV = New System.Windows.Forms.Label()
        Me.LabelProprietario = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabArquivosBase = New System.Windows.Forms.TabPage()
        Me.btnCadastrarImpresso = New System.Windows.Forms.Button()
        Me.btnSalvarImp = New System.Windows.Forms.Button()
        Me.btnEditarImp = New System.Windows.Forms.Button()
        Me.ImpressosRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ImpressosDataGridView = New System.Windows.Forms.DataGridView()
        Me.btnSair2 = New System.Windows.Forms.Button()
        Me.btnVacPosCampos = New System.Windows.Forms.Button()
        Me.TextBoxArqBase = New System.Windows.Forms.TextBox()
        Me.TabPageLogotipo = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabelLogotipo = New System.Windows.Forms.Label()
        Me.BtnEditarLogotipo = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPageBackup = New System.Windows.Forms.TabPage()
        Me.BtnBackupCopia = New System.Windows.Forms.Button()
        Me.BtnScripSQL = New System.Windows.Forms.Button()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.BtnCarregar = New System.Windows.Forms.Button()
        Me.ComboBoxBackup = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.TabPageAnexos = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BtnSalvarPastaAnexo = New System.Windows.Forms.Button()
        Me.TextBoxPastaAnexo = New System.Windows.Forms.TextBox()
        Me.BtnDefinirPastaAnexo = New System.Windows.Forms.Button()
        Me.TabPageLogin = New System.Windows.Forms.TabPage()
        Me.btnSairLogin = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSalvarNovaSenhaLogin = New System.Windows.Forms.Button()
        Me.TextBoxNovaSenhaLogin2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxNovaSenhaLogin1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxSenhaLogin = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSalvarNovoEmailLogin = New System.Windows.Forms.Button()
        Me.TextBoxNovoEmailLogin2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxNovoEmailLogin1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxEmailLogin = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPageAtualizacao = New System.Windows.Forms.TabPage()
        Me.btnRecuperaDevedores = New System.Windows.Forms.Button()
        Me.btnTransfRetorno = New System.Windows.Forms.Button()
        Me.BtnVideo = New System.Windows.Forms.Button()
        Me.TabPageVersaoAnt = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBoxPastas = New System.Windows.Forms.ComboBox()
        Me.lblMensagemVersaoAnterior = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.btnVersaoAntVerConteudo = New System.Windows.Forms.Button()
        Me.btnVersaoAntLocalizarBcoDados = New System.Windows.Forms.Button()
        Me.RalsanexMDBTextBox = New System.Windows.Forms.TextBox()
        Me.btnVersaoAntRecBcoDados = New System.Windows.Forms.Button()
        Me.TabPageVersoes = New System.Windows.Forms.TabPage()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnBackupXML = New System.Windows.Forms.Button()
        CType(Me.ConveniosDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSistema.SuspendLayout()
        Me.TabPageGeral.SuspendLayout()
        Me.TabArquivosBase.SuspendLayout()
        CType(Me.ImpressosDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageLogotipo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBackup.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAnexos.SuspendLayout()
        Me.TabPageLogin.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageAtualizacao.SuspendLayout()
        Me.TabPageVersaoAnt.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageVersoes.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ConveniosDataGridView
        '
        Me.ConveniosDataGridView.AutoGenerateColumns = False
        Me.ConveniosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ConveniosDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.ConveniosDataGridView.Location = New System.Drawing.Point(7, 45)
        Me.ConveniosDataGridView.Name = "ConveniosDataGridView"
        Me.ConveniosDataGridView.Size = New System.Drawing.Size(377, 220)
        Me.ConveniosDataGridView.TabIndex = 0
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Convenio"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Convenio"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Beneficio"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Beneficio"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Codigo_Convenio"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Codigo_Convenio"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'TabSistema
        '
        Me.TabSistema.Controls.Add(Me.TabPageGeral)
        Me.TabSistema.Controls.Add(Me.TabArquivosBase)
        Me.TabSistema.Controls.Add(Me.TabPageLogotipo)
        Me.TabSistema.Controls.Add(Me.TabPageBackup)
        Me.TabSistema.Controls.Add(Me.TabPageAnexos)
        Me.TabSistema.Controls.Add(Me.TabPageLogin)
        Me.TabSistema.Controls.Add(Me.TabPageAtualizacao)
        Me.TabSistema.Controls.Add(Me.TabPageVersaoAnt)
        Me.TabSistema.Controls.Add(Me.TabPageVersoes)
        Me.TabSistema.Location = New System.Drawing.Point(2, 2)
        Me.TabSistema.Name = "TabSistema"
        Me.TabSistema.SelectedIndex = 0
        Me.TabSistema.Size = New System.Drawing.Size(686, 456)
        Me.TabSistema.TabIndex = 1
        '
        'TabPageGeral
        '
        Me.TabPageGeral.Controls.Add(Me.LabelClinica)
        Me.TabPageGeral.Controls.Add(Me.Label23)
        Me.TabPageGeral.Controls.Add(Me.LabelVencAssinatura)
        Me.TabPageGeral.Controls.Add(Me.Label21)
        Me.TabPageGeral.Controls.Add(Me.TextBoxGmail)
        Me.TabPageGeral.Controls.Add(Me.TextBoxSenhaGmail)
        Me.TabPageGeral.Controls.Add(Me.Label18)
        Me.TabPageGeral.Controls.Add(Me.Label19)
        Me.TabPageGeral.Controls.Add(Me.btnFechar1)
        Me.TabPageGeral.Controls.Add(Me.btnSalvar)
        Me.TabPageGeral.Controls.Add(Me.TextBoxAviso)
        Me.TabPageGeral.Controls.Add(Me.TextBoxcep)
        Me.TabPageGeral.Controls.Add(Me.TextBoxEndereco)
        Me.TabPageGeral.Controls.Add(Me.TextBoxTercVet)
        Me.TabPageGeral.Controls.Add(Me.TextBoxCRMVSegVet)
        Me.TabPageGeral.Controls.Add(Me.TextBoxCRMVTercVet)
        Me.TabPageGeral.Controls.Add(Me.TextBoxFone)
        Me.TabPageGeral.Controls.Add(Me.TextBoxBairro)
        Me.TabPageGeral.Controls.Add(Me.TextBoxSegVet)
        Me.TabPageGeral.Controls.Add(Me.LabelVeterinarioPrincCRMV)
        Me.TabPageGeral.Controls.Add(Me.LabelProprietario)
        Me.TabPageGeral.Controls.Add(Me.Label11)
        Me.TabPageGeral.Controls.Add(Me.Label10)
        Me.TabPageGeral.Controls.Add(Me.Label9)
        Me.TabPageGeral.Controls.Add(Me.Label8)
        Me.TabPageGeral.Controls.Add(Me.Label7)
        Me.TabPageGeral.Controls.Add(Me.Label6)
        Me.TabPageGeral.Controls.Add(Me.Label5)
        Me.TabPageGeral.Controls.Add(Me.Label4)
        Me.TabPageGeral.Controls.Add(Me.Label3)
        Me.TabPageGeral.Controls.Add(Me.Label2)
        Me.TabPageGeral.Controls.Add(Me.Label1)
        Me.TabPageGeral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeral.Name = "TabPageGeral"
        Me.TabPageGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeral.Size = New System.Drawing.Size(678, 384)
        Me.TabPageGeral.TabIndex = 6
        Me.TabPageGeral.Text = "Geral"
        Me.TabPageGeral.UseVisualStyleBackColor = True
        '
        'LabelClinica
        '
        Me.LabelClinica.AutoSize = True
        Me.LabelClinica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClinica.Location = New System.Drawing.Point(102, 47)
        Me.LabelClinica.Name = "LabelClinica"
        Me.LabelClinica.Size = New System.Drawing.Size(76, 13)
        Me.LabelClinica.TabIndex = 37
        Me.LabelClinica.Text = "LabelClinica"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(23, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "Nome Fantasia:"
        '
        'LabelVencAssinatura
        '
        Me.LabelVencAssinatura.AutoSize = True
        Me.LabelVencAssinatura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVencAssinatura.Location = New System.Drawing.Point(103, 74)
        Me.LabelVencAssinatura.Name = "LabelVencAssinatura"
        Me.LabelVencAssinatura.Size = New System.Drawing.Size(126, 13)
        Me.LabelVencAssinatura.TabIndex = 35
        Me.LabelVencAssinatura.Text = "LabelVencAssinatura"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Assinatura:"
        '
        'TextBoxGmail
        '
        Me.TextBoxGmail.Location = New System.Drawing.Point(105, 299)
        Me.TextBoxGmail.Name = "TextBoxGmail"
        Me.TextBoxGmail.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxGmail.TabIndex = 33
        Me.TextBoxGmail.Text = "seuemail@gmail.com"
        '
        'TextBoxSenhaGmail
        '
        Me.TextBoxSenhaGmail.Location = New System.Drawing.Point(469, 303)
        Me.TextBoxSenhaGmail.Name = "TextBoxSenhaGmail"
        Me.TextBoxSenhaGmail.Size = New System.Drawing.Size(185, 20)
        Me.TextBoxSenhaGmail.TabIndex = 32
        Me.TextBoxSenhaGmail.Text = "sua senha do Gmail"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(392, 306)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "Senha Gmail:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 302)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Gmail:"
        '
        'btnFechar1
        '
        Me.btnFechar1.Location = New System.Drawing.Point(558, 338)
        Me.btnFechar1.Name = "btnFechar1"
        Me.btnFechar1.Size = New System.Drawing.Size(96, 27)
        Me.btnFechar1.TabIndex = 29
        Me.btnFechar1.Text = "Sair"
        Me.btnFechar1.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(397, 338)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(89, 27)
        Me.btnSalvar.TabIndex = 28
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'TextBoxAviso
        '
        Me.TextBoxAviso.Location = New System.Drawing.Point(106, 268)
        Me.TextBoxAviso.Name = "TextBoxAviso"
        Me.TextBoxAviso.Size = New System.Drawing.Size(548, 20)
        Me.TextBoxAviso.TabIndex = 25
        '
        'TextBoxcep
        '
        Me.TextBoxcep.Location = New System.Drawing.Point(106, 236)
        Me.TextBoxcep.Name = "TextBoxcep"
        Me.TextBoxcep.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxcep.TabIndex = 24
        '
        'TextBoxEndereco
        '
        Me.TextBoxEndereco.Location = New System.Drawing.Point(106, 206)
        Me.TextBoxEndereco.Name = "TextBoxEndereco"
        Me.TextBoxEndereco.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxEndereco.TabIndex = 23
        '
        'TextBoxTercVet
        '
        Me.TextBoxTercVet.Location = New System.Drawing.Point(106, 168)
        Me.TextBoxTercVet.Name = "TextBoxTercVet"
        Me.TextBoxTercVet.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxTercVet.TabIndex = 22
        '
        'TextBoxCRMVSegVet
        '
        Me.TextBoxCRMVSegVet.Location = New System.Drawing.Point(434, 129)
        Me.TextBoxCRMVSegVet.Name = "TextBoxCRMVSegVet"
        Me.TextBoxCRMVSegVet.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxCRMVSegVet.TabIndex = 21
        '
        'TextBoxCRMVTercVet
        '
        Me.TextBoxCRMVTercVet.Location = New System.Drawing.Point(434, 163)
        Me.TextBoxCRMVTercVet.Name = "TextBoxCRMVTercVet"
        Me.TextBoxCRMVTercVet.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxCRMVTercVet.TabIndex = 20
        '
        'TextBoxFone
        '
        Me.TextBoxFone.Location = New System.Drawing.Point(434, 236)
        Me.TextBoxFone.Name = "TextBoxFone"
        Me.TextBoxFone.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxFone.TabIndex = 19
        '
        'TextBoxBairro
        '
        Me.TextBoxBairro.Location = New System.Drawing.Point(434, 199)
        Me.TextBoxBairro.Name = "TextBoxBairro"
        Me.TextBoxBairro.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxBairro.TabIndex = 18
        '
        'TextBoxSegVet
        '
        Me.TextBoxSegVet.Location = New System.Drawing.Point(106, 129)
        Me.TextBoxSegVet.Name = "TextBoxSegVet"
        Me.TextBoxSegVet.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxSegVet.TabIndex = 17
        '
        'LabelVeterinarioPrincCRMV
        '
        Me.LabelVeterinarioPrincCRMV.AutoSize = True
        Me.LabelVeterinarioPrincCRMV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVeterinarioPrincCRMV.Location = New System.Drawing.Point(103, 103)
        Me.LabelVeterinarioPrincCRMV.Name = "LabelVeterinarioPrincCRMV"
        Me.LabelVeterinarioPrincCRMV.Size = New System.Drawing.Size(163, 13)
        Me.LabelVeterinarioPrincCRMV.TabIndex = 16
        Me.LabelVeterinarioPrincCRMV.Text = "LabelVeterinarioPrincCRMV"
        '
        'LabelProprietario
        '
        Me.LabelProprietario.AutoSize = True
        Me.LabelProprietario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProprietario.Location = New System.Drawing.Point(102, 22)
        Me.LabelProprietario.Name = "LabelProprietario"
        Me.LabelProprietario.Size = New System.Drawing.Size(103, 13)
        Me.LabelProprietario.TabIndex = 14
        Me.LabelProprietario.Text = "LabelProprietario"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 271)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Aviso:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(392, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Fone"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "CEP:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(392, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Bairro:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Endereço:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(392, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "CRMV"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "3° Veterinário: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(394, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "CRMV"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "2º Veterinário:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Vet.:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Prop.:"
        '
        'TabArquivosBase
        '
        Me.TabArquivosBase.Controls.Add(Me.btnCadastrarImpresso)
        Me.TabArquivosBase.Controls.Add(Me.btnSalvarImp)
        Me.TabArquivosBase.Controls.Add(Me.btnEditarImp)
        Me.TabArquivosBase.Controls.Add(Me.ImpressosRichTextBox)
        Me.TabArquivosBase.Controls.Add(Me.ImpressosDataGridView)
        Me.TabArquivosBase.Controls.Add(Me.btnSair2)
        Me.TabArquivosBase.Controls.Add(Me.btnVacPosCampos)
        Me.TabArquivosBase.Controls.Add(Me.TextBoxArqBase)
        Me.TabArquivosBase.Location = New System.Drawing.Point(4, 22)
        Me.TabArquivosBase.Name = "TabArquivosBase"
        Me.TabArquivosBase.Padding = New System.Windows.Forms.Padding(3)
        Me.TabArquivosBase.Size = New System.Drawing.Size(678, 384)
        Me.TabArquivosBase.TabIndex = 7
        Me.TabArquivosBase.Text = "Base para impressos"
        Me.TabArquivosBase.UseVisualStyleBackColor = True
        '
        'btnCadastrarImpresso
        '
        Me.btnCadastrarImpresso.Image = My.Resources.Resources.adicionar
        Me.btnCadastrarImpresso.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCadastrarImpresso.Location = New System.Drawing.Point(377, 159)
        Me.btnCadastrarImpresso.Name = "btnCadastrarImpresso"
        Me.btnCadastrarImpresso.Size = New System.Drawing.Size(80, 38)
        Me.btnCadastrarImpresso.TabIndex = 37
        Me.btnCadastrarImpresso.Text = "Cadastrar"
        Me.btnCadastrarImpresso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCadastrarImpresso.UseVisualStyleBackColor = True
        '
        'btnSalvarImp
        '
        Me.btnSalvarImp.Image = My.Resources.Resources.Gravar
        Me.btnSalvarImp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvarImp.Location = New System.Drawing.Point(483, 159)
        Me.btnSalvarImp.Name = "btnSalvarImp"
        Me.btnSalvarImp.Size = New System.Drawing.Size(82, 38)
        Me.btnSalvarImp.TabIndex = 36
        Me.btnSalvarImp.Text = "Salvar"
        Me.btnSalvarImp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvarImp.UseVisualStyleBackColor = True
        '
        'btnEditarImp
        '
        Me.btnEditarImp.Image = My.Resources.Resources.OK
        Me.btnEditarImp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditarImp.Location = New System.Drawing.Point(273, 159)
        Me.btnEditarImp.Name = "btnEditarImp"
        Me.btnEditarImp.Size = New System.Drawing.Size(72, 38)
        Me.btnEditarImp.TabIndex = 35
        Me.btnEditarImp.Text = "Editar"
        Me.btnEditarImp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditarImp.UseVisualStyleBackColor = True
        '
        'ImpressosRichTextBox
        '
        Me.ImpressosRichTextBox.Location = New System.Drawing.Point(194, 6)
        Me.ImpressosRichTextBox.Name = "ImpressosRichTextBox"
        Me.ImpressosRichTextBox.Size = New System.Drawing.Size(478, 147)
        Me.ImpressosRichTextBox.TabIndex = 34
        Me.ImpressosRichTextBox.Text = ""
        '
        'ImpressosDataGridView
        '
        Me.ImpressosDataGridView.AllowUserToAddRows = False
        Me.ImpressosDataGridView.AllowUserToDeleteRows = False
        Me.ImpressosDataGridView.AllowUserToOrderColumns = True
        Me.ImpressosDataGridView.AllowUserToResizeColumns = False
        Me.ImpressosDataGridView.AllowUserToResizeRows = False
        Me.ImpressosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ImpressosDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ImpressosDataGridView.Location = New System.Drawing.Point(6, 6)
        Me.ImpressosDataGridView.MultiSelect = False
        Me.ImpressosDataGridView.Name = "ImpressosDataGridView"
        Me.ImpressosDataGridView.ReadOnly = True
        Me.ImpressosDataGridView.Size = New System.Drawing.Size(182, 147)
        Me.ImpressosDataGridView.TabIndex = 33
        '
        'btnSair2
        '
        Me.btnSair2.Location = New System.Drawing.Point(571, 338)
        Me.btnSair2.Name = "btnSair2"
        Me.btnSair2.Size = New System.Drawing.Size(64, 34)
        Me.btnSair2.TabIndex = 32
        Me.btnSair2.Text = "Sair"
        Me.btnSair2.UseVisualStyleBackColor = True
        '
        'btnVacPosCampos
        '
        Me.btnVacPosCampos.Location = New System.Drawing.Point(6, 338)
        Me.btnVacPosCampos.Name = "btnVacPosCampos"
        Me.btnVacPosCampos.Size = New System.Drawing.Size(496, 34)
        Me.btnVacPosCampos.TabIndex = 4
        Me.btnVacPosCampos.Text = "Configurar posição dos campos para preenchimento dos dados na carteira de vacinas"
        Me.btnVacPosCampos.UseVisualStyleBackColor = True
        '
        'TextBoxArqBase
        '
        Me.TextBoxArqBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxArqBase.Location = New System.Drawing.Point(6, 203)
        Me.TextBoxArqBase.Multiline = True
        Me.TextBoxArqBase.Name = "TextBoxArqBase"
        Me.TextBoxArqBase.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxArqBase.Size = New System.Drawing.Size(666, 111)
        Me.TextBoxArqBase.TabIndex = 3
        '
        'TabPageLogotipo
        '
        Me.TabPageLogotipo.Controls.Add(Me.Label25)
        Me.TabPageLogotipo.Controls.Add(Me.Label24)
        Me.TabPageLogotipo.Controls.Add(Me.LabelLogotipo)
        Me.TabPageLogotipo.Controls.Add(Me.BtnEditarLogotipo)
        Me.TabPageLogotipo.Controls.Add(Me.PictureBox1)
        Me.TabPageLogotipo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLogotipo.Name = "TabPageLogotipo"
        Me.TabPageLogotipo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogotipo.Size = New System.Drawing.Size(678, 384)
        Me.TabPageLogotipo.TabIndex = 18
        Me.TabPageLogotipo.Text = "Logotipo"
        Me.TabPageLogotipo.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(89, 82)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(175, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Dimensões originais: 40 X 64 pixels "
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(87, 54)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(367, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Finalidade: Essa imagem é utilizada nos cabeçalhos de impressos do Ralsanex"
        '
        'LabelLogotipo
        '
        Me.LabelLogotipo.AutoSize = True
        Me.LabelLogotipo.Location = New System.Drawing.Point(87, 26)
        Me.LabelLogotipo.Name = "LabelLogotipo"
        Me.LabelLogotipo.Size = New System.Drawing.Size(128, 13)
        Me.LabelLogotipo.TabIndex = 3
        Me.LabelLogotipo.Text = "Nome  e local do arquivo:"
        '
        'BtnEditarLogotipo
        '
        Me.BtnEditarLogotipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditarLogotipo.Location = New System.Drawing.Point(26, 147)
        Me.BtnEditarLogotipo.Name = "BtnEditarLogotipo"
        Me.BtnEditarLogotipo.Size = New System.Drawing.Size(625, 41)
        Me.BtnEditarLogotipo.TabIndex = 1
        Me.BtnEditarLogotipo.Text = "Editar - Utilize o Paint"
        Me.BtnEditarLogotipo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(26, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 64)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPageBackup
        '
        Me.TabPageBackup.Controls.Add(Me.BtnBackupXML)
        Me.TabPageBackup.Controls.Add(Me.BtnBackupCopia)
        Me.TabPageBackup.Controls.Add(Me.BtnScripSQL)
        Me.TabPageBackup.Controls.Add(Me.BtnExcel)
        Me.TabPageBackup.Controls.Add(Me.BtnCarregar)
        Me.TabPageBackup.Controls.Add(Me.ComboBoxBackup)
        Me.TabPageBackup.Controls.Add(Me.DataGridView1)
        Me.TabPageBackup.Controls.Add(Me.btnSair)
        Me.TabPageBackup.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBackup.Name = "TabPageBackup"
        Me.TabPageBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBackup.Size = New System.Drawing.Size(678, 430)
        Me.TabPageBackup.TabIndex = 12
        Me.TabPageBackup.Text = "Backup"
        Me.TabPageBackup.UseVisualStyleBackColor = True
        '
        'BtnBackupCopia
        '
        Me.BtnBackupCopia.Image = My.Resources.Resources.backup
        Me.BtnBackupCopia.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBackupCopia.Location = New System.Drawing.Point(539, 294)
        Me.BtnBackupCopia.Name = "BtnBackupCopia"
        Me.BtnBackupCopia.Size = New System.Drawing.Size(128, 78)
        Me.BtnBackupCopia.TabIndex = 21
        Me.BtnBackupCopia.Text = "Copiar banco de dados"
        Me.BtnBackupCopia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBackupCopia.UseVisualStyleBackColor = True
        Me.BtnBackupCopia.Visible = False
        '
        'BtnScripSQL
        '
        Me.BtnScripSQL.Image = My.Resources.Resources.backup
        Me.BtnScripSQL.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnScripSQL.Location = New System.Drawing.Point(539, 126)
        Me.BtnScripSQL.Name = "BtnScripSQL"
        Me.BtnScripSQL.Size = New System.Drawing.Size(128, 78)
        Me.BtnScripSQL.TabIndex = 20
        Me.BtnScripSQL.Text = "Criar Script SQL"
        Me.BtnScripSQL.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnScripSQL.UseVisualStyleBackColor = True
        '
        'BtnExcel
        '
        Me.BtnExcel.Image = My.Resources.Resources.excel
        Me.BtnExcel.Location = New System.Drawing.Point(539, 42)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(128, 78)
        Me.BtnExcel.TabIndex = 19
        Me.BtnExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnExcel.UseVisualStyleBackColor = True
        '
        'BtnCarregar
        '
        Me.BtnCarregar.Image = My.Resources.Resources.OK
        Me.BtnCarregar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCarregar.Location = New System.Drawing.Point(634, 6)
        Me.BtnCarregar.Name = "BtnCarregar"
        Me.BtnCarregar.Size = New System.Drawing.Size(33, 30)
        Me.BtnCarregar.TabIndex = 18
        Me.BtnCarregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCarregar.UseVisualStyleBackColor = True
        '
        'ComboBoxBackup
        '
        Me.ComboBoxBackup.FormattingEnabled = True
        Me.ComboBoxBackup.Items.AddRange(New Object() {"agendadecompromissos", "agendatelefonica", "animais", "btprecos", "btprocedimentos", "clientes", "contaspagar", "convenios", "fornecedores", "honorarios", "linksinternet", "petshop", "tosadores", "vacinas", "vendedores"})
        Me.ComboBoxBackup.Location = New System.Drawing.Point(539, 15)
        Me.ComboBoxBackup.Name = "ComboBoxBackup"
        Me.ComboBoxBackup.Size = New System.Drawing.Size(95, 21)
        Me.ComboBoxBackup.TabIndex = 17
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(9, 15)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(524, 403)
        Me.DataGridView1.TabIndex = 16
        '
        'btnSair
        '
        Me.btnSair.Image = My.Resources.Resources.Sair3
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(544, 378)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(128, 40)
        Me.btnSair.TabIndex = 22
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'TabPageAnexos
        '
        Me.TabPageAnexos.BackColor = System.Drawing.Color.Silver
        Me.TabPageAnexos.Controls.Add(Me.TextBox2)
        Me.TabPageAnexos.Controls.Add(Me.TextBox1)
        Me.TabPageAnexos.Controls.Add(Me.BtnSalvarPastaAnexo)
        Me.TabPageAnexos.Controls.Add(Me.TextBoxPastaAnexo)
        Me.TabPageAnexos.Controls.Add(Me.BtnDefinirPastaAnexo)
        Me.TabPageAnexos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAnexos.Name = "TabPageAnexos"
        Me.TabPageAnexos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAnexos.Size = New System.Drawing.Size(678, 384)
        Me.TabPageAnexos.TabIndex = 17
        Me.TabPageAnexos.Text = "Anexos"
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.AllowDrop = True
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(25, 256)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(629, 99)
        Me.TextBox2.TabIndex = 15
        Me.TextBox2.Text = "Não esqueça de copiar os arquivos já anexados para a pasta de rede escolhida." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "O" & _
    " padrão original é:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C:\Velneza\Arquivos\BMP\Fotos"
        Me.TextBox2.WordWrap = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.AllowDrop = True
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(25, 16)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(628, 99)
        Me.TextBox1.TabIndex = 14
        Me.TextBox1.Text = "Informe abaixo a pasta compartilhada na rede local para salvar os arquivos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anexados. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exemplo: \\CONSULTORIO\Anexos"
        Me.TextBox1.WordWrap = False
        '
        'BtnSalvarPastaAnexo
        '
        Me.BtnSalvarPastaAnexo.Image = My.Resources.Resources.OK
        Me.BtnSalvarPastaAnexo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSalvarPastaAnexo.Location = New System.Drawing.Point(575, 190)
        Me.BtnSalvarPastaAnexo.Name = "BtnSalvarPastaAnexo"
        Me.BtnSalvarPastaAnexo.Size = New System.Drawing.Size(79, 44)
        Me.BtnSalvarPastaAnexo.TabIndex = 13
        Me.BtnSalvarPastaAnexo.Text = "Salvar"
        Me.BtnSalvarPastaAnexo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSalvarPastaAnexo.UseVisualStyleBackColor = True
        '
        'TextBoxPastaAnexo
        '
        Me.TextBoxPastaAnexo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPastaAnexo.Location = New System.Drawing.Point(199, 133)
        Me.TextBoxPastaAnexo.Name = "TextBoxPastaAnexo"
        Me.TextBoxPastaAnexo.Size = New System.Drawing.Size(455, 22)
        Me.TextBoxPastaAnexo.TabIndex = 12
        '
        'BtnDefinirPastaAnexo
        '
        Me.BtnDefinirPastaAnexo.Image = My.Resources.Resources.Localizar
        Me.BtnDefinirPastaAnexo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDefinirPastaAnexo.Location = New System.Drawing.Point(25, 124)
        Me.BtnDefinirPastaAnexo.Name = "BtnDefinirPastaAnexo"
        Me.BtnDefinirPastaAnexo.Size = New System.Drawing.Size(168, 41)
        Me.BtnDefinirPastaAnexo.TabIndex = 11
        Me.BtnDefinirPastaAnexo.Text = "Definir pasta para anexos:"
        Me.BtnDefinirPastaAnexo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnDefinirPastaAnexo.UseVisualStyleBackColor = True
        '
        'TabPageLogin
        '
        Me.TabPageLogin.Controls.Add(Me.btnSairLogin)
        Me.TabPageLogin.Controls.Add(Me.GroupBox2)
        Me.TabPageLogin.Controls.Add(Me.GroupBox1)
        Me.TabPageLogin.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLogin.Name = "TabPageLogin"
        Me.TabPageLogin.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogin.Size = New System.Drawing.Size(678, 384)
        Me.TabPageLogin.TabIndex = 13
        Me.TabPageLogin.Text = "Login"
        Me.TabPageLogin.UseVisualStyleBackColor = True
        '
        'btnSairLogin
        '
        Me.btnSairLogin.Location = New System.Drawing.Point(552, 340)
        Me.btnSairLogin.Name = "btnSairLogin"
        Me.btnSairLogin.Size = New System.Drawing.Size(96, 27)
        Me.btnSairLogin.TabIndex = 32
        Me.btnSairLogin.Text = "Sair"
        Me.btnSairLogin.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSalvarNovaSenhaLogin)
        Me.GroupBox2.Controls.Add(Me.TextBoxNovaSenhaLogin2)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TextBoxNovaSenhaLogin1)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TextBoxSenhaLogin)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 183)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(629, 145)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alterar Login"
        '
        'btnSalvarNovaSenhaLogin
        '
        Me.btnSalvarNovaSenhaLogin.Location = New System.Drawing.Point(416, 87)
        Me.btnSalvarNovaSenhaLogin.Name = "btnSalvarNovaSenhaLogin"
        Me.btnSalvarNovaSenhaLogin.Size = New System.Drawing.Size(175, 23)
        Me.btnSalvarNovaSenhaLogin.TabIndex = 6
        Me.btnSalvarNovaSenhaLogin.Text = "Salvar Alterações"
        Me.btnSalvarNovaSenhaLogin.UseVisualStyleBackColor = True
        '
        'TextBoxNovaSenhaLogin2
        '
        Me.TextBoxNovaSenhaLogin2.Location = New System.Drawing.Point(409, 45)
        Me.TextBoxNovaSenhaLogin2.Name = "TextBoxNovaSenhaLogin2"
        Me.TextBoxNovaSenhaLogin2.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxNovaSenhaLogin2.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(406, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(143, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Confirme Nova Senha Login:"
        '
        'TextBoxNovaSenhaLogin1
        '
        Me.TextBoxNovaSenhaLogin1.Location = New System.Drawing.Point(214, 45)
        Me.TextBoxNovaSenhaLogin1.Name = "TextBoxNovaSenhaLogin1"
        Me.TextBoxNovaSenhaLogin1.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxNovaSenhaLogin1.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(211, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Nova Senha Login:"
        '
        'TextBoxSenhaLogin
        '
        Me.TextBoxSenhaLogin.Location = New System.Drawing.Point(22, 45)
        Me.TextBoxSenhaLogin.Name = "TextBoxSenhaLogin"
        Me.TextBoxSenhaLogin.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxSenhaLogin.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(19, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Senha login:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSalvarNovoEmailLogin)
        Me.GroupBox1.Controls.Add(Me.TextBoxNovoEmailLogin2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TextBoxNovoEmailLogin1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.TextBoxEmailLogin)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(629, 145)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alterar Login"
        '
        'btnSalvarNovoEmailLogin
        '
        Me.btnSalvarNovoEmailLogin.Location = New System.Drawing.Point(416, 87)
        Me.btnSalvarNovoEmailLogin.Name = "btnSalvarNovoEmailLogin"
        Me.btnSalvarNovoEmailLogin.Size = New System.Drawing.Size(175, 23)
        Me.btnSalvarNovoEmailLogin.TabIndex = 6
        Me.btnSalvarNovoEmailLogin.Text = "Salvar Alterações"
        Me.btnSalvarNovoEmailLogin.UseVisualStyleBackColor = True
        '
        'TextBoxNovoEmailLogin2
        '
        Me.TextBoxNovoEmailLogin2.Location = New System.Drawing.Point(409, 45)
        Me.TextBoxNovoEmailLogin2.Name = "TextBoxNovoEmailLogin2"
        Me.TextBoxNovoEmailLogin2.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxNovoEmailLogin2.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(406, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(137, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Confirme Novo Email Login:"
        '
        'TextBoxNovoEmailLogin1
        '
        Me.TextBoxNovoEmailLogin1.Location = New System.Drawing.Point(214, 45)
        Me.TextBoxNovoEmailLogin1.Name = "TextBoxNovoEmailLogin1"
        Me.TextBoxNovoEmailLogin1.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxNovoEmailLogin1.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(211, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Novo Email Login:"
        '
        'TextBoxEmailLogin
        '
        Me.TextBoxEmailLogin.Location = New System.Drawing.Point(22, 45)
        Me.TextBoxEmailLogin.Name = "TextBoxEmailLogin"
        Me.TextBoxEmailLogin.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxEmailLogin.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Email login:"
        '
        'TabPageAtualizacao
        '
        Me.TabPageAtualizacao.Controls.Add(Me.btnRecuperaDevedores)
        Me.TabPageAtualizacao.Controls.Add(Me.btnTransfRetorno)
        Me.TabPageAtualizacao.Controls.Add(Me.BtnVideo)
        Me.TabPageAtualizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageAtualizacao.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAtualizacao.Name = "TabPageAtualizacao"
        Me.TabPageAtualizacao.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAtualizacao.Size = New System.Drawing.Size(678, 384)
        Me.TabPageAtualizacao.TabIndex = 14
        Me.TabPageAtualizacao.Text = "Atualização"
        Me.TabPageAtualizacao.UseVisualStyleBackColor = True
        '
        'btnRecuperaDevedores
        '
        Me.btnRecuperaDevedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecuperaDevedores.Location = New System.Drawing.Point(68, 244)
        Me.btnRecuperaDevedores.Name = "btnRecuperaDevedores"
        Me.btnRecuperaDevedores.Size = New System.Drawing.Size(503, 108)
        Me.btnRecuperaDevedores.TabIndex = 5
        Me.btnRecuperaDevedores.Text = resources.GetString("btnRecuperaDevedores.Text")
        Me.btnRecuperaDevedores.UseVisualStyleBackColor = True
        '
        'btnTransfRetorno
        '
        Me.btnTransfRetorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransfRetorno.Location = New System.Drawing.Point(68, 94)
        Me.btnTransfRetorno.Name = "btnTransfRetorno"
        Me.btnTransfRetorno.Size = New System.Drawing.Size(503, 125)
        Me.btnTransfRetorno.TabIndex = 4
        Me.btnTransfRetorno.Text = "O Ralsanex 2020 não utiliza mais o campo RETORNO do formulário de ANIMAIS. Esses da" & _
    "dos devem ser transferidos para a tabela HORA MARCADA.  Caso ainda não tenha efet" & _
    "uada a transferência  clique aqui."
        Me.btnTransfRetorno.UseVisualStyleBackColor = True
        '
        'BtnVideo
        '
        Me.BtnVideo.Location = New System.Drawing.Point(68, 28)
        Me.BtnVideo.Name = "BtnVideo"
        Me.BtnVideo.Size = New System.Drawing.Size(503, 42)
        Me.BtnVideo.TabIndex = 2
        Me.BtnVideo.Text = "Atualização do executável - vídeo informativo"
        Me.BtnVideo.UseVisualStyleBackColor = True
        '
        'TabPageVersaoAnt
        '
        Me.TabPageVersaoAnt.Controls.Add(Me.Label22)
        Me.TabPageVersaoAnt.Controls.Add(Me.ComboBoxPastas)
        Me.TabPageVersaoAnt.Controls.Add(Me.lblMensagemVersaoAnterior)
        Me.TabPageVersaoAnt.Controls.Add(Me.DataGridView2)
        Me.TabPageVersaoAnt.Controls.Add(Me.btnVersaoAntVerConteudo)
        Me.TabPageVersaoAnt.Controls.Add(Me.btnVersaoAntLocalizarBcoDados)
        Me.TabPageVersaoAnt.Controls.Add(Me.RalsanexMDBTextBox)
        Me.TabPageVersaoAnt.Controls.Add(Me.btnVersaoAntRecBcoDados)
        Me.TabPageVersaoAnt.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVersaoAnt.Name = "TabPageVersaoAnt"
        Me.TabPageVersaoAnt.Size = New System.Drawing.Size(678, 384)
        Me.TabPageVersaoAnt.TabIndex = 15
        Me.TabPageVersaoAnt.Text = "Importar banco de dados"
        Me.TabPageVersaoAnt.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(545, 34)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Pastas"
        '
        'ComboBoxPastas
        '
        Me.ComboBoxPastas.FormattingEnabled = True
        Me.ComboBoxPastas.Items.AddRange(New Object() {"agendadecompromissos", "agendatelefonica", "animais", "btprecos", "btprocedimentos", "clientes", "contaspagar", "convenios", "fornecedores", "honorarios", "linksinternet", "petshop", "tosadores", "vacinas", "vendedores"})
        Me.ComboBoxPastas.Location = New System.Drawing.Point(545, 50)
        Me.ComboBoxPastas.Name = "ComboBoxPastas"
        Me.ComboBoxPastas.Size = New System.Drawing.Size(128, 21)
        Me.ComboBoxPastas.TabIndex = 14
        '
        'lblMensagemVersaoAnterior
        '
        Me.lblMensagemVersaoAnterior.AutoSize = True
        Me.lblMensagemVersaoAnterior.Location = New System.Drawing.Point(11, 356)
        Me.lblMensagemVersaoAnterior.Name = "lblMensagemVersaoAnterior"
        Me.lblMensagemVersaoAnterior.Size = New System.Drawing.Size(316, 13)
        Me.lblMensagemVersaoAnterior.TabIndex = 13
        Me.lblMensagemVersaoAnterior.Text = "Essa função é utilizada para recuperação de dados em rede local"
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(10, 76)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(529, 277)
        Me.DataGridView2.TabIndex = 12
        '
        'btnVersaoAntVerConteudo
        '
        Me.btnVersaoAntVerConteudo.Enabled = False
        Me.btnVersaoAntVerConteudo.Location = New System.Drawing.Point(545, 77)
        Me.btnVersaoAntVerConteudo.Name = "btnVersaoAntVerConteudo"
        Me.btnVersaoAntVerConteudo.Size = New System.Drawing.Size(128, 42)
        Me.btnVersaoAntVerConteudo.TabIndex = 11
        Me.btnVersaoAntVerConteudo.Text = "Ver conteúdo da pasta selecionada"
        Me.btnVersaoAntVerConteudo.UseVisualStyleBackColor = True
        '
        'btnVersaoAntLocalizarBcoDados
        '
        Me.btnVersaoAntLocalizarBcoDados.Enabled = False
        Me.btnVersaoAntLocalizarBcoDados.Image = My.Resources.Resources.Localizar
        Me.btnVersaoAntLocalizarBcoDados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVersaoAntLocalizarBcoDados.Location = New System.Drawing.Point(10, 10)
        Me.btnVersaoAntLocalizarBcoDados.Name = "btnVersaoAntLocalizarBcoDados"
        Me.btnVersaoAntLocalizarBcoDados.Size = New System.Drawing.Size(273, 34)
        Me.btnVersaoAntLocalizarBcoDados.TabIndex = 10
        Me.btnVersaoAntLocalizarBcoDados.Text = "Localizar o banco de dados de versões antigas"
        Me.btnVersaoAntLocalizarBcoDados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVersaoAntLocalizarBcoDados.UseVisualStyleBackColor = True
        '
        'RalsanexMDBTextBox
        '
        Me.RalsanexMDBTextBox.Enabled = False
        Me.RalsanexMDBTextBox.Location = New System.Drawing.Point(10, 50)
        Me.RalsanexMDBTextBox.Name = "RalsanexMDBTextBox"
        Me.RalsanexMDBTextBox.Size = New System.Drawing.Size(529, 20)
        Me.RalsanexMDBTextBox.TabIndex = 8
        '
        'btnVersaoAntRecBcoDados
        '
        Me.btnVersaoAntRecBcoDados.Enabled = False
        Me.btnVersaoAntRecBcoDados.Image = My.Resources.Resources.auxiliar
        Me.btnVersaoAntRecBcoDados.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVersaoAntRecBcoDados.Location = New System.Drawing.Point(548, 291)
        Me.btnVersaoAntRecBcoDados.Name = "btnVersaoAntRecBcoDados"
        Me.btnVersaoAntRecBcoDados.Size = New System.Drawing.Size(125, 62)
        Me.btnVersaoAntRecBcoDados.TabIndex = 7
        Me.btnVersaoAntRecBcoDados.Text = "Importar banco de dados"
        Me.btnVersaoAntRecBcoDados.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVersaoAntRecBcoDados.UseVisualStyleBackColor = True
        '
        'TabPageVersoes
        '
        Me.TabPageVersoes.Controls.Add(Me.DataGridView3)
        Me.TabPageVersoes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVersoes.Name = "TabPageVersoes"
        Me.TabPageVersoes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageVersoes.Size = New System.Drawing.Size(678, 384)
        Me.TabPageVersoes.TabIndex = 16
        Me.TabPageVersoes.Text = "Versões"
        Me.TabPageVersoes.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(3, 6)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.Size = New System.Drawing.Size(669, 372)
        Me.DataGridView3.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BtnBackupXML
        '
        Me.BtnBackupXML.Image = My.Resources.Resources.backup
        Me.BtnBackupXML.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBackupXML.Location = New System.Drawing.Point(539, 210)
        Me.BtnBackupXML.Name = "BtnBackupXML"
        Me.BtnBackupXML.Size = New System.Drawing.Size(128, 78)
        Me.BtnBackupXML.TabIndex = 23
        Me.BtnBackupXML.Text = "Criar arquivo XML"
        Me.BtnBackupXML.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBackupXML.UseVisualStyleBackColor = True
        '
        'FormSistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 460)
        Me.Controls.Add(Me.TabSistema)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema"
        CType(Me.ConveniosDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSistema.ResumeLayout(False)
        Me.TabPageGeral.ResumeLayout(False)
        Me.TabPageGeral.PerformLayout()
        Me.TabArquivosBase.ResumeLayout(False)
        Me.TabArquivosBase.PerformLayout()
        CType(Me.ImpressosDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageLogotipo.ResumeLayout(False)
        Me.TabPageLogotipo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBackup.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAnexos.ResumeLayout(False)
        Me.TabPageAnexos.PerformLayout()
        Me.TabPageLogin.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageAtualizacao.ResumeLayout(False)
        Me.TabPageVersaoAnt.ResumeLayout(False)
        Me.TabPageVersaoAnt.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageVersoes.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
