Partial Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim RelatorioClinicoLabel As System.Windows.Forms.Label
        Dim UltimaVacina1Label As System.Windows.Forms.Label
        Dim ProximaVacina1Label As System.Windows.Forms.Label
        Dim DataDaUltimaVacina1Label As System.Windows.Forms.Label
        Dim DataDaProximaVacina1Label As System.Windows.Forms.Label
        Dim ProximaVacina2Label As System.Windows.Forms.Label
        Dim UltimaVacina2Label As System.Windows.Forms.Label
        Dim DataDaUltimaVacina2Label As System.Windows.Forms.Label
        Dim DataDaProximaVacina2Label As System.Windows.Forms.Label
        Dim RelatorioDevacinasLabel As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim NomeAnimalLabel As System.Windows.Forms.Label
        Dim SexoLabel As System.Windows.Forms.Label
        Dim EspecieLabel As System.Windows.Forms.Label
        Dim RacaLabel As System.Windows.Forms.Label
        Dim PesoLabel As System.Windows.Forms.Label
        Dim PelagemLabel As System.Windows.Forms.Label
        Dim IdentificacaoLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCadastroAnimais))
        Me.btnHotelExcel = New System.Windows.Forms.Button()
        Me.RelatorioClinicoTextBox = New System.Windows.Forms.TextBox()
        Me.TabPageAnamnese = New System.Windows.Forms.TabPage()
        Me.DataGridViewRelatVac = New System.Windows.Forms.DataGridView()
        Me.VacinaAplicadaDomicilioCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataDaProximaVacina1TextBox = New System.Windows.Forms.TextBox()
        Me.ProximaVacina1ComboBox = New System.Windows.Forms.ComboBox()
        Me.UltimaVacina1ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataDaUltimaVacina1TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnCalendario1 = New System.Windows.Forms.Button()
        Me.DataDaProximaVacina2TextBox = New System.Windows.Forms.TextBox()
        Me.ProximaVacina2ComboBox = New System.Windows.Forms.ComboBox()
        Me.UltimaVacina2ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataDaUltimaVacina2TextBox = New System.Windows.Forms.TextBox()
        Me.ButtonVacExcluir = New System.Windows.Forms.Button()
        Me.ButtonVacAdicionar = New System.Windows.Forms.Button()
        Me.ButtonVacAplicEditar = New System.Windows.Forms.Button()
        Me.TabPageVacinas = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnCalendario2 = New System.Windows.Forms.Button()
        Me.btnHotelExcluir = New System.Windows.Forms.Button()
        Me.btnHotelAdicionar = New System.Windows.Forms.Button()
        Me.btnHotelEditar = New System.Windows.Forms.Button()
        Me.DataGridViewHotel = New System.Windows.Forms.DataGridView()
        Me.btnTosaExcel = New System.Windows.Forms.Button()
        Me.btnTosaExcluir = New System.Windows.Forms.Button()
        Me.btnTosaCadastrar = New System.Windows.Forms.Button()
        Me.TabPageHotel = New System.Windows.Forms.TabPage()
        Me.btnAlterarProp = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.TabControlanimais = New System.Windows.Forms.TabControl()
        Me.TabPageAnimal = New System.Windows.Forms.TabPage()
        Me.btnCastracoes = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuperficieCorporeaTextBox = New System.Windows.Forms.TextBox()
        Me.txtIdade = New System.Windows.Forms.TextBox()
        Me.NomeAnimalTextBox = New System.Windows.Forms.TextBox()
        Me.SexoTextBox = New System.Windows.Forms.TextBox()
        Me.NascDiaTextBox = New System.Windows.Forms.TextBox()
        Me.NascMesTextBox = New System.Windows.Forms.TextBox()
        Me.NascAnoTextBox = New System.Windows.Forms.TextBox()
        Me.PesoTextBox = New System.Windows.Forms.TextBox()
        Me.IdentificacaoTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.EspecieComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAnos = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FotoAnimalComboBox = New System.Windows.Forms.ComboBox()
        Me.PelagemComboBox = New System.Windows.Forms.ComboBox()
        Me.ObitoCheckBox = New System.Windows.Forms.CheckBox()
        Me.RacaComboBox = New System.Windows.Forms.ComboBox()
        Me.FotoAnimalPictureBox = New System.Windows.Forms.PictureBox()
        Me.TabPageAtendimentos = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnHoraMarcadaExcluir = New System.Windows.Forms.Button()
        Me.btnHoraMarcadaAgendar = New System.Windows.Forms.Button()
        Me.btnHoraMarcadaEditar = New System.Windows.Forms.Button()
        Me.DataGridViewHoraMarcada = New System.Windows.Forms.DataGridView()
        Me.TabPageTosa = New System.Windows.Forms.TabPage()
        Me.btnTosaEditar = New System.Windows.Forms.Button()
        Me.DataGridViewTosa = New System.Windows.Forms.DataGridView()
        Me.TabPageAnexos = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnDieta = New System.Windows.Forms.Button()
        Me.btnVisualizarImpresso = New System.Windows.Forms.Button()
        Me.ComboBoxImpressos = New System.Windows.Forms.ComboBox()
        Me.btnPreencCartVac = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnExcluirImagem = New System.Windows.Forms.Button()
        Me.btnInserirImagem = New System.Windows.Forms.Button()
        Me.btnVisualizarImagem = New System.Windows.Forms.Button()
        Me.ComboBoxImagens = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnExcluirAnexo = New System.Windows.Forms.Button()
        Me.btnInserirAnexo = New System.Windows.Forms.Button()
        Me.BtnVisualizarAnexo = New System.Windows.Forms.Button()
        Me.ComboBoxAnexos = New System.Windows.Forms.ComboBox()
        Me.TabPageContab = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnExcelContasRec = New System.Windows.Forms.Button()
        Me.btnEcluirContasRec = New System.Windows.Forms.Button()
        Me.btnAdicionarContasRec = New System.Windows.Forms.Button()
        Me.btnEditarContasRec = New System.Windows.Forms.Button()
        Me.DataGridViewContasReceber = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnExcelLivroCaixa = New System.Windows.Forms.Button()
        Me.ButtonExcluiLivroCaixa = New System.Windows.Forms.Button()
        Me.ButtonCadastraLivroCaixa = New System.Windows.Forms.Button()
        Me.ButtonEditaLivroCaixa = New System.Windows.Forms.Button()
        Me.DataGridViewRelatFinanc = New System.Windows.Forms.DataGridView()
        Me.ConvenioComboBox = New System.Windows.Forms.ComboBox()
        Me.VeterinarioComboBox = New System.Windows.Forms.ComboBox()
        Me.RelatFinanceiroTextBox = New System.Windows.Forms.TextBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnReceitas = New System.Windows.Forms.Button()
        Me.btnProp = New System.Windows.Forms.Button()
        Me.btnTabHonor = New System.Windows.Forms.Button()
        Me.btnEmailVac = New System.Windows.Forms.Button()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.btnExLab = New System.Windows.Forms.Button()
        Me.btnpetshop = New System.Windows.Forms.Button()
        Me.btnAuxAnam = New System.Windows.Forms.Button()
        Me.btnRecRapida = New System.Windows.Forms.Button()
        Me.btnDoses = New System.Windows.Forms.Button()
        Me.btnmedicamentos = New System.Windows.Forms.Button()
        Me.btnEstudos = New System.Windows.Forms.Button()
        Me.TextBoxNomeCompleto = New System.Windows.Forms.TextBox()
        Me.LabelAnimal = New System.Windows.Forms.Label()
        RelatorioClinicoLabel = New System.Windows.Forms.Label()
        UltimaVacina1Label = New System.Windows.Forms.Label()
        ProximaVacina1Label = New System.Windows.Forms.Label()
        DataDaUltimaVacina1Label = New System.Windows.Forms.Label()
        DataDaProximaVacina1Label = New System.Windows.Forms.Label()
        ProximaVacina2Label = New System.Windows.Forms.Label()
        UltimaVacina2Label = New System.Windows.Forms.Label()
        DataDaUltimaVacina2Label = New System.Windows.Forms.Label()
        DataDaProximaVacina2Label = New System.Windows.Forms.Label()
        RelatorioDevacinasLabel = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        NomeAnimalLabel = New System.Windows.Forms.Label()
        SexoLabel = New System.Windows.Forms.Label()
        EspecieLabel = New System.Windows.Forms.Label()
        RacaLabel = New System.Windows.Forms.Label()
        PesoLabel = New System.Windows.Forms.Label()
        PelagemLabel = New System.Windows.Forms.Label()
        IdentificacaoLabel = New System.Windows.Forms.Label()
        Me.TabPageAnamnese.SuspendLayout()
        CType(Me.DataGridViewRelatVac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageVacinas.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridViewHotel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageHotel.SuspendLayout()
        Me.TabControlanimais.SuspendLayout()
        Me.TabPageAnimal.SuspendLayout()
        CType(Me.FotoAnimalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAtendimentos.SuspendLayout()
        CType(Me.DataGridViewHoraMarcada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageTosa.SuspendLayout()
        CType(Me.DataGridViewTosa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAnexos.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPageContab.SuspendLayout()
        CType(Me.DataGridViewContasReceber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewRelatFinanc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RelatorioClinicoLabel
        '
        RelatorioClinicoLabel.AutoSize = True
        RelatorioClinicoLabel.Location = New System.Drawing.Point(16, 10)
        RelatorioClinicoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        RelatorioClinicoLabel.Name = "RelatorioClinicoLabel"
        RelatorioClinicoLabel.Size = New System.Drawing.Size(88, 13)
        RelatorioClinicoLabel.TabIndex = 164
        RelatorioClinicoLabel.Text = "Relatório Clínico:"
        '
        'UltimaVacina1Label
        '
        UltimaVacina1Label.AutoSize = True
        UltimaVacina1Label.Location = New System.Drawing.Point(323, 30)
        UltimaVacina1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        UltimaVacina1Label.Name = "UltimaVacina1Label"
        UltimaVacina1Label.Size = New System.Drawing.Size(50, 13)
        UltimaVacina1Label.TabIndex = 206
        UltimaVacina1Label.Text = "aplicado:"
        '
        'ProximaVacina1Label
        '
        ProximaVacina1Label.AutoSize = True
        ProximaVacina1Label.Location = New System.Drawing.Point(323, 69)
        ProximaVacina1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ProximaVacina1Label.Name = "ProximaVacina1Label"
        ProximaVacina1Label.Size = New System.Drawing.Size(65, 13)
        ProximaVacina1Label.TabIndex = 207
        ProximaVacina1Label.Text = "para aplicar:"
        '
        'DataDaUltimaVacina1Label
        '
        DataDaUltimaVacina1Label.AutoSize = True
        DataDaUltimaVacina1Label.Location = New System.Drawing.Point(13, 28)
        DataDaUltimaVacina1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataDaUltimaVacina1Label.Name = "DataDaUltimaVacina1Label"
        DataDaUltimaVacina1Label.Size = New System.Drawing.Size(25, 13)
        DataDaUltimaVacina1Label.TabIndex = 208
        DataDaUltimaVacina1Label.Text = "Em:"
        '
        'DataDaProximaVacina1Label
        '
        DataDaProximaVacina1Label.AutoSize = True
        DataDaProximaVacina1Label.Location = New System.Drawing.Point(11, 69)
        DataDaProximaVacina1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataDaProximaVacina1Label.Name = "DataDaProximaVacina1Label"
        DataDaProximaVacina1Label.Size = New System.Drawing.Size(63, 13)
        DataDaProximaVacina1Label.TabIndex = 209
        DataDaProximaVacina1Label.Text = "retornar em:"
        '
        'ProximaVacina2Label
        '
        ProximaVacina2Label.AutoSize = True
        ProximaVacina2Label.Location = New System.Drawing.Point(324, 75)
        ProximaVacina2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ProximaVacina2Label.Name = "ProximaVacina2Label"
        ProximaVacina2Label.Size = New System.Drawing.Size(65, 13)
        ProximaVacina2Label.TabIndex = 217
        ProximaVacina2Label.Text = "para aplicar:"
        '
        'UltimaVacina2Label
        '
        UltimaVacina2Label.AutoSize = True
        UltimaVacina2Label.Location = New System.Drawing.Point(324, 29)
        UltimaVacina2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        UltimaVacina2Label.Name = "UltimaVacina2Label"
        UltimaVacina2Label.Size = New System.Drawing.Size(50, 13)
        UltimaVacina2Label.TabIndex = 214
        UltimaVacina2Label.Text = "aplicado:"
        '
        'DataDaUltimaVacina2Label
        '
        DataDaUltimaVacina2Label.AutoSize = True
        DataDaUltimaVacina2Label.Location = New System.Drawing.Point(14, 26)
        DataDaUltimaVacina2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataDaUltimaVacina2Label.Name = "DataDaUltimaVacina2Label"
        DataDaUltimaVacina2Label.Size = New System.Drawing.Size(25, 13)
        DataDaUltimaVacina2Label.TabIndex = 215
        DataDaUltimaVacina2Label.Text = "Em:"
        '
        'DataDaProximaVacina2Label
        '
        DataDaProximaVacina2Label.AutoSize = True
        DataDaProximaVacina2Label.Location = New System.Drawing.Point(14, 72)
        DataDaProximaVacina2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        DataDaProximaVacina2Label.Name = "DataDaProximaVacina2Label"
        DataDaProximaVacina2Label.Size = New System.Drawing.Size(63, 13)
        DataDaProximaVacina2Label.TabIndex = 216
        DataDaProximaVacina2Label.Text = "retornar em:"
        '
        'RelatorioDevacinasLabel
        '
        RelatorioDevacinasLabel.AutoSize = True
        RelatorioDevacinasLabel.Location = New System.Drawing.Point(717, 24)
        RelatorioDevacinasLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        RelatorioDevacinasLabel.Name = "RelatorioDevacinasLabel"
        RelatorioDevacinasLabel.Size = New System.Drawing.Size(107, 13)
        RelatorioDevacinasLabel.TabIndex = 210
        RelatorioDevacinasLabel.Text = "Relatório de vacinas:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(435, 185)
        Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(20, 13)
        Label6.TabIndex = 227
        Label6.Text = "Kg"
        '
        'NomeAnimalLabel
        '
        NomeAnimalLabel.AutoSize = True
        NomeAnimalLabel.Location = New System.Drawing.Point(33, 20)
        NomeAnimalLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        NomeAnimalLabel.Name = "NomeAnimalLabel"
        NomeAnimalLabel.Size = New System.Drawing.Size(86, 13)
        NomeAnimalLabel.TabIndex = 136
        NomeAnimalLabel.Text = "Nome do animal:"
        '
        'SexoLabel
        '
        SexoLabel.AutoSize = True
        SexoLabel.Location = New System.Drawing.Point(33, 185)
        SexoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        SexoLabel.Name = "SexoLabel"
        SexoLabel.Size = New System.Drawing.Size(34, 13)
        SexoLabel.TabIndex = 138
        SexoLabel.Text = "Sexo:"
        '
        'EspecieLabel
        '
        EspecieLabel.AutoSize = True
        EspecieLabel.Location = New System.Drawing.Point(33, 58)
        EspecieLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        EspecieLabel.Name = "EspecieLabel"
        EspecieLabel.Size = New System.Drawing.Size(48, 13)
        EspecieLabel.TabIndex = 146
        EspecieLabel.Text = "Espécie:"
        '
        'RacaLabel
        '
        RacaLabel.AutoSize = True
        RacaLabel.Location = New System.Drawing.Point(33, 98)
        RacaLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        RacaLabel.Name = "RacaLabel"
        RacaLabel.Size = New System.Drawing.Size(36, 13)
        RacaLabel.TabIndex = 148
        RacaLabel.Text = "Raça:"
        '
        'PesoLabel
        '
        PesoLabel.AutoSize = True
        PesoLabel.Location = New System.Drawing.Point(284, 185)
        PesoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        PesoLabel.Name = "PesoLabel"
        PesoLabel.Size = New System.Drawing.Size(34, 13)
        PesoLabel.TabIndex = 150
        PesoLabel.Text = "Peso:"
        '
        'PelagemLabel
        '
        PelagemLabel.AutoSize = True
        PelagemLabel.Location = New System.Drawing.Point(33, 144)
        PelagemLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        PelagemLabel.Name = "PelagemLabel"
        PelagemLabel.Size = New System.Drawing.Size(51, 13)
        PelagemLabel.TabIndex = 152
        PelagemLabel.Text = "Pelagem:"
        '
        'IdentificacaoLabel
        '
        IdentificacaoLabel.AutoSize = True
        IdentificacaoLabel.Location = New System.Drawing.Point(345, 20)
        IdentificacaoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        IdentificacaoLabel.Name = "IdentificacaoLabel"
        IdentificacaoLabel.Size = New System.Drawing.Size(56, 13)
        IdentificacaoLabel.TabIndex = 154
        IdentificacaoLabel.Text = "Microchip:"
        '
        'btnHotelExcel
        '
        Me.btnHotelExcel.Image = Global.Velneza.My.Resources.Resources.excel
        Me.btnHotelExcel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnHotelExcel.Location = New System.Drawing.Point(1001, 255)
        Me.btnHotelExcel.Name = "btnHotelExcel"
        Me.btnHotelExcel.Size = New System.Drawing.Size(40, 40)
        Me.btnHotelExcel.TabIndex = 34
        Me.btnHotelExcel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnHotelExcel.UseVisualStyleBackColor = True
        '
        'RelatorioClinicoTextBox
        '
        Me.RelatorioClinicoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelatorioClinicoTextBox.Location = New System.Drawing.Point(20, 35)
        Me.RelatorioClinicoTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RelatorioClinicoTextBox.Multiline = True
        Me.RelatorioClinicoTextBox.Name = "RelatorioClinicoTextBox"
        Me.RelatorioClinicoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RelatorioClinicoTextBox.Size = New System.Drawing.Size(1031, 255)
        Me.RelatorioClinicoTextBox.TabIndex = 14
        '
        'TabPageAnamnese
        '
        Me.TabPageAnamnese.Controls.Add(RelatorioClinicoLabel)
        Me.TabPageAnamnese.Controls.Add(Me.RelatorioClinicoTextBox)
        Me.TabPageAnamnese.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAnamnese.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageAnamnese.Name = "TabPageAnamnese"
        Me.TabPageAnamnese.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageAnamnese.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageAnamnese.TabIndex = 1
        Me.TabPageAnamnese.Text = "Anamnese"
        Me.TabPageAnamnese.UseVisualStyleBackColor = True
        '
        'DataGridViewRelatVac
        '
        Me.DataGridViewRelatVac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRelatVac.Location = New System.Drawing.Point(652, 47)
        Me.DataGridViewRelatVac.Name = "DataGridViewRelatVac"
        Me.DataGridViewRelatVac.ReadOnly = True
        Me.DataGridViewRelatVac.Size = New System.Drawing.Size(350, 245)
        Me.DataGridViewRelatVac.TabIndex = 26
        '
        'VacinaAplicadaDomicilioCheckBox
        '
        Me.VacinaAplicadaDomicilioCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.VacinaAplicadaDomicilioCheckBox.Location = New System.Drawing.Point(51, 483)
        Me.VacinaAplicadaDomicilioCheckBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.VacinaAplicadaDomicilioCheckBox.Name = "VacinaAplicadaDomicilioCheckBox"
        Me.VacinaAplicadaDomicilioCheckBox.Size = New System.Drawing.Size(226, 37)
        Me.VacinaAplicadaDomicilioCheckBox.TabIndex = 213
        Me.VacinaAplicadaDomicilioCheckBox.Text = "Vacina aplic. domic.:"
        Me.VacinaAplicadaDomicilioCheckBox.UseVisualStyleBackColor = True
        '
        'DataDaProximaVacina1TextBox
        '
        Me.DataDaProximaVacina1TextBox.Location = New System.Drawing.Point(118, 64)
        Me.DataDaProximaVacina1TextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataDaProximaVacina1TextBox.Name = "DataDaProximaVacina1TextBox"
        Me.DataDaProximaVacina1TextBox.Size = New System.Drawing.Size(126, 20)
        Me.DataDaProximaVacina1TextBox.TabIndex = 20
        '
        'ProximaVacina1ComboBox
        '
        Me.ProximaVacina1ComboBox.FormattingEnabled = True
        Me.ProximaVacina1ComboBox.Location = New System.Drawing.Point(430, 66)
        Me.ProximaVacina1ComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProximaVacina1ComboBox.MaxLength = 50
        Me.ProximaVacina1ComboBox.Name = "ProximaVacina1ComboBox"
        Me.ProximaVacina1ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.ProximaVacina1ComboBox.TabIndex = 22
        '
        'UltimaVacina1ComboBox
        '
        Me.UltimaVacina1ComboBox.FormattingEnabled = True
        Me.UltimaVacina1ComboBox.Location = New System.Drawing.Point(430, 27)
        Me.UltimaVacina1ComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UltimaVacina1ComboBox.MaxLength = 50
        Me.UltimaVacina1ComboBox.Name = "UltimaVacina1ComboBox"
        Me.UltimaVacina1ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.UltimaVacina1ComboBox.TabIndex = 19
        '
        'DataDaUltimaVacina1TextBox
        '
        Me.DataDaUltimaVacina1TextBox.Location = New System.Drawing.Point(118, 27)
        Me.DataDaUltimaVacina1TextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataDaUltimaVacina1TextBox.MaxLength = 10
        Me.DataDaUltimaVacina1TextBox.Name = "DataDaUltimaVacina1TextBox"
        Me.DataDaUltimaVacina1TextBox.Size = New System.Drawing.Size(126, 20)
        Me.DataDaUltimaVacina1TextBox.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnCalendario1)
        Me.GroupBox1.Controls.Add(Me.DataDaProximaVacina1TextBox)
        Me.GroupBox1.Controls.Add(Me.ProximaVacina1ComboBox)
        Me.GroupBox1.Controls.Add(Me.UltimaVacina1ComboBox)
        Me.GroupBox1.Controls.Add(UltimaVacina1Label)
        Me.GroupBox1.Controls.Add(ProximaVacina1Label)
        Me.GroupBox1.Controls.Add(DataDaUltimaVacina1Label)
        Me.GroupBox1.Controls.Add(Me.DataDaUltimaVacina1TextBox)
        Me.GroupBox1.Controls.Add(DataDaProximaVacina1Label)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 107)
        Me.GroupBox1.TabIndex = 223
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vacinas 1"
        '
        'BtnCalendario1
        '
        Me.BtnCalendario1.Location = New System.Drawing.Point(251, 65)
        Me.BtnCalendario1.Name = "BtnCalendario1"
        Me.BtnCalendario1.Size = New System.Drawing.Size(65, 21)
        Me.BtnCalendario1.TabIndex = 210
        Me.BtnCalendario1.Text = "Calendário"
        Me.BtnCalendario1.UseVisualStyleBackColor = True
        '
        'DataDaProximaVacina2TextBox
        '
        Me.DataDaProximaVacina2TextBox.Location = New System.Drawing.Point(119, 69)
        Me.DataDaProximaVacina2TextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataDaProximaVacina2TextBox.Name = "DataDaProximaVacina2TextBox"
        Me.DataDaProximaVacina2TextBox.Size = New System.Drawing.Size(126, 20)
        Me.DataDaProximaVacina2TextBox.TabIndex = 25
        '
        'ProximaVacina2ComboBox
        '
        Me.ProximaVacina2ComboBox.FormattingEnabled = True
        Me.ProximaVacina2ComboBox.Location = New System.Drawing.Point(431, 72)
        Me.ProximaVacina2ComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProximaVacina2ComboBox.MaxLength = 50
        Me.ProximaVacina2ComboBox.Name = "ProximaVacina2ComboBox"
        Me.ProximaVacina2ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.ProximaVacina2ComboBox.TabIndex = 27
        '
        'UltimaVacina2ComboBox
        '
        Me.UltimaVacina2ComboBox.FormattingEnabled = True
        Me.UltimaVacina2ComboBox.Location = New System.Drawing.Point(431, 26)
        Me.UltimaVacina2ComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UltimaVacina2ComboBox.MaxLength = 50
        Me.UltimaVacina2ComboBox.Name = "UltimaVacina2ComboBox"
        Me.UltimaVacina2ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.UltimaVacina2ComboBox.TabIndex = 24
        '
        'DataDaUltimaVacina2TextBox
        '
        Me.DataDaUltimaVacina2TextBox.Location = New System.Drawing.Point(119, 26)
        Me.DataDaUltimaVacina2TextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataDaUltimaVacina2TextBox.MaxLength = 10
        Me.DataDaUltimaVacina2TextBox.Name = "DataDaUltimaVacina2TextBox"
        Me.DataDaUltimaVacina2TextBox.Size = New System.Drawing.Size(126, 20)
        Me.DataDaUltimaVacina2TextBox.TabIndex = 23
        '
        'ButtonVacExcluir
        '
        Me.ButtonVacExcluir.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.ButtonVacExcluir.Location = New System.Drawing.Point(1011, 249)
        Me.ButtonVacExcluir.Name = "ButtonVacExcluir"
        Me.ButtonVacExcluir.Size = New System.Drawing.Size(40, 40)
        Me.ButtonVacExcluir.TabIndex = 30
        Me.ButtonVacExcluir.UseVisualStyleBackColor = True
        '
        'ButtonVacAdicionar
        '
        Me.ButtonVacAdicionar.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.ButtonVacAdicionar.Location = New System.Drawing.Point(1011, 203)
        Me.ButtonVacAdicionar.Name = "ButtonVacAdicionar"
        Me.ButtonVacAdicionar.Size = New System.Drawing.Size(40, 40)
        Me.ButtonVacAdicionar.TabIndex = 29
        Me.ButtonVacAdicionar.UseVisualStyleBackColor = True
        '
        'ButtonVacAplicEditar
        '
        Me.ButtonVacAplicEditar.Image = CType(resources.GetObject("ButtonVacAplicEditar.Image"), System.Drawing.Image)
        Me.ButtonVacAplicEditar.Location = New System.Drawing.Point(1011, 157)
        Me.ButtonVacAplicEditar.Name = "ButtonVacAplicEditar"
        Me.ButtonVacAplicEditar.Size = New System.Drawing.Size(40, 40)
        Me.ButtonVacAplicEditar.TabIndex = 28
        Me.ButtonVacAplicEditar.UseVisualStyleBackColor = True
        '
        'TabPageVacinas
        '
        Me.TabPageVacinas.Controls.Add(Me.ButtonVacExcluir)
        Me.TabPageVacinas.Controls.Add(Me.ButtonVacAdicionar)
        Me.TabPageVacinas.Controls.Add(Me.ButtonVacAplicEditar)
        Me.TabPageVacinas.Controls.Add(Me.GroupBox2)
        Me.TabPageVacinas.Controls.Add(Me.GroupBox1)
        Me.TabPageVacinas.Controls.Add(Me.DataGridViewRelatVac)
        Me.TabPageVacinas.Controls.Add(RelatorioDevacinasLabel)
        Me.TabPageVacinas.Controls.Add(Me.VacinaAplicadaDomicilioCheckBox)
        Me.TabPageVacinas.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVacinas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageVacinas.Name = "TabPageVacinas"
        Me.TabPageVacinas.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageVacinas.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageVacinas.TabIndex = 2
        Me.TabPageVacinas.Text = "Vacinas"
        Me.TabPageVacinas.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnCalendario2)
        Me.GroupBox2.Controls.Add(ProximaVacina2Label)
        Me.GroupBox2.Controls.Add(Me.DataDaProximaVacina2TextBox)
        Me.GroupBox2.Controls.Add(Me.ProximaVacina2ComboBox)
        Me.GroupBox2.Controls.Add(Me.UltimaVacina2ComboBox)
        Me.GroupBox2.Controls.Add(UltimaVacina2Label)
        Me.GroupBox2.Controls.Add(DataDaUltimaVacina2Label)
        Me.GroupBox2.Controls.Add(Me.DataDaUltimaVacina2TextBox)
        Me.GroupBox2.Controls.Add(DataDaProximaVacina2Label)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(625, 115)
        Me.GroupBox2.TabIndex = 224
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vacinas 2"
        '
        'BtnCalendario2
        '
        Me.BtnCalendario2.Location = New System.Drawing.Point(252, 71)
        Me.BtnCalendario2.Name = "BtnCalendario2"
        Me.BtnCalendario2.Size = New System.Drawing.Size(65, 21)
        Me.BtnCalendario2.TabIndex = 211
        Me.BtnCalendario2.Text = "Calendário"
        Me.BtnCalendario2.UseVisualStyleBackColor = True
        '
        'btnHotelExcluir
        '
        Me.btnHotelExcluir.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.btnHotelExcluir.Location = New System.Drawing.Point(1001, 209)
        Me.btnHotelExcluir.Name = "btnHotelExcluir"
        Me.btnHotelExcluir.Size = New System.Drawing.Size(40, 40)
        Me.btnHotelExcluir.TabIndex = 33
        Me.btnHotelExcluir.UseVisualStyleBackColor = True
        '
        'btnHotelAdicionar
        '
        Me.btnHotelAdicionar.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.btnHotelAdicionar.Location = New System.Drawing.Point(1001, 163)
        Me.btnHotelAdicionar.Name = "btnHotelAdicionar"
        Me.btnHotelAdicionar.Size = New System.Drawing.Size(40, 40)
        Me.btnHotelAdicionar.TabIndex = 32
        Me.btnHotelAdicionar.UseVisualStyleBackColor = True
        '
        'btnHotelEditar
        '
        Me.btnHotelEditar.Image = CType(resources.GetObject("btnHotelEditar.Image"), System.Drawing.Image)
        Me.btnHotelEditar.Location = New System.Drawing.Point(1001, 117)
        Me.btnHotelEditar.Name = "btnHotelEditar"
        Me.btnHotelEditar.Size = New System.Drawing.Size(40, 40)
        Me.btnHotelEditar.TabIndex = 31
        Me.btnHotelEditar.UseVisualStyleBackColor = True
        '
        'DataGridViewHotel
        '
        Me.DataGridViewHotel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHotel.Location = New System.Drawing.Point(29, 22)
        Me.DataGridViewHotel.Name = "DataGridViewHotel"
        Me.DataGridViewHotel.ReadOnly = True
        Me.DataGridViewHotel.Size = New System.Drawing.Size(953, 273)
        Me.DataGridViewHotel.TabIndex = 30
        '
        'btnTosaExcel
        '
        Me.btnTosaExcel.Image = Global.Velneza.My.Resources.Resources.excel
        Me.btnTosaExcel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnTosaExcel.Location = New System.Drawing.Point(1031, 235)
        Me.btnTosaExcel.Name = "btnTosaExcel"
        Me.btnTosaExcel.Size = New System.Drawing.Size(40, 40)
        Me.btnTosaExcel.TabIndex = 39
        Me.btnTosaExcel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnTosaExcel.UseVisualStyleBackColor = True
        '
        'btnTosaExcluir
        '
        Me.btnTosaExcluir.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.btnTosaExcluir.Location = New System.Drawing.Point(1031, 189)
        Me.btnTosaExcluir.Name = "btnTosaExcluir"
        Me.btnTosaExcluir.Size = New System.Drawing.Size(40, 40)
        Me.btnTosaExcluir.TabIndex = 38
        Me.btnTosaExcluir.UseVisualStyleBackColor = True
        '
        'btnTosaCadastrar
        '
        Me.btnTosaCadastrar.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.btnTosaCadastrar.Location = New System.Drawing.Point(1031, 143)
        Me.btnTosaCadastrar.Name = "btnTosaCadastrar"
        Me.btnTosaCadastrar.Size = New System.Drawing.Size(40, 40)
        Me.btnTosaCadastrar.TabIndex = 37
        Me.btnTosaCadastrar.UseVisualStyleBackColor = True
        '
        'TabPageHotel
        '
        Me.TabPageHotel.Controls.Add(Me.btnHotelExcel)
        Me.TabPageHotel.Controls.Add(Me.btnHotelExcluir)
        Me.TabPageHotel.Controls.Add(Me.btnHotelAdicionar)
        Me.TabPageHotel.Controls.Add(Me.btnHotelEditar)
        Me.TabPageHotel.Controls.Add(Me.DataGridViewHotel)
        Me.TabPageHotel.Location = New System.Drawing.Point(4, 22)
        Me.TabPageHotel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageHotel.Name = "TabPageHotel"
        Me.TabPageHotel.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageHotel.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageHotel.TabIndex = 3
        Me.TabPageHotel.Text = "Hotel"
        Me.TabPageHotel.UseVisualStyleBackColor = True
        '
        'btnAlterarProp
        '
        Me.btnAlterarProp.Location = New System.Drawing.Point(859, 118)
        Me.btnAlterarProp.Name = "btnAlterarProp"
        Me.btnAlterarProp.Size = New System.Drawing.Size(211, 28)
        Me.btnAlterarProp.TabIndex = 55
        Me.btnAlterarProp.Text = "Alterar"
        Me.btnAlterarProp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 179
        Me.Label5.Text = "Proprietário:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(912, 506)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(85, 85)
        Me.btnCancelar.TabIndex = 52
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAdicionar.Location = New System.Drawing.Point(724, 506)
        Me.btnAdicionar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(85, 85)
        Me.btnAdicionar.TabIndex = 50
        Me.btnAdicionar.Text = "Salvar e Adicionar"
        Me.btnAdicionar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFechar.Location = New System.Drawing.Point(1001, 506)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(85, 85)
        Me.btnFechar.TabIndex = 53
        Me.btnFechar.Text = "Salvar e Sair"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(820, 506)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(85, 85)
        Me.btnSalvar.TabIndex = 51
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'TabControlanimais
        '
        Me.TabControlanimais.Controls.Add(Me.TabPageAnimal)
        Me.TabControlanimais.Controls.Add(Me.TabPageAtendimentos)
        Me.TabControlanimais.Controls.Add(Me.TabPageAnamnese)
        Me.TabControlanimais.Controls.Add(Me.TabPageVacinas)
        Me.TabControlanimais.Controls.Add(Me.TabPageHotel)
        Me.TabControlanimais.Controls.Add(Me.TabPageTosa)
        Me.TabControlanimais.Controls.Add(Me.TabPageAnexos)
        Me.TabControlanimais.Controls.Add(Me.TabPageContab)
        Me.TabControlanimais.Location = New System.Drawing.Point(13, 154)
        Me.TabControlanimais.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControlanimais.Name = "TabControlanimais"
        Me.TabControlanimais.SelectedIndex = 0
        Me.TabControlanimais.Size = New System.Drawing.Size(1077, 339)
        Me.TabControlanimais.TabIndex = 173
        '
        'TabPageAnimal
        '
        Me.TabPageAnimal.Controls.Add(Me.btnCastracoes)
        Me.TabPageAnimal.Controls.Add(Me.Label10)
        Me.TabPageAnimal.Controls.Add(Me.SuperficieCorporeaTextBox)
        Me.TabPageAnimal.Controls.Add(Me.txtIdade)
        Me.TabPageAnimal.Controls.Add(Me.NomeAnimalTextBox)
        Me.TabPageAnimal.Controls.Add(Me.SexoTextBox)
        Me.TabPageAnimal.Controls.Add(Me.NascDiaTextBox)
        Me.TabPageAnimal.Controls.Add(Me.NascMesTextBox)
        Me.TabPageAnimal.Controls.Add(Me.NascAnoTextBox)
        Me.TabPageAnimal.Controls.Add(Me.PesoTextBox)
        Me.TabPageAnimal.Controls.Add(Me.IdentificacaoTextBox)
        Me.TabPageAnimal.Controls.Add(Me.Label9)
        Me.TabPageAnimal.Controls.Add(Me.EspecieComboBox)
        Me.TabPageAnimal.Controls.Add(Label6)
        Me.TabPageAnimal.Controls.Add(Me.Label4)
        Me.TabPageAnimal.Controls.Add(Me.Label3)
        Me.TabPageAnimal.Controls.Add(Me.cmbAnos)
        Me.TabPageAnimal.Controls.Add(Me.Label2)
        Me.TabPageAnimal.Controls.Add(Me.Label1)
        Me.TabPageAnimal.Controls.Add(Me.FotoAnimalComboBox)
        Me.TabPageAnimal.Controls.Add(Me.PelagemComboBox)
        Me.TabPageAnimal.Controls.Add(Me.ObitoCheckBox)
        Me.TabPageAnimal.Controls.Add(Me.RacaComboBox)
        Me.TabPageAnimal.Controls.Add(NomeAnimalLabel)
        Me.TabPageAnimal.Controls.Add(SexoLabel)
        Me.TabPageAnimal.Controls.Add(EspecieLabel)
        Me.TabPageAnimal.Controls.Add(RacaLabel)
        Me.TabPageAnimal.Controls.Add(PesoLabel)
        Me.TabPageAnimal.Controls.Add(PelagemLabel)
        Me.TabPageAnimal.Controls.Add(IdentificacaoLabel)
        Me.TabPageAnimal.Controls.Add(Me.FotoAnimalPictureBox)
        Me.TabPageAnimal.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAnimal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageAnimal.Name = "TabPageAnimal"
        Me.TabPageAnimal.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageAnimal.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageAnimal.TabIndex = 0
        Me.TabPageAnimal.Text = "Animal"
        Me.TabPageAnimal.UseVisualStyleBackColor = True
        '
        'btnCastracoes
        '
        Me.btnCastracoes.Location = New System.Drawing.Point(612, 256)
        Me.btnCastracoes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCastracoes.Name = "btnCastracoes"
        Me.btnCastracoes.Size = New System.Drawing.Size(132, 45)
        Me.btnCastracoes.TabIndex = 13
        Me.btnCastracoes.Text = "Castrações"
        Me.btnCastracoes.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(717, 185)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 230
        Me.Label10.Text = "m²"
        '
        'SuperficieCorporeaTextBox
        '
        Me.SuperficieCorporeaTextBox.Location = New System.Drawing.Point(645, 181)
        Me.SuperficieCorporeaTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SuperficieCorporeaTextBox.Name = "SuperficieCorporeaTextBox"
        Me.SuperficieCorporeaTextBox.Size = New System.Drawing.Size(58, 20)
        Me.SuperficieCorporeaTextBox.TabIndex = 229
        '
        'txtIdade
        '
        Me.txtIdade.Location = New System.Drawing.Point(171, 227)
        Me.txtIdade.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtIdade.Name = "txtIdade"
        Me.txtIdade.Size = New System.Drawing.Size(134, 20)
        Me.txtIdade.TabIndex = 8
        '
        'NomeAnimalTextBox
        '
        Me.NomeAnimalTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NomeAnimalTextBox.Location = New System.Drawing.Point(171, 15)
        Me.NomeAnimalTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NomeAnimalTextBox.MaxLength = 25
        Me.NomeAnimalTextBox.Name = "NomeAnimalTextBox"
        Me.NomeAnimalTextBox.Size = New System.Drawing.Size(140, 20)
        Me.NomeAnimalTextBox.TabIndex = 0
        '
        'SexoTextBox
        '
        Me.SexoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SexoTextBox.Location = New System.Drawing.Point(171, 181)
        Me.SexoTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SexoTextBox.MaxLength = 1
        Me.SexoTextBox.Name = "SexoTextBox"
        Me.SexoTextBox.Size = New System.Drawing.Size(55, 20)
        Me.SexoTextBox.TabIndex = 6
        '
        'NascDiaTextBox
        '
        Me.NascDiaTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NascDiaTextBox.Location = New System.Drawing.Point(170, 267)
        Me.NascDiaTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NascDiaTextBox.MaxLength = 2
        Me.NascDiaTextBox.Name = "NascDiaTextBox"
        Me.NascDiaTextBox.Size = New System.Drawing.Size(50, 20)
        Me.NascDiaTextBox.TabIndex = 10
        '
        'NascMesTextBox
        '
        Me.NascMesTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NascMesTextBox.Location = New System.Drawing.Point(255, 267)
        Me.NascMesTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NascMesTextBox.MaxLength = 2
        Me.NascMesTextBox.Name = "NascMesTextBox"
        Me.NascMesTextBox.Size = New System.Drawing.Size(50, 20)
        Me.NascMesTextBox.TabIndex = 11
        '
        'NascAnoTextBox
        '
        Me.NascAnoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NascAnoTextBox.Location = New System.Drawing.Point(344, 267)
        Me.NascAnoTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NascAnoTextBox.MaxLength = 4
        Me.NascAnoTextBox.Name = "NascAnoTextBox"
        Me.NascAnoTextBox.Size = New System.Drawing.Size(133, 20)
        Me.NascAnoTextBox.TabIndex = 12
        '
        'PesoTextBox
        '
        Me.PesoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PesoTextBox.Location = New System.Drawing.Point(344, 181)
        Me.PesoTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PesoTextBox.MaxLength = 10
        Me.PesoTextBox.Name = "PesoTextBox"
        Me.PesoTextBox.Size = New System.Drawing.Size(79, 20)
        Me.PesoTextBox.TabIndex = 7
        '
        'IdentificacaoTextBox
        '
        Me.IdentificacaoTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.IdentificacaoTextBox.Location = New System.Drawing.Point(433, 15)
        Me.IdentificacaoTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.IdentificacaoTextBox.MaxLength = 15
        Me.IdentificacaoTextBox.Name = "IdentificacaoTextBox"
        Me.IdentificacaoTextBox.Size = New System.Drawing.Size(308, 20)
        Me.IdentificacaoTextBox.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(501, 185)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 228
        Me.Label9.Text = "Superf. Corporea:"
        '
        'EspecieComboBox
        '
        Me.EspecieComboBox.FormattingEnabled = True
        Me.EspecieComboBox.Location = New System.Drawing.Point(171, 51)
        Me.EspecieComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EspecieComboBox.MaxLength = 6
        Me.EspecieComboBox.Name = "EspecieComboBox"
        Me.EspecieComboBox.Size = New System.Drawing.Size(570, 21)
        Me.EspecieComboBox.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(229, 271)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 13)
        Me.Label4.TabIndex = 226
        Me.Label4.Text = "/"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(317, 271)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 225
        Me.Label3.Text = "/"
        '
        'cmbAnos
        '
        Me.cmbAnos.FormattingEnabled = True
        Me.cmbAnos.Items.AddRange(New Object() {"anos", "meses", "dias"})
        Me.cmbAnos.Location = New System.Drawing.Point(317, 225)
        Me.cmbAnos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbAnos.Name = "cmbAnos"
        Me.cmbAnos.Size = New System.Drawing.Size(160, 21)
        Me.cmbAnos.TabIndex = 9
        Me.cmbAnos.Text = "anos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 231)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 221
        Me.Label2.Text = "Idade:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 271)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "Nascimento:"
        '
        'FotoAnimalComboBox
        '
        Me.FotoAnimalComboBox.FormattingEnabled = True
        Me.FotoAnimalComboBox.Location = New System.Drawing.Point(825, 265)
        Me.FotoAnimalComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FotoAnimalComboBox.MaxLength = 50
        Me.FotoAnimalComboBox.Name = "FotoAnimalComboBox"
        Me.FotoAnimalComboBox.Size = New System.Drawing.Size(209, 21)
        Me.FotoAnimalComboBox.TabIndex = 14
        Me.FotoAnimalComboBox.Text = "logotipo.png"
        '
        'PelagemComboBox
        '
        Me.PelagemComboBox.FormattingEnabled = True
        Me.PelagemComboBox.Items.AddRange(New Object() {"ABRICÓ", "AMARELA", "BRANCA", "CAPA PRETA", "CARACTERÍSTICA", "CARAMELO", "CINZA", "MARROM", "PRETA", "PRETA/BRANCA", "PRETA/MARROM", "SAL E PIMENTA", "TRICOLOR"})
        Me.PelagemComboBox.Location = New System.Drawing.Point(171, 139)
        Me.PelagemComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PelagemComboBox.MaxLength = 25
        Me.PelagemComboBox.Name = "PelagemComboBox"
        Me.PelagemComboBox.Size = New System.Drawing.Size(570, 21)
        Me.PelagemComboBox.TabIndex = 5
        '
        'ObitoCheckBox
        '
        Me.ObitoCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ObitoCheckBox.Location = New System.Drawing.Point(659, 217)
        Me.ObitoCheckBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ObitoCheckBox.Name = "ObitoCheckBox"
        Me.ObitoCheckBox.Size = New System.Drawing.Size(85, 28)
        Me.ObitoCheckBox.TabIndex = 13
        Me.ObitoCheckBox.Text = "Óbito"
        Me.ObitoCheckBox.UseVisualStyleBackColor = True
        '
        'RacaComboBox
        '
        Me.RacaComboBox.FormattingEnabled = True
        Me.RacaComboBox.Location = New System.Drawing.Point(171, 93)
        Me.RacaComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RacaComboBox.MaxLength = 25
        Me.RacaComboBox.Name = "RacaComboBox"
        Me.RacaComboBox.Size = New System.Drawing.Size(570, 21)
        Me.RacaComboBox.TabIndex = 4
        '
        'FotoAnimalPictureBox
        '
        Me.FotoAnimalPictureBox.Location = New System.Drawing.Point(823, 20)
        Me.FotoAnimalPictureBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FotoAnimalPictureBox.Name = "FotoAnimalPictureBox"
        Me.FotoAnimalPictureBox.Size = New System.Drawing.Size(211, 231)
        Me.FotoAnimalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FotoAnimalPictureBox.TabIndex = 224
        Me.FotoAnimalPictureBox.TabStop = False
        '
        'TabPageAtendimentos
        '
        Me.TabPageAtendimentos.Controls.Add(Me.Label7)
        Me.TabPageAtendimentos.Controls.Add(Me.btnHoraMarcadaExcluir)
        Me.TabPageAtendimentos.Controls.Add(Me.btnHoraMarcadaAgendar)
        Me.TabPageAtendimentos.Controls.Add(Me.btnHoraMarcadaEditar)
        Me.TabPageAtendimentos.Controls.Add(Me.DataGridViewHoraMarcada)
        Me.TabPageAtendimentos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAtendimentos.Name = "TabPageAtendimentos"
        Me.TabPageAtendimentos.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageAtendimentos.TabIndex = 10
        Me.TabPageAtendimentos.Text = "Atendimentos"
        Me.TabPageAtendimentos.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 13)
        Me.Label7.TabIndex = 173
        Me.Label7.Text = "Agenda de Consultas e Procedimentos"
        '
        'btnHoraMarcadaExcluir
        '
        Me.btnHoraMarcadaExcluir.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.btnHoraMarcadaExcluir.Location = New System.Drawing.Point(1016, 255)
        Me.btnHoraMarcadaExcluir.Name = "btnHoraMarcadaExcluir"
        Me.btnHoraMarcadaExcluir.Size = New System.Drawing.Size(40, 40)
        Me.btnHoraMarcadaExcluir.TabIndex = 34
        Me.btnHoraMarcadaExcluir.UseVisualStyleBackColor = True
        '
        'btnHoraMarcadaAgendar
        '
        Me.btnHoraMarcadaAgendar.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.btnHoraMarcadaAgendar.Location = New System.Drawing.Point(1016, 209)
        Me.btnHoraMarcadaAgendar.Name = "btnHoraMarcadaAgendar"
        Me.btnHoraMarcadaAgendar.Size = New System.Drawing.Size(40, 40)
        Me.btnHoraMarcadaAgendar.TabIndex = 33
        Me.btnHoraMarcadaAgendar.UseVisualStyleBackColor = True
        '
        'btnHoraMarcadaEditar
        '
        Me.btnHoraMarcadaEditar.Image = CType(resources.GetObject("btnHoraMarcadaEditar.Image"), System.Drawing.Image)
        Me.btnHoraMarcadaEditar.Location = New System.Drawing.Point(1016, 163)
        Me.btnHoraMarcadaEditar.Name = "btnHoraMarcadaEditar"
        Me.btnHoraMarcadaEditar.Size = New System.Drawing.Size(40, 40)
        Me.btnHoraMarcadaEditar.TabIndex = 32
        Me.btnHoraMarcadaEditar.UseVisualStyleBackColor = True
        '
        'DataGridViewHoraMarcada
        '
        Me.DataGridViewHoraMarcada.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHoraMarcada.Location = New System.Drawing.Point(19, 48)
        Me.DataGridViewHoraMarcada.Name = "DataGridViewHoraMarcada"
        Me.DataGridViewHoraMarcada.ReadOnly = True
        Me.DataGridViewHoraMarcada.Size = New System.Drawing.Size(979, 247)
        Me.DataGridViewHoraMarcada.TabIndex = 31
        '
        'TabPageTosa
        '
        Me.TabPageTosa.Controls.Add(Me.btnTosaExcel)
        Me.TabPageTosa.Controls.Add(Me.btnTosaExcluir)
        Me.TabPageTosa.Controls.Add(Me.btnTosaCadastrar)
        Me.TabPageTosa.Controls.Add(Me.btnTosaEditar)
        Me.TabPageTosa.Controls.Add(Me.DataGridViewTosa)
        Me.TabPageTosa.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTosa.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageTosa.Name = "TabPageTosa"
        Me.TabPageTosa.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabPageTosa.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageTosa.TabIndex = 4
        Me.TabPageTosa.Text = "Tosa"
        Me.TabPageTosa.UseVisualStyleBackColor = True
        '
        'btnTosaEditar
        '
        Me.btnTosaEditar.Image = CType(resources.GetObject("btnTosaEditar.Image"), System.Drawing.Image)
        Me.btnTosaEditar.Location = New System.Drawing.Point(1031, 97)
        Me.btnTosaEditar.Name = "btnTosaEditar"
        Me.btnTosaEditar.Size = New System.Drawing.Size(40, 40)
        Me.btnTosaEditar.TabIndex = 36
        Me.btnTosaEditar.UseVisualStyleBackColor = True
        '
        'DataGridViewTosa
        '
        Me.DataGridViewTosa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTosa.Location = New System.Drawing.Point(39, 20)
        Me.DataGridViewTosa.Name = "DataGridViewTosa"
        Me.DataGridViewTosa.ReadOnly = True
        Me.DataGridViewTosa.Size = New System.Drawing.Size(981, 256)
        Me.DataGridViewTosa.TabIndex = 35
        '
        'TabPageAnexos
        '
        Me.TabPageAnexos.Controls.Add(Me.GroupBox4)
        Me.TabPageAnexos.Controls.Add(Me.GroupBox3)
        Me.TabPageAnexos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAnexos.Name = "TabPageAnexos"
        Me.TabPageAnexos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAnexos.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageAnexos.TabIndex = 9
        Me.TabPageAnexos.Text = "Anexos e Impressos"
        Me.TabPageAnexos.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.btnDieta)
        Me.GroupBox4.Controls.Add(Me.btnVisualizarImpresso)
        Me.GroupBox4.Controls.Add(Me.ComboBoxImpressos)
        Me.GroupBox4.Controls.Add(Me.btnPreencCartVac)
        Me.GroupBox4.Location = New System.Drawing.Point(590, 18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(481, 270)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Impressos"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(114, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(265, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "___________________________________________"
        '
        'btnDieta
        '
        Me.btnDieta.Image = Global.Velneza.My.Resources.Resources.fat_dog
        Me.btnDieta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDieta.Location = New System.Drawing.Point(28, 187)
        Me.btnDieta.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDieta.Name = "btnDieta"
        Me.btnDieta.Size = New System.Drawing.Size(166, 67)
        Me.btnDieta.TabIndex = 15
        Me.btnDieta.Text = "Dieta de Emagrecimento"
        Me.btnDieta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDieta.UseVisualStyleBackColor = True
        '
        'btnVisualizarImpresso
        '
        Me.btnVisualizarImpresso.Location = New System.Drawing.Point(200, 88)
        Me.btnVisualizarImpresso.Name = "btnVisualizarImpresso"
        Me.btnVisualizarImpresso.Size = New System.Drawing.Size(130, 32)
        Me.btnVisualizarImpresso.TabIndex = 49
        Me.btnVisualizarImpresso.Text = "Visualizar"
        Me.btnVisualizarImpresso.UseVisualStyleBackColor = True
        '
        'ComboBoxImpressos
        '
        Me.ComboBoxImpressos.FormattingEnabled = True
        Me.ComboBoxImpressos.Location = New System.Drawing.Point(28, 52)
        Me.ComboBoxImpressos.Name = "ComboBoxImpressos"
        Me.ComboBoxImpressos.Size = New System.Drawing.Size(401, 21)
        Me.ComboBoxImpressos.TabIndex = 48
        '
        'btnPreencCartVac
        '
        Me.btnPreencCartVac.Image = Global.Velneza.My.Resources.Resources.vacinas
        Me.btnPreencCartVac.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPreencCartVac.Location = New System.Drawing.Point(274, 187)
        Me.btnPreencCartVac.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPreencCartVac.Name = "btnPreencCartVac"
        Me.btnPreencCartVac.Size = New System.Drawing.Size(166, 67)
        Me.btnPreencCartVac.TabIndex = 18
        Me.btnPreencCartVac.Text = "Preencher dados na Cart. Vac."
        Me.btnPreencCartVac.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPreencCartVac.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnExcluirImagem)
        Me.GroupBox3.Controls.Add(Me.btnInserirImagem)
        Me.GroupBox3.Controls.Add(Me.btnVisualizarImagem)
        Me.GroupBox3.Controls.Add(Me.ComboBoxImagens)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.btnExcluirAnexo)
        Me.GroupBox3.Controls.Add(Me.btnInserirAnexo)
        Me.GroupBox3.Controls.Add(Me.BtnVisualizarAnexo)
        Me.GroupBox3.Controls.Add(Me.ComboBoxAnexos)
        Me.GroupBox3.Location = New System.Drawing.Point(24, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(520, 270)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Anexos"
        '
        'btnExcluirImagem
        '
        Me.btnExcluirImagem.Location = New System.Drawing.Point(329, 222)
        Me.btnExcluirImagem.Name = "btnExcluirImagem"
        Me.btnExcluirImagem.Size = New System.Drawing.Size(130, 32)
        Me.btnExcluirImagem.TabIndex = 47
        Me.btnExcluirImagem.Text = "Excluir"
        Me.btnExcluirImagem.UseVisualStyleBackColor = True
        '
        'btnInserirImagem
        '
        Me.btnInserirImagem.Location = New System.Drawing.Point(193, 222)
        Me.btnInserirImagem.Name = "btnInserirImagem"
        Me.btnInserirImagem.Size = New System.Drawing.Size(130, 32)
        Me.btnInserirImagem.TabIndex = 46
        Me.btnInserirImagem.Text = "Inserir"
        Me.btnInserirImagem.UseVisualStyleBackColor = True
        '
        'btnVisualizarImagem
        '
        Me.btnVisualizarImagem.Location = New System.Drawing.Point(55, 222)
        Me.btnVisualizarImagem.Name = "btnVisualizarImagem"
        Me.btnVisualizarImagem.Size = New System.Drawing.Size(130, 32)
        Me.btnVisualizarImagem.TabIndex = 45
        Me.btnVisualizarImagem.Text = "Vizualizar"
        Me.btnVisualizarImagem.UseVisualStyleBackColor = True
        '
        'ComboBoxImagens
        '
        Me.ComboBoxImagens.FormattingEnabled = True
        Me.ComboBoxImagens.Location = New System.Drawing.Point(148, 170)
        Me.ComboBoxImagens.Name = "ComboBoxImagens"
        Me.ComboBoxImagens.Size = New System.Drawing.Size(311, 21)
        Me.ComboBoxImagens.TabIndex = 44
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(51, 173)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Imagem:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(131, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "___________________________________________"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(44, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Geral:"
        '
        'btnExcluirAnexo
        '
        Me.btnExcluirAnexo.Location = New System.Drawing.Point(322, 69)
        Me.btnExcluirAnexo.Name = "btnExcluirAnexo"
        Me.btnExcluirAnexo.Size = New System.Drawing.Size(130, 32)
        Me.btnExcluirAnexo.TabIndex = 43
        Me.btnExcluirAnexo.Text = "Excluir"
        Me.btnExcluirAnexo.UseVisualStyleBackColor = True
        '
        'btnInserirAnexo
        '
        Me.btnInserirAnexo.Location = New System.Drawing.Point(186, 69)
        Me.btnInserirAnexo.Name = "btnInserirAnexo"
        Me.btnInserirAnexo.Size = New System.Drawing.Size(130, 32)
        Me.btnInserirAnexo.TabIndex = 42
        Me.btnInserirAnexo.Text = "Inserir"
        Me.btnInserirAnexo.UseVisualStyleBackColor = True
        '
        'BtnVisualizarAnexo
        '
        Me.BtnVisualizarAnexo.Location = New System.Drawing.Point(48, 69)
        Me.BtnVisualizarAnexo.Name = "BtnVisualizarAnexo"
        Me.BtnVisualizarAnexo.Size = New System.Drawing.Size(130, 32)
        Me.BtnVisualizarAnexo.TabIndex = 41
        Me.BtnVisualizarAnexo.Text = "Visualizar"
        Me.BtnVisualizarAnexo.UseVisualStyleBackColor = True
        '
        'ComboBoxAnexos
        '
        Me.ComboBoxAnexos.FormattingEnabled = True
        Me.ComboBoxAnexos.Location = New System.Drawing.Point(141, 27)
        Me.ComboBoxAnexos.Name = "ComboBoxAnexos"
        Me.ComboBoxAnexos.Size = New System.Drawing.Size(311, 21)
        Me.ComboBoxAnexos.TabIndex = 40
        '
        'TabPageContab
        '
        Me.TabPageContab.Controls.Add(Me.Label11)
        Me.TabPageContab.Controls.Add(Me.btnExcelContasRec)
        Me.TabPageContab.Controls.Add(Me.btnEcluirContasRec)
        Me.TabPageContab.Controls.Add(Me.btnAdicionarContasRec)
        Me.TabPageContab.Controls.Add(Me.btnEditarContasRec)
        Me.TabPageContab.Controls.Add(Me.DataGridViewContasReceber)
        Me.TabPageContab.Controls.Add(Me.Label15)
        Me.TabPageContab.Controls.Add(Me.Label16)
        Me.TabPageContab.Controls.Add(Me.Label17)
        Me.TabPageContab.Controls.Add(Me.Label18)
        Me.TabPageContab.Controls.Add(Me.btnExcelLivroCaixa)
        Me.TabPageContab.Controls.Add(Me.ButtonExcluiLivroCaixa)
        Me.TabPageContab.Controls.Add(Me.ButtonCadastraLivroCaixa)
        Me.TabPageContab.Controls.Add(Me.ButtonEditaLivroCaixa)
        Me.TabPageContab.Controls.Add(Me.DataGridViewRelatFinanc)
        Me.TabPageContab.Controls.Add(Me.ConvenioComboBox)
        Me.TabPageContab.Controls.Add(Me.VeterinarioComboBox)
        Me.TabPageContab.Controls.Add(Me.RelatFinanceiroTextBox)
        Me.TabPageContab.Location = New System.Drawing.Point(4, 22)
        Me.TabPageContab.Name = "TabPageContab"
        Me.TabPageContab.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageContab.Size = New System.Drawing.Size(1069, 313)
        Me.TabPageContab.TabIndex = 11
        Me.TabPageContab.Text = "Contabilidade Geral"
        Me.TabPageContab.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(566, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 265
        Me.Label11.Text = "A Receber:"
        '
        'btnExcelContasRec
        '
        Me.btnExcelContasRec.AutoEllipsis = True
        Me.btnExcelContasRec.Image = Global.Velneza.My.Resources.Resources.excel
        Me.btnExcelContasRec.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnExcelContasRec.Location = New System.Drawing.Point(1013, 256)
        Me.btnExcelContasRec.Name = "btnExcelContasRec"
        Me.btnExcelContasRec.Size = New System.Drawing.Size(40, 40)
        Me.btnExcelContasRec.TabIndex = 264
        Me.btnExcelContasRec.UseVisualStyleBackColor = True
        '
        'btnEcluirContasRec
        '
        Me.btnEcluirContasRec.AutoEllipsis = True
        Me.btnEcluirContasRec.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.btnEcluirContasRec.Location = New System.Drawing.Point(1014, 210)
        Me.btnEcluirContasRec.Name = "btnEcluirContasRec"
        Me.btnEcluirContasRec.Size = New System.Drawing.Size(40, 40)
        Me.btnEcluirContasRec.TabIndex = 263
        Me.btnEcluirContasRec.UseVisualStyleBackColor = True
        '
        'btnAdicionarContasRec
        '
        Me.btnAdicionarContasRec.AutoEllipsis = True
        Me.btnAdicionarContasRec.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.btnAdicionarContasRec.Location = New System.Drawing.Point(1014, 164)
        Me.btnAdicionarContasRec.Name = "btnAdicionarContasRec"
        Me.btnAdicionarContasRec.Size = New System.Drawing.Size(40, 40)
        Me.btnAdicionarContasRec.TabIndex = 262
        Me.btnAdicionarContasRec.UseVisualStyleBackColor = True
        '
        'btnEditarContasRec
        '
        Me.btnEditarContasRec.AutoEllipsis = True
        Me.btnEditarContasRec.Image = CType(resources.GetObject("btnEditarContasRec.Image"), System.Drawing.Image)
        Me.btnEditarContasRec.Location = New System.Drawing.Point(1014, 118)
        Me.btnEditarContasRec.Name = "btnEditarContasRec"
        Me.btnEditarContasRec.Size = New System.Drawing.Size(40, 40)
        Me.btnEditarContasRec.TabIndex = 261
        Me.btnEditarContasRec.UseVisualStyleBackColor = True
        '
        'DataGridViewContasReceber
        '
        Me.DataGridViewContasReceber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewContasReceber.Location = New System.Drawing.Point(642, 121)
        Me.DataGridViewContasReceber.Name = "DataGridViewContasReceber"
        Me.DataGridViewContasReceber.ReadOnly = True
        Me.DataGridViewContasReceber.Size = New System.Drawing.Size(348, 175)
        Me.DataGridViewContasReceber.TabIndex = 260
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 259
        Me.Label15.Text = "Livro Caixa:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 258
        Me.Label16.Text = "Relatório:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(566, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 257
        Me.Label17.Text = "Veterinário:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 256
        Me.Label18.Text = "Convênio:"
        '
        'btnExcelLivroCaixa
        '
        Me.btnExcelLivroCaixa.AutoEllipsis = True
        Me.btnExcelLivroCaixa.Image = Global.Velneza.My.Resources.Resources.excel
        Me.btnExcelLivroCaixa.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnExcelLivroCaixa.Location = New System.Drawing.Point(472, 256)
        Me.btnExcelLivroCaixa.Name = "btnExcelLivroCaixa"
        Me.btnExcelLivroCaixa.Size = New System.Drawing.Size(40, 40)
        Me.btnExcelLivroCaixa.TabIndex = 255
        Me.btnExcelLivroCaixa.UseVisualStyleBackColor = True
        '
        'ButtonExcluiLivroCaixa
        '
        Me.ButtonExcluiLivroCaixa.AutoEllipsis = True
        Me.ButtonExcluiLivroCaixa.Image = Global.Velneza.My.Resources.Resources.Excluir
        Me.ButtonExcluiLivroCaixa.Location = New System.Drawing.Point(473, 210)
        Me.ButtonExcluiLivroCaixa.Name = "ButtonExcluiLivroCaixa"
        Me.ButtonExcluiLivroCaixa.Size = New System.Drawing.Size(40, 40)
        Me.ButtonExcluiLivroCaixa.TabIndex = 254
        Me.ButtonExcluiLivroCaixa.UseVisualStyleBackColor = True
        '
        'ButtonCadastraLivroCaixa
        '
        Me.ButtonCadastraLivroCaixa.AutoEllipsis = True
        Me.ButtonCadastraLivroCaixa.Image = Global.Velneza.My.Resources.Resources.adicionar
        Me.ButtonCadastraLivroCaixa.Location = New System.Drawing.Point(473, 164)
        Me.ButtonCadastraLivroCaixa.Name = "ButtonCadastraLivroCaixa"
        Me.ButtonCadastraLivroCaixa.Size = New System.Drawing.Size(40, 40)
        Me.ButtonCadastraLivroCaixa.TabIndex = 253
        Me.ButtonCadastraLivroCaixa.UseVisualStyleBackColor = True
        '
        'ButtonEditaLivroCaixa
        '
        Me.ButtonEditaLivroCaixa.AutoEllipsis = True
        Me.ButtonEditaLivroCaixa.Image = CType(resources.GetObject("ButtonEditaLivroCaixa.Image"), System.Drawing.Image)
        Me.ButtonEditaLivroCaixa.Location = New System.Drawing.Point(473, 121)
        Me.ButtonEditaLivroCaixa.Name = "ButtonEditaLivroCaixa"
        Me.ButtonEditaLivroCaixa.Size = New System.Drawing.Size(40, 40)
        Me.ButtonEditaLivroCaixa.TabIndex = 252
        Me.ButtonEditaLivroCaixa.UseVisualStyleBackColor = True
        '
        'DataGridViewRelatFinanc
        '
        Me.DataGridViewRelatFinanc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRelatFinanc.Location = New System.Drawing.Point(102, 121)
        Me.DataGridViewRelatFinanc.Name = "DataGridViewRelatFinanc"
        Me.DataGridViewRelatFinanc.ReadOnly = True
        Me.DataGridViewRelatFinanc.Size = New System.Drawing.Size(348, 175)
        Me.DataGridViewRelatFinanc.TabIndex = 251
        '
        'ConvenioComboBox
        '
        Me.ConvenioComboBox.FormattingEnabled = True
        Me.ConvenioComboBox.Location = New System.Drawing.Point(102, 5)
        Me.ConvenioComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ConvenioComboBox.MaxLength = 50
        Me.ConvenioComboBox.Name = "ConvenioComboBox"
        Me.ConvenioComboBox.Size = New System.Drawing.Size(411, 21)
        Me.ConvenioComboBox.TabIndex = 248
        '
        'VeterinarioComboBox
        '
        Me.VeterinarioComboBox.FormattingEnabled = True
        Me.VeterinarioComboBox.Location = New System.Drawing.Point(642, 7)
        Me.VeterinarioComboBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.VeterinarioComboBox.MaxLength = 30
        Me.VeterinarioComboBox.Name = "VeterinarioComboBox"
        Me.VeterinarioComboBox.Size = New System.Drawing.Size(411, 21)
        Me.VeterinarioComboBox.TabIndex = 249
        '
        'RelatFinanceiroTextBox
        '
        Me.RelatFinanceiroTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RelatFinanceiroTextBox.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelatFinanceiroTextBox.Location = New System.Drawing.Point(102, 43)
        Me.RelatFinanceiroTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RelatFinanceiroTextBox.Multiline = True
        Me.RelatFinanceiroTextBox.Name = "RelatFinanceiroTextBox"
        Me.RelatFinanceiroTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RelatFinanceiroTextBox.Size = New System.Drawing.Size(951, 64)
        Me.RelatFinanceiroTextBox.TabIndex = 250
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Carteira de vacinas"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = Global.Velneza.My.Resources.Resources.FundoBarra
        Me.Panel2.Controls.Add(Me.BtnReceitas)
        Me.Panel2.Controls.Add(Me.btnProp)
        Me.Panel2.Controls.Add(Me.btnTabHonor)
        Me.Panel2.Controls.Add(Me.btnEmailVac)
        Me.Panel2.Controls.Add(Me.btnManual)
        Me.Panel2.Controls.Add(Me.btnExLab)
        Me.Panel2.Controls.Add(Me.btnpetshop)
        Me.Panel2.Controls.Add(Me.btnAuxAnam)
        Me.Panel2.Controls.Add(Me.btnRecRapida)
        Me.Panel2.Controls.Add(Me.btnDoses)
        Me.Panel2.Controls.Add(Me.btnmedicamentos)
        Me.Panel2.Controls.Add(Me.btnEstudos)
        Me.Panel2.Location = New System.Drawing.Point(9, 11)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1090, 88)
        Me.Panel2.TabIndex = 172
        '
        'BtnReceitas
        '
        Me.BtnReceitas.Image = Global.Velneza.My.Resources.Resources.receitaDr
        Me.BtnReceitas.Location = New System.Drawing.Point(295, 2)
        Me.BtnReceitas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnReceitas.Name = "BtnReceitas"
        Me.BtnReceitas.Size = New System.Drawing.Size(65, 80)
        Me.BtnReceitas.TabIndex = 183
        Me.BtnReceitas.Text = "Receitas"
        Me.BtnReceitas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReceitas.UseVisualStyleBackColor = True
        '
        'btnProp
        '
        Me.btnProp.Image = Global.Velneza.My.Resources.Resources.Clientes1
        Me.btnProp.Location = New System.Drawing.Point(4, 2)
        Me.btnProp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnProp.Name = "btnProp"
        Me.btnProp.Size = New System.Drawing.Size(65, 80)
        Me.btnProp.TabIndex = 182
        Me.btnProp.Text = "Prop."
        Me.btnProp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnProp.UseVisualStyleBackColor = True
        '
        'btnTabHonor
        '
        Me.btnTabHonor.Image = CType(resources.GetObject("btnTabHonor.Image"), System.Drawing.Image)
        Me.btnTabHonor.Location = New System.Drawing.Point(642, 1)
        Me.btnTabHonor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnTabHonor.Name = "btnTabHonor"
        Me.btnTabHonor.Size = New System.Drawing.Size(65, 80)
        Me.btnTabHonor.TabIndex = 181
        Me.btnTabHonor.Text = " Hon."
        Me.btnTabHonor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTabHonor.UseVisualStyleBackColor = True
        '
        'btnEstudos
        '
        Me.btnEstudos.Image = Global.Velneza.My.Resources.Resources.tabela
        Me.btnEstudos.Location = New System.Drawing.Point(788, 1)
        Me.btnEstudos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEstudos.Name = "btnEstudos"
        Me.btnEstudos.Size = New System.Drawing.Size(65, 80)
        Me.btnEstudos.TabIndex = 184
        Me.btnEstudos.Text = "Estudos"
        Me.btnEstudos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEstudos.UseVisualStyleBackColor = True
        '
        'btnEmailVac
        '
        Me.btnEmailVac.Image = CType(resources.GetObject("btnEmailVac.Image"), System.Drawing.Image)
        Me.btnEmailVac.Location = New System.Drawing.Point(569, 0)
        Me.btnEmailVac.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnEmailVac.Name = "btnEmailVac"
        Me.btnEmailVac.Size = New System.Drawing.Size(65, 80)
        Me.btnEmailVac.TabIndex = 181
        Me.btnEmailVac.Text = "Aviso Vacinas"
        Me.btnEmailVac.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmailVac.UseVisualStyleBackColor = True
        '
        'btnManual
        '
        Me.btnManual.Image = Global.Velneza.My.Resources.Resources.help_icon
        Me.btnManual.Location = New System.Drawing.Point(715, 1)
        Me.btnManual.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(65, 80)
        Me.btnManual.TabIndex = 7
        Me.btnManual.Text = "Manual"
        Me.btnManual.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnManual.UseVisualStyleBackColor = True
        '
        'btnExLab
        '
        Me.btnExLab.Image = CType(resources.GetObject("btnExLab.Image"), System.Drawing.Image)
        Me.btnExLab.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExLab.Location = New System.Drawing.Point(364, 2)
        Me.btnExLab.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExLab.Name = "btnExLab"
        Me.btnExLab.Size = New System.Drawing.Size(65, 80)
        Me.btnExLab.TabIndex = 17
        Me.btnExLab.Text = "Labor."
        Me.btnExLab.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExLab.UseVisualStyleBackColor = True
        '
        'btnpetshop
        '
        Me.btnpetshop.Image = Global.Velneza.My.Resources.Resources.vendas
        Me.btnpetshop.Location = New System.Drawing.Point(501, 2)
        Me.btnpetshop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnpetshop.Name = "btnpetshop"
        Me.btnpetshop.Size = New System.Drawing.Size(65, 80)
        Me.btnpetshop.TabIndex = 16
        Me.btnpetshop.Text = "Pet Shop"
        Me.btnpetshop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnpetshop.UseVisualStyleBackColor = True
        '
        'btnAuxAnam
        '
        Me.btnAuxAnam.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuxAnam.Image = Global.Velneza.My.Resources.Resources.auxiliar
        Me.btnAuxAnam.Location = New System.Drawing.Point(432, 3)
        Me.btnAuxAnam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAuxAnam.Name = "btnAuxAnam"
        Me.btnAuxAnam.Size = New System.Drawing.Size(65, 80)
        Me.btnAuxAnam.TabIndex = 15
        Me.btnAuxAnam.Text = "Anam."
        Me.btnAuxAnam.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAuxAnam.UseVisualStyleBackColor = True
        '
        'btnRecRapida
        '
        Me.btnRecRapida.Image = Global.Velneza.My.Resources.Resources.raioG1
        Me.btnRecRapida.Location = New System.Drawing.Point(225, 1)
        Me.btnRecRapida.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRecRapida.Name = "btnRecRapida"
        Me.btnRecRapida.Size = New System.Drawing.Size(65, 80)
        Me.btnRecRapida.TabIndex = 12
        Me.btnRecRapida.Text = "Rec. Ráp."
        Me.btnRecRapida.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnRecRapida.UseVisualStyleBackColor = True
        '
        'btnDoses
        '
        Me.btnDoses.Image = Global.Velneza.My.Resources.Resources.gota_dagua
        Me.btnDoses.Location = New System.Drawing.Point(152, 2)
        Me.btnDoses.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDoses.Name = "btnDoses"
        Me.btnDoses.Size = New System.Drawing.Size(65, 80)
        Me.btnDoses.TabIndex = 11
        Me.btnDoses.Text = "Doses"
        Me.btnDoses.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDoses.UseVisualStyleBackColor = True
        '
        'btnmedicamentos
        '
        Me.btnmedicamentos.Image = Global.Velneza.My.Resources.Resources.medicamentos
        Me.btnmedicamentos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnmedicamentos.Location = New System.Drawing.Point(79, 2)
        Me.btnmedicamentos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnmedicamentos.Name = "btnmedicamentos"
        Me.btnmedicamentos.Size = New System.Drawing.Size(65, 80)
        Me.btnmedicamentos.TabIndex = 10
        Me.btnmedicamentos.Text = "Medic."
        Me.btnmedicamentos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnmedicamentos.UseVisualStyleBackColor = True
        '
        'TextBoxNomeCompleto
        '
        Me.TextBoxNomeCompleto.Enabled = False
        Me.TextBoxNomeCompleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNomeCompleto.Location = New System.Drawing.Point(119, 120)
        Me.TextBoxNomeCompleto.Name = "TextBoxNomeCompleto"
        Me.TextBoxNomeCompleto.Size = New System.Drawing.Size(456, 26)
        Me.TextBoxNomeCompleto.TabIndex = 54
        '
        'LabelAnimal
        '
        Me.LabelAnimal.AutoSize = True
        Me.LabelAnimal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnimal.Location = New System.Drawing.Point(626, 123)
        Me.LabelAnimal.Name = "LabelAnimal"
        Me.LabelAnimal.Size = New System.Drawing.Size(44, 13)
        Me.LabelAnimal.TabIndex = 180
        Me.LabelAnimal.Text = "Animal"
        '
        'FormCadastroAnimais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1102, 603)
        Me.Controls.Add(Me.LabelAnimal)
        Me.Controls.Add(Me.btnAlterarProp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAdicionar)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControlanimais)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TextBoxNomeCompleto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormCadastroAnimais"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro - Animais"
        Me.TabPageAnamnese.ResumeLayout(False)
        Me.TabPageAnamnese.PerformLayout()
        CType(Me.DataGridViewRelatVac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageVacinas.ResumeLayout(False)
        Me.TabPageVacinas.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridViewHotel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageHotel.ResumeLayout(False)
        Me.TabControlanimais.ResumeLayout(False)
        Me.TabPageAnimal.ResumeLayout(False)
        Me.TabPageAnimal.PerformLayout()
        CType(Me.FotoAnimalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAtendimentos.ResumeLayout(False)
        Me.TabPageAtendimentos.PerformLayout()
        CType(Me.DataGridViewHoraMarcada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTosa.ResumeLayout(False)
        CType(Me.DataGridViewTosa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAnexos.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPageContab.ResumeLayout(False)
        Me.TabPageContab.PerformLayout()
        CType(Me.DataGridViewContasReceber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewRelatFinanc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
