<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnHotelExcel As Button
    Friend WithEvents RelatorioClinicoTextBox As TextBox
    Friend WithEvents TabPageAnamnese As TabPage
    Friend WithEvents DataGridViewRelatVac As DataGridView
    Friend WithEvents VacinaAplicadaDomicilioCheckBox As CheckBox
    Friend WithEvents DataDaProximaVacina1TextBox As TextBox
    Friend WithEvents ProximaVacina1ComboBox As ComboBox
    Friend WithEvents UltimaVacina1ComboBox As ComboBox
    Friend WithEvents DataDaUltimaVacina1TextBox As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataDaProximaVacina2TextBox As TextBox
    Friend WithEvents ProximaVacina2ComboBox As ComboBox
    Friend WithEvents UltimaVacina2ComboBox As ComboBox
    Friend WithEvents DataDaUltimaVacina2TextBox As TextBox
    Friend WithEvents ButtonVacExcluir As Button
    Friend WithEvents ButtonVacAdicionar As Button
    Friend WithEvents ButtonVacAplicEditar As Button
    Friend WithEvents TabPageVacinas As TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHotelExcluir As System.Windows.Forms.Button
    Friend WithEvents btnHotelAdicionar As System.Windows.Forms.Button
    Friend WithEvents btnHotelEditar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewHotel As System.Windows.Forms.DataGridView
    Friend WithEvents btnTosaExcel As System.Windows.Forms.Button
    Friend WithEvents btnTosaExcluir As System.Windows.Forms.Button
    Friend WithEvents btnTosaCadastrar As Button
    Friend WithEvents TabPageHotel As TabPage
    Friend WithEvents btnAlterarProp As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents TabControlanimais As System.Windows.Forms.TabControl
    Friend WithEvents TabPageAnimal As System.Windows.Forms.TabPage
    Friend WithEvents btnCastracoes As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents SuperficieCorporeaTextBox As TextBox
    Friend WithEvents txtIdade As TextBox
    Friend WithEvents NomeAnimalTextBox As TextBox
    Friend WithEvents SexoTextBox As TextBox
    Friend WithEvents NascDiaTextBox As TextBox
    Friend WithEvents NascMesTextBox As TextBox
    Friend WithEvents NascAnoTextBox As TextBox
    Friend WithEvents PesoTextBox As TextBox
    Friend WithEvents IdentificacaoTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents EspecieComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbAnos As Windows.Forms.ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FotoAnimalComboBox As Windows.Forms.ComboBox
    Friend WithEvents PelagemComboBox As Windows.Forms.ComboBox
    Friend WithEvents ObitoCheckBox As Windows.Forms.CheckBox
    Friend WithEvents RacaComboBox As Windows.Forms.ComboBox
    Friend WithEvents FotoAnimalPictureBox As Windows.Forms.PictureBox
    Friend WithEvents TabPageTosa As System.Windows.Forms.TabPage
    Friend WithEvents btnTosaEditar As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTosa As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageAnexos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnVisualizarImpresso As System.Windows.Forms.Button
    Friend WithEvents ComboBoxImpressos As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExcluirImagem As System.Windows.Forms.Button
    Friend WithEvents btnInserirImagem As System.Windows.Forms.Button
    Friend WithEvents btnVisualizarImagem As System.Windows.Forms.Button
    Friend WithEvents ComboBoxImagens As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnExcluirAnexo As System.Windows.Forms.Button
    Friend WithEvents btnInserirAnexo As System.Windows.Forms.Button
    Friend WithEvents BtnVisualizarAnexo As System.Windows.Forms.Button
    Friend WithEvents ComboBoxAnexos As System.Windows.Forms.ComboBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnProp As Button
    Friend WithEvents btnTabHonor As Button
    Friend WithEvents btnEmailVac As Button
    Friend WithEvents btnPreencCartVac As Button
    Friend WithEvents btnManual As Button
    Friend WithEvents btnExLab As Button
    Friend WithEvents btnpetshop As Button
    Friend WithEvents btnAuxAnam As Button
    Friend WithEvents btnRecRapida As Button
    Friend WithEvents btnDoses As Button
    Friend WithEvents btnmedicamentos As Button
    Friend WithEvents TextBoxNomeCompleto As TextBox
    Friend WithEvents TabPageAtendimentos As TabPage
    Friend WithEvents btnHoraMarcadaExcluir As Button
    Friend WithEvents btnHoraMarcadaAgendar As Button
    Friend WithEvents btnHoraMarcadaEditar As Button
    Friend WithEvents DataGridViewHoraMarcada As DataGridView
    Friend WithEvents Label7 As Label
    Friend WithEvents btnDieta As Button
    Friend WithEvents btnEstudos As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents BtnReceitas As Button
    Friend WithEvents TabPageContab As TabPage
    Friend WithEvents Label11 As Label
    Friend WithEvents btnExcelContasRec As Button
    Friend WithEvents btnEcluirContasRec As Button
    Friend WithEvents btnAdicionarContasRec As Button
    Friend WithEvents btnEditarContasRec As Button
    Friend WithEvents DataGridViewContasReceber As DataGridView
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents btnExcelLivroCaixa As Button
    Friend WithEvents ButtonExcluiLivroCaixa As Button
    Friend WithEvents ButtonCadastraLivroCaixa As Button
    Friend WithEvents ButtonEditaLivroCaixa As Button
    Friend WithEvents DataGridViewRelatFinanc As System.Windows.Forms.DataGridView
    Friend WithEvents ConvenioComboBox As ComboBox
    Friend WithEvents VeterinarioComboBox As ComboBox
    Friend WithEvents RelatFinanceiroTextBox As TextBox
    Friend WithEvents BtnCalendario1 As Button
    Friend WithEvents BtnCalendario2 As Button
    Friend WithEvents LabelAnimal As Label

    ''' <summary>
    ''' Both ids are kept as text, and the code tests them with Val(x) &gt; 0. Empty, "0" or
    ''' non-numeric text means there is no saved record yet. After an insert, id_Animal takes the
    ''' value of BD.UltimoId(), and btnAdicionar_Click sets it back to "0".
    ''' </summary>
    Dim id_Animal, id_Cliente As String
    ''' <summary>
    ''' Holds "Pergunta" from the constructor, "SalvarESair" from btnFechar or "NaoGravar" from
    ''' btnCancelar. FormClosing only acts on the first two, so "NaoGravar" closes the form without
    ''' saving.
    ''' </summary>
    Dim Acao As String
    ''' <summary>
    ''' Set in the constructor before Load runs, because Load and every save and date conversion
    ''' below call through it.
    ''' </summary>
    Dim r As ClasseRotinas
    Dim JaCarregadoAnexos As Boolean 'var criada pq qdo abre a form nao carrega anexos
    Dim xUsuario As String

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist. The ids are only stored here
    ''' and read later by Load. Acao starts as "Pergunta", so closing the window any way other than
    ''' the two buttons asks whether to save.
    ''' </summary>
    Sub New(ByVal xId_Animal As String, ByVal xId_Cliente As String)
        ' This call is required by the designer.
        InitializeComponent()
        id_Animal = xId_Animal
        id_Cliente = xId_Cliente
        Acao = "Pergunta"
        r = New ClasseRotinas
    End Sub

    ''' <summary>
    ''' The lists are filled first, then the owner's fields, then the animal's fields, and the two
    ''' grids last. The grids use the ids as they stand, so for a new animal the vaccine query runs
    ''' with the current non-positive id.
    ''' </summary>
    Private Sub FormCadastroAnimais_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregaLista(EspecieComboBox, "racas", "Especie")
        ' The same "vacinas" list is loaded into each of the four vaccine combos through separate
        ' CarregaLista calls.
        For Each Vacinas As ComboBox In {UltimaVacina1ComboBox, ProximaVacina1ComboBox, UltimaVacina2ComboBox, ProximaVacina2ComboBox}
            CarregaLista(Vacinas, "vacinas", "Vacina")
        Next
        CarregaLista(ComboBoxImpressos, "impressos", "nome")
        ' Val gives 0 for empty or non-numeric text, so a form opened without an owner leaves the
        ' owner name and financial report blank.
        If Val(id_Cliente) > 0 Then
            Dim c As New ClasseClientes(id_Cliente)
            TextBoxNomeCompleto.Text = c.nomecompleto
            RelatFinanceiroTextBox.Text = c.relatfinanceiro
        End If
        If Val(id_Animal) > 0 Then
            Dim a As New ClasseAnimais(id_Animal)
            NomeAnimalTextBox.Text = a.nomeanimal
            IdentificacaoTextBox.Text = a.identificacao
            EspecieComboBox.Text = a.especie
            RacaComboBox.Text = a.raca
            PelagemComboBox.Text = a.pelagem
            SexoTextBox.Text = a.sexo
            PesoTextBox.Text = a.peso
            NascDiaTextBox.Text = a.nascdia
            NascMesTextBox.Text = a.nascmes
            NascAnoTextBox.Text = a.nascano
            ' The flags are stored as "S" or "N". Any stored value other than "S" shows as
            ' unchecked, and SalvarAlteracoes writes "S" or "N" back.
            ObitoCheckBox.Checked = (a.obito = "S")
            FotoAnimalComboBox.Text = a.fotoanimal
            RelatorioClinicoTextBox.Text = a.relatorioclinico
            UltimaVacina1ComboBox.Text = a.ultimavacina1
            ProximaVacina1ComboBox.Text = a.proximavacina1
            ' The stored vaccine dates go through r.DesinverteData for display. On save they
            ' return through DataParaGravar, which calls r.DataInvertida, so text typed here is
            ' what gets converted back.
            DataDaUltimaVacina1TextBox.Text = r.DesinverteData(a.datadaultimavacina1)
            DataDaProximaVacina1TextBox.Text = r.DesinverteData(a.datadaproximavacina1)
            UltimaVacina2ComboBox.Text = a.ultimavacina2
            ProximaVacina2ComboBox.Text = a.proximavacina2
            DataDaUltimaVacina2TextBox.Text = r.DesinverteData(a.datadaultimavacina2)
            DataDaProximaVacina2TextBox.Text = r.DesinverteData(a.datadaproximavacina2)
            VacinaAplicadaDomicilioCheckBox.Checked = (a.vacinaaplicadadomicilio = "S")
        End If
        CarregaTabelaVacAplic()
        CarregaTabelaRelatFinanc()
    End Sub

    ''' <summary>
    ''' Items are appended and the combo is never cleared, so calling this twice on one combo lists
    ''' each entry twice. The Nothing check skips the empty tail that the existing comment
    ''' describes.
    ''' </summary>
    Private Sub CarregaLista(Combo As ComboBox, Pasta As String, Campo As String)
        'o vetor termina em posições vazias
        For Each Item As String In r.CriaVetorCampo(Pasta, Campo, True)
            If Item IsNot Nothing Then Combo.Items.Add(Item)
        Next
    End Sub

    ''' <summary>
    ''' Chooses insert or update, checks permission for inserts, builds one SQL statement from the
    ''' column list, and binds parameters. It then writes the owner's financial report and records
    ''' the vaccine. The return value reflects only the animal row; the later clientes update does
    ''' not change it.
    ''' </summary>
    Private Function SalvarAlteracoes(aviso As Boolean) As Boolean
        'aviso quando verdadeiro mostra avisos de sucesso no salvamento
        Dim salvou As Boolean = False
        Dim Operacao As String = "ADICIONAR"
        If Val(id_Animal) > 0 Then Operacao = "EDITAR"
        ' The permission check covers additions only. On refusal it returns False without a
        ' message, so a close that tries to save is cancelled by FormClosing.
        If Operacao = "ADICIONAR" AndAlso Not r.PodeCadastrar("animais") Then Return False

        ' Each name serves as the column name and, with "@" in front, as the parameter name.
        ' Valores must hold the matching value at the same index, so a field added to one array
        ' needs its entry at the same position in the other.
        Dim Campos() As String = {"NomeCompleto", "NomeAnimal", "Sexo", "NascDia", "NascMes", "NascAno", "Especie", "Raca",
            "Codigo_Raca", "Peso", "Pelagem", "Identificacao", "DataAlteracao", "RelatorioClinico", "UltimaVacina1",
            "ProximaVacina1", "DataDaUltimaVacina1", "DataDaProximaVacina1", "UltimaVacina2", "ProximaVacina2",
            "DataDaUltimaVacina2", "DataDaProximaVacina2", "VacinaAplicadaDomicilio", "Obito", "FotoAnimal"}
        ' Every date field passes through DataParaGravar, so text that is not a date is saved as
        ' an empty string. DataAlteracao is always today's date. Codigo_Raca is looked up from the
        ' species and breed text, and the IIf results become "S" or "N" strings.
        Dim Valores() As String = {TextBoxNomeCompleto.Text, NomeAnimalTextBox.Text, SexoTextBox.Text, NascDiaTextBox.Text,
            NascMesTextBox.Text, NascAnoTextBox.Text, EspecieComboBox.Text, RacaComboBox.Text,
            r.RetornaId_Raca(EspecieComboBox.Text, RacaComboBox.Text), PesoTextBox.Text, PelagemComboBox.Text,
            IdentificacaoTextBox.Text, r.DataInvertida(Today, False), RelatorioClinicoTextBox.Text, UltimaVacina1ComboBox.Text,
            ProximaVacina1ComboBox.Text, DataParaGravar(DataDaUltimaVacina1TextBox.Text), DataParaGravar(DataDaProximaVacina1TextBox.Text),
            UltimaVacina2ComboBox.Text, ProximaVacina2ComboBox.Text, DataParaGravar(DataDaUltimaVacina2TextBox.Text),
            DataParaGravar(DataDaProximaVacina2TextBox.Text), IIf(VacinaAplicadaDomicilioCheckBox.Checked, "S", "N"),
            IIf(ObitoCheckBox.Checked, "S", "N"), FotoAnimalComboBox.Text}

        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        If Operacao = "EDITAR" Then
            ' This produces "UPDATE animais SET NomeCompleto = @NomeCompleto, NomeAnimal =
            ' @NomeAnimal, ... WHERE ...", which carries all 25 columns of Campos.
            BD.ComandoSQL = "UPDATE animais SET " & String.Join(", ", Campos.Select(Function(c) c & " = @" & c)) &
                            " WHERE id_assinante = @id_assinante AND Codigo_Animal = @Codigo_Animal"
        Else
            ' The literal "@" before the join prefixes the first name, and the ", @" separator
            ' prefixes the rest. The result is "VALUES (@id_assinante, @Codigo_Proprietario,
            ' @NomeCompleto, @NomeAnimal, ...)".
            BD.ComandoSQL = "INSERT INTO animais (id_assinante, Codigo_Proprietario, " & String.Join(", ", Campos) &
                            ") VALUES (@id_assinante, @Codigo_Proprietario, @" & String.Join(", @", Campos) & ")"
        End If
        ' All three key parameters are added in both cases. INSERT does not name @Codigo_Animal,
        ' and UPDATE does not name @Codigo_Proprietario, so an edit never changes the animal's
        ' owner. The same order of steps is repeated for the clientes statement below: set
        ' ComandoSQL, call CriaComandoSQL, then add the parameters.
        BD.CriaComandoSQL()
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Proprietario", id_Cliente)
        BD.AdicionaParametros("@Codigo_Animal", id_Animal)
        For i As Integer = 0 To Campos.Length - 1
            BD.AdicionaParametros("@" & Campos(i), Valores(i))
        Next
        ' Storing the new id makes any later save of this form an UPDATE of the same row. For
        ' example, Salvar followed by Fechar inserts once and then updates.
        If BD.ExecutaSQL() Then
            'Pegar codigo gerado para o animal adicionado
            If Operacao = "ADICIONAR" Then id_Animal = BD.UltimoId()
            If aviso Then MsgBox(IIf(Operacao = "ADICIONAR", "Registro adicionado com sucesso", "Registro editado com sucesso"), , "Animais - Cadastro")
            salvou = True
        Else
            MsgBox("Falha ao executar comando.")
        End If
        ' The financial report (pet shop sales and notes) is kept in the owner's record.
        If salvou Then
            ' This runs on the same open BD after the animal row succeeds. Its result is not
            ' checked.
            BD.ComandoSQL = "UPDATE clientes SET RelatFinanceiro = @RelatFinanceiro WHERE id_assinante = @id_assinante AND Codigo_Proprietario = @Codigo_Proprietario"
            BD.CriaComandoSQL()
            BD.AdicionaParametros("@RelatFinanceiro", RelatFinanceiroTextBox.Text)
            BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
            BD.AdicionaParametros("@Codigo_Proprietario", id_Cliente)
            BD.ExecutaSQL()
        End If
        BD.Fechar()

        'vacina aplicada hoje vai para vacinas aplicadas
        If salvou AndAlso Not JaGravadaAplicVac() Then CadastraVacina()

        ' Callers act on this value. btnAdicionar clears the form only on True, and FormClosing
        ' cancels the close on False.
        Return salvou
    End Function

    ''' <summary>
    ''' Uses IsDate under the current culture. Text such as "abc" or a blank box gives "", while a
    ''' parseable date is converted by r.DataInvertida with False.
    ''' </summary>
    Private Function DataParaGravar(Data As String) As String
        Return If(IsDate(Data), r.DataInvertida(Data, False), "")
    End Function

    Private Function RetornaTabela(SQL As String, Codigo As String) As DataTable
        'tabela do assinante filtrada pelo código (@Codigo) do animal ou do cliente
        Return New ClasseBancoDados("").RetornaTableDoAssinante(SQL, "@Codigo", Codigo)
    End Function

    ''' <summary>
    ''' Rows are sorted by the stored date and shown as dd/mm/yyyy. Codigo_VacinaAplicada travels
    ''' with each row as its key.
    ''' </summary>
    Private Sub CarregaTabelaVacAplic()
        DataGridViewRelatVac.DataSource = RetornaTabela("SELECT DATE_FORMAT(v.Data,'%d/%m/%Y') AS Data, v.VacinaAplicada AS Vacina, v.Codigo_VacinaAplicada " &
            "FROM vacinasaplicadas AS v WHERE v.id_assinante = @id_assinante AND v.Codigo_Animal = @Codigo ORDER BY v.Data", id_Animal)
    End Sub

    ''' <summary>
    ''' This filters by owner rather than by animal, so every cash-book entry of the owner appears
    ''' for each of the owner's animals. The aliases become the grid column headers.
    ''' </summary>
    Private Sub CarregaTabelaRelatFinanc()
        DataGridViewRelatFinanc.DataSource = RetornaTabela("SELECT DATE_FORMAT(l.Data,'%d/%m/%Y') AS Data, l.Entrada, l.Saida AS Saída, l.Referente, " &
            "l.FormaDePgto AS Forma, l.Codigo_Referente FROM livrocaixa AS l " &
            "WHERE l.id_assinante = @id_assinante AND l.Codigo_Proprietario = @Codigo ORDER BY l.Data", id_Cliente)
    End Sub

    ''' <summary>
    ''' campo is typed As Object, so .Text is resolved at run time on whatever control is passed in.
    ''' For example, "d'água" becomes "dágua", and double quotes are removed the same way.
    ''' </summary>
    Private Sub SanitizarString(texto As String, campo As Object)
        'retira as aspas que FormCadanimais2_KeyPress recusa
        campo.Text = texto.Replace("'", "").Replace("""", "")
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        SalvarAlteracoes(True)
    End Sub

    ''' <summary>
    ''' Saves without a success message. On success, resetting the id to "0" makes the next save an
    ''' INSERT. The financial grid is not reloaded because it belongs to the owner, who has not
    ''' changed, whereas the vaccine grid is reloaded for the blank animal.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        If SalvarAlteracoes(False) Then
            id_Animal = "0"
            ' The owner's report, just saved with the owner, stays for the owner's next animal.
            Dim RelatFinanceiro As String = RelatFinanceiroTextBox.Text
            r.LimparCampos(TabControlanimais)
            RelatFinanceiroTextBox.Text = RelatFinanceiro
            ' Both checkboxes are cleared explicitly after LimparCampos.
            ObitoCheckBox.Checked = False
            VacinaAplicadaDomicilioCheckBox.Checked = False
            CarregaTabelaVacAplic()
            TabControlanimais.SelectedIndex = 0
            NomeAnimalTextBox.Focus()
        Else
            MsgBox("Erro ao salvar o registro atual.")
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which saves without asking. If the save fails, the close is
    ''' cancelled but Acao stays "SalvarESair", so closing with the window's X then saves again
    ''' without the question.
    ''' </summary>
    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Acao = "SalvarESair"
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Acao = "NaoGravar"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Answering No under "Pergunta" closes without saving. Only a failed save cancels the close.
    ''' </summary>
    Private Sub FormCadastroAnimais_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Perguntar se houve alteração
        If Acao = "Pergunta" Then
            If vbYes = MsgBox("Salvar alterações?", vbYesNo, "Animais - Cadastro") Then
                If Not SalvarAlteracoes(True) Then e.Cancel = True
            End If
            'Salvar sem questionar
        ElseIf Acao = "SalvarESair" Then
            If Not SalvarAlteracoes(False) Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The dialog is modal, so xData is read after the user closes it and before Dispose. An empty
    ''' value means no date was chosen and leaves the field unchanged. Only the next date of vaccine
    ''' 1 is filled by this button.
    ''' </summary>
    Private Sub BtnCalendario1_Click(sender As Object, e As EventArgs) Handles BtnCalendario1.Click
        Dim FormDtRetorno As New FormRetornaData
        FormDtRetorno.ShowDialog()
        Dim sDataFeriado As String = FormDtRetorno.xData
        FormDtRetorno.Dispose()
        If sDataFeriado.Length > 0 Then DataDaProximaVacina1TextBox.Text = Feriado(sDataFeriado)
    End Sub

    Private Sub btnEmailVac_Click(sender As Object, e As EventArgs) Handles btnEmailVac.Click
        EmailVacinas()
    End Sub

    Private Sub btnpetshop_Click(sender As Object, e As EventArgs) Handles btnpetshop.Click
        Vender()
    End Sub

    ''' <summary>
    ''' The form is shown modeless and receives the id as it stands when the button is clicked. For
    ''' an unsaved animal that is the non-positive id.
    ''' </summary>
    Private Sub btnRecRapida_Click(sender As Object, e As EventArgs) Handles btnRecRapida.Click
        Dim FRecRapida As New FormRecRapida(id_Animal)
        FRecRapida.Show()
    End Sub

    Private Sub btnPreencCartVac_Click(sender As Object, e As EventArgs) Handles btnPreencCartVac.Click
        ' Mono's preview draws the page with the paper's width and height and does not turn it: while it is
        ' open, the paper of PrintDocument1_QueryPageSettings is given already turned.
        Dim Deitar As Printing.QueryPageSettingsEventHandler = Sub(s, p) If p.PageSettings.Landscape Then _
            p.PageSettings.PaperSize = New Printing.PaperSize(p.PageSettings.PaperSize.PaperName, p.PageSettings.PaperSize.Height, p.PageSettings.PaperSize.Width)
        ' The handler is attached only for this preview and removed once ShowDialog returns, so
        ' other printing of PrintDocument1 gets the paper unchanged. A landscape page of width 850
        ' and height 1100 is handed over as width 1100 and height 850, keeping its paper name.
        AddHandler PrintDocument1.QueryPageSettings, Deitar
        PrintPreviewDialog1.ShowDialog()
        RemoveHandler PrintDocument1.QueryPageSettings, Deitar
    End Sub

    Private Sub btnVisualizarImpresso_Click(sender As Object, e As EventArgs) Handles btnVisualizarImpresso.Click
        ' Uses the printout name currently selected in ComboBoxImpressos and the current animal
        ' id.
        Dim Impresso As New ClasseVisualizarImpPadrao(id_Animal, ComboBoxImpressos.Text)
        Impresso.VisualizarImpresso()
    End Sub

    Private Sub BtnVisualizarAnexo_Click(sender As Object, e As EventArgs) Handles BtnVisualizarAnexo.Click
        VisualizarAnexo()
    End Sub

    Private Sub btnInserirAnexo_Click(sender As Object, e As EventArgs) Handles btnInserirAnexo.Click
        InserirAnexo()
    End Sub

    Private Sub btnExcluirAnexo_Click(sender As Object, e As EventArgs) Handles btnExcluirAnexo.Click
        ExcluirAnexo()
    End Sub

    Private Sub ButtonCadastraLivroCaixa_Click(sender As Object, e As EventArgs) Handles ButtonCadastraLivroCaixa.Click
        ' "0" opens a blank entry for this owner. The grid is reloaded after the modal dialog
        ' closes, whether or not anything was saved.
        Dim FLivroCaixa As New FormCadastroLivroCaixa("0", id_Cliente)
        FLivroCaixa.ShowDialog()
        FLivroCaixa.Dispose()
        CarregaTabelaRelatFinanc()
    End Sub
End Class
