''' <summary>
''' Drives the animal form against the test database. Each test inserts its own owner and animal
''' rows, opens the form without blocking, sets controls or raises their events, then checks the
''' controls, the MySQL rows and the files written under Arquivos beside the program's assembly
''' (Pasta). Every click that can open a modal window runs inside Modais.Executar, which answers
''' those windows with the given steps and returns the texts of their message boxes. Keystrokes go
''' in through Tecla or Digitar, and other user events through Disparar, all by reflection into
''' protected WinForms members. Banco.Abertos reads back what the program passed to the file opener.
''' </summary>
Public Class TestesAnimais

    ' Where the program writes Arquivos\... (its own folder; My.Application.Info is left alone: its
    ' assembly is fixed by the first caller).
    Private ReadOnly Pasta As String = Path.GetDirectoryName(GetType(FormCadastroAnimais).Assembly.Location)

    ''' <summary>
    ''' Shared across the instances xUnit creates, one per test, so the ThreadException handler is
    ''' attached only once per run.
    ''' </summary>
    Private Shared FalhasImpressas As Boolean

    Public Sub New()
        ' Preparar does its work only on its first call, so later tests see rows left by earlier
        ' ones; each test therefore makes its own owner and animal.
        Banco.Preparar()
        ' An exception in an event handler would open Mono's modal error window and stop the run:
        ' print it instead (the test's assertions then fail).
        If Not FalhasImpressas Then AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine(e.Exception)
        FalhasImpressas = True
    End Sub

    ''' <summary>
    ''' LastInsertedId of the insert, as text, is the new owner's key; 'Ana Lima' and Credito '150'
    ''' are what later asserts read back.
    ''' </summary>
    Private Function NovoCliente() As String
        Return Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Credito, Email) VALUES (1, 'Ana Lima', '150', '')").ToString
    End Function

    Private Function NovoAnimal(cliente As String) As String
        Return Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeCompleto, NomeAnimal, Especie, Raca, Sexo, Peso, " &
            "UltimaVacina1, DataDaUltimaVacina1) VALUES (1, @p0, 'Ana Lima', 'BIDU', 'CANINA', 'Poodle', 'M', '10', 'V10', '20240108')", cliente).ToString
    End Function

    ''' <summary>Opens the tab of attachments and printed documents, with the folders an installation ships.</summary>
    Private Sub AbaAnexos(f As FormCadastroAnimais)
        ' The folders are created before the tab is shown, so the tab finds them on a fresh output
        ' folder.
        For Each p In {"Anexos", "Impressos"}
            Directory.CreateDirectory(Path.Combine(Pasta, "Arquivos", p))
        Next
        ' The tab change runs inside Modais.Executar, so any message box it raises is answered OK
        ' instead of stopping the test.
        Modais.Executar(Sub() f.TabControlanimais.SelectedTab = f.TabPageAnexos)
    End Sub

    Private Function Abrir(animal As String, cliente As String) As FormCadastroAnimais
        Dim f As New FormCadastroAnimais(animal, cliente)
        ' Show, not ShowDialog, so the call returns and the test can drive the form; the caller
        ' disposes it, mostly through Using.
        f.Show()
        Return f
    End Function

    ''' <summary>Raises a control's protected On... event method, as a user's action would.</summary>
    Private Shared Sub Disparar(c As Control, metodo As String, e As EventArgs)
        ' The On... method is looked up by name and by the runtime type of e, so
        ' OnMouseDoubleClick is found with a MouseEventArgs and OnDoubleClick or OnLeave with
        ' EventArgs.Empty.
        c.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Types a character as the system delivers it (to the form first, as it has KeyPreview, then to the control); returns what is left of it.</summary>
    Friend Shared Function Tecla(c As Control, k As Char) As Char
        ' &H102 is WM_CHAR, which carries the typed character in WParam; reading c.Handle creates
        ' the control's window if it has none yet.
        Dim m As Object() = {Message.Create(c.Handle, &H102, New IntPtr(AscW(k)), IntPtr.Zero)}
        GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, m)
        ' Invoke copies the ByRef Message back into m(0), so a handler that replaced the character
        ' shows up in WParam; the tests read ChrW(0) as a key that was refused.
        Return ChrW(CType(m(0), Message).WParam.ToInt32)
    End Function

    ''' <summary>Types text as the system delivers it: each character to the control's window procedure.</summary>
    Private Shared Sub Digitar(c As Control, texto As String)
        For Each k In texto
            ' Unlike Tecla, WndProc gives the character the control's full handling, so the typed
            ' text reaches the box as typing would.
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, &H102, New IntPtr(AscW(k)), IntPtr.Zero)})
        Next
    End Sub

    <Fact>
    Public Sub A1_AbreAlteraSalvaCancelaESalvaESai()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Dim f = Abrir(animal, cliente)
        Assert.Equal("BIDU", f.NomeAnimalTextBox.Text)
        Assert.Equal("Ana Lima", f.TextBoxNomeCompleto.Text)
        ' The date stored as 20240108 is shown as 08/01/2024.
        Assert.Equal("08/01/2024", f.DataDaUltimaVacina1TextBox.Text)
        Assert.Equal("Poodle", f.RacaComboBox.Text)
        f.NomeAnimalTextBox.Text = "REX"
        f.DataDaProximaVacina1TextBox.Text = "05/02/2024"
        ' Exactly one message box, which Modais answers OK, confirms the save.
        Assert.Equal({"Animais - Cadastro: Registro editado com sucesso"}, Modais.Executar(Sub() f.btnSalvar.PerformClick()))
        Assert.Equal("REX", Banco.Valor("SELECT NomeAnimal FROM animais WHERE Codigo_Animal = @p0", animal))
        ' The typed 05/02/2024 is stored back as 20240205.
        Assert.Equal("20240205", Banco.Valor("SELECT DataDaProximaVacina1 FROM animais WHERE Codigo_Animal = @p0", animal))
        f.PesoTextBox.Text = "12"
        ' No message box at all: Cancelar closes and disposes the form without saving, so Peso
        ' stays 10.
        Assert.Empty(Modais.Executar(Sub() f.btnCancelar.PerformClick()))
        Assert.True(f.IsDisposed)
        Assert.Equal("10", Banco.Valor("SELECT Peso FROM animais WHERE Codigo_Animal = @p0", animal))
        f = Abrir(animal, cliente)
        f.PesoTextBox.Text = "12"
        ' Fechar also closes without asking, but it saves first, so the 12 reaches the row.
        Assert.Empty(Modais.Executar(Sub() f.btnFechar.PerformClick()))
        Assert.True(f.IsDisposed)
        Assert.Equal("12", Banco.Valor("SELECT Peso FROM animais WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub NovoAnimal_LimiteDaDemonstracaoAvisaESalvarEAdicionarLimpaOsCampos()
        Dim cliente = NovoCliente()
        ' Code "0" opens the form for a new animal of this owner.
        Using f = Abrir("0", cliente)
            Assert.Equal("", f.UltimaVacina1ComboBox.Text)
            f.NomeAnimalTextBox.Text = "MIMI"
            f.EspecieComboBox.Text = "FELINA"
            f.RelatFinanceiroTextBox.Text = "NOTA DO PROPRIETARIO"
            ' btnAdicionar saves and raises a single message, the record count against the 100
            ' records allowed. It then clears the animal's fields but keeps the owner's.
            Dim msgs = Modais.Executar(Sub() f.btnAdicionar.PerformClick())
            Assert.Single(msgs)
            Assert.Matches("Cadastro n° \d+ de 100 registros permitidos", msgs(0))
            Assert.Equal("", f.NomeAnimalTextBox.Text)
            Assert.Equal("Ana Lima", f.TextBoxNomeCompleto.Text)
            f.txtIdade.Text = "3"
            ' Enter in txtIdade turns an age in years into a birth date: 3 years is expected as 3
            ' × 365 = 1095 days before today, written without leading zeros.
            Tecla(f.txtIdade, ChrW(Keys.Enter))
            Assert.Equal(Today.AddDays(-1095).ToString("d/M/yyyy"), String.Join("/", f.NascDiaTextBox.Text, f.NascMesTextBox.Text, f.NascAnoTextBox.Text))
            ' The next animal is the same owner's: the owner's report stays, as saved.
            Assert.Equal("NOTA DO PROPRIETARIO", f.RelatFinanceiroTextBox.Text)
        End Using
        Assert.Equal("FELINA", Banco.Valor("SELECT Especie FROM animais WHERE NomeAnimal = 'MIMI' AND Codigo_Proprietario = @p0", cliente))
    End Sub

    <Fact>
    Public Sub A2_IdadeNascimentoSuperficieRacasEFiltros()
        Dim cliente = NovoCliente()
        Using f = Abrir(NovoAnimal(cliente), cliente)
            ' The comma is the decimal separator. 2,5 × 365 = 912.5, and the test expects 912 days
            ' back, with the age text left as typed.
            f.txtIdade.Text = "2,5"
            Tecla(f.txtIdade, ChrW(Keys.Enter))
            Dim nasc = Today.AddDays(-912)
            Assert.Equal({nasc.Day.ToString, nasc.Month.ToString, nasc.Year.ToString}, {f.NascDiaTextBox.Text, f.NascMesTextBox.Text, f.NascAnoTextBox.Text})
            Assert.Equal("2,5", f.txtIdade.Text)
            f.PesoTextBox.Text = "10"
            ' The range leaves room for rounding in the body surface that the form derives from a
            ' weight of 10.
            Assert.InRange(CDbl(f.SuperficieCorporeaTextBox.Text), 0.46, 0.48)
            ' Changing the species reloads the breed list with feline breeds only, so Poodle is
            ' gone.
            f.EspecieComboBox.Text = "FELINA"
            Dim racas = f.RacaComboBox.Items.Cast(Of DataRowView).Select(Function(l) l("Text").ToString).ToList
            Assert.Contains("Siamês", racas)
            Assert.DoesNotContain("Poodle", racas)
            ' These keys are refused (ChrW(0)): letters in Peso and in the age, an apostrophe in
            ' the clinical report, and a double quote in the name. An ordinary letter in the name
            ' passes unchanged.
            Assert.Equal(ChrW(0), Tecla(f.PesoTextBox, "a"c))
            Assert.Equal(ChrW(0), Tecla(f.txtIdade, "x"c))
            Assert.Equal(ChrW(0), Tecla(f.RelatorioClinicoTextBox, "'"c))
            Assert.Equal({ChrW(0), "b"c}, {Tecla(f.NomeAnimalTextBox, """"c), Tecla(f.NomeAnimalTextBox, "b"c)})
        End Using
    End Sub

    <Fact>
    Public Sub A2_EspecieERacaDigitadasFicamAoSairDaCaixa()
        Dim cliente = NovoCliente()
        Using f = Abrir("0", cliente)
            ' Each box gets focus before typing, and focus then moves on. Leaving a box is when
            ' the partial text is expected to become a list entry: FEL gives FELINA and Siam gives
            ' Siamês.
            f.EspecieComboBox.Focus()
            Digitar(f.EspecieComboBox, "FEL")
            f.RacaComboBox.Focus()
            f.RacaComboBox.Text = "" ' the first breed, which the change of species shows, is erased
            Digitar(f.RacaComboBox, "Siam")
            f.PelagemComboBox.Focus()
            Assert.Equal({"FELINA", "Siamês"}, {f.EspecieComboBox.Text, f.RacaComboBox.Text})
        End Using
    End Sub

    <Fact>
    Public Sub CalcularIdade_EmAnosMesesEDiasERecusaDataInvalida()
        Dim cliente = NovoCliente()
        Using f = Abrir("0", cliente)
            Dim nasc = Today.AddDays(-730)
            ' Filling the three date parts fills txtIdade in the unit that cmbAnos shows. Indexes
            ' 1 and 2 switch the unit, and the same 730 days read 2,0 years, 24,3 months and 730
            ' days.
            f.NascDiaTextBox.Text = nasc.Day
            f.NascMesTextBox.Text = nasc.Month
            f.NascAnoTextBox.Text = nasc.Year
            Dim idades As New List(Of String) From {f.txtIdade.Text}
            For Each unidade In {1, 2}
                f.cmbAnos.SelectedIndex = unidade
                idades.Add(f.txtIdade.Text)
            Next
            Assert.Equal({"2,0", "24,3", "730"}, idades)
            f.NascDiaTextBox.Text = "31"
            f.NascMesTextBox.Text = "2"
            ' 31/2 is not a valid date. The year completes it, so setting the year raises a single
            ' message, and all four boxes are then cleared.
            Dim msgs = Modais.Executar(Sub() f.NascAnoTextBox.Text = "2020")
            Assert.Single(msgs)
            Assert.EndsWith("A data de nascimento não é valida", msgs(0))
            Assert.Equal({"", "", "", ""}, {f.NascDiaTextBox.Text, f.NascMesTextBox.Text, f.NascAnoTextBox.Text, f.txtIdade.Text})
        End Using
    End Sub

    <Fact>
    Public Sub A3_CalendarioTiraDoDomingoEDoFeriadoBaixadoDoServico()
        ' Deleting the cached 2027 holidays makes the form fetch them from the service again; the
        ' final assert checks that the file was written back.
        Dim cache = Path.Combine(Pasta, "Arquivos", "xml", "2027_feriados.xml")
        File.Delete(cache)
        Dim cliente = NovoCliente()
        Using f = Abrir(NovoAnimal(cliente), cliente)
            f.TabControlanimais.SelectedTab = f.TabPageVacinas
            Dim msgs As New List(Of String)
            ' Each pair is a calendar button and the date to pick in FormRetornaData. 26/12/2027
            ' is a Sunday, so 25/12 is offered, and it is a holiday, so 24/12 follows: two Yes
            ' answers. 26/03/2027 raises only one question, so the second Yes step is never used.
            For Each b In {(f.BtnCalendario1, #12/26/2027#), (f.BtnCalendario2, #3/26/2027#)}
                msgs.AddRange(Modais.Executar(Sub() b.Item1.PerformClick(),
                    Sub(d)
                        CType(d, FormRetornaData).MonthCalendar1.SetDate(b.Item2)
                        CType(d, FormRetornaData).btnOK.PerformClick()
                    End Sub, Modais.Responder(DialogResult.Yes), Modais.Responder(DialogResult.Yes)))
            Next
            Assert.Equal({"26/12/2027 é domingo: Deseja alterá-la para 25/12/2027?", "25/12/2027 é feriado: Deseja alterá-la para 24/12/2027?",
                          "26/03/2027 é feriado: Deseja alterá-la para 25/03/2027?"}, msgs)
            ' The accepted dates land in the next-vaccine boxes.
            Assert.Equal({"24/12/2027", "25/03/2027"}, {f.DataDaProximaVacina1TextBox.Text, f.DataDaProximaVacina2TextBox.Text})
        End Using
        Assert.True(File.Exists(cache))
    End Sub

    <Fact>
    Public Sub ProximaVacinaPorDuploClique_CicloDe14e28DiasSeisMesesEUmAno()
        Dim cliente = NovoCliente()
        Using f = Abrir(NovoAnimal(cliente), cliente)
            Dim datas As New List(Of String)
            For i As Integer = 1 To 5
                ' Each double-click moves the next-vaccine date on from the last vaccine,
                ' 08/01/2024: +14 days gives 22/01, +28 days 05/02, +6 months 08/07, +1 year
                ' 08/01/2025, and the fifth click gives 05/02/2024 again.
                Disparar(f.DataDaProximaVacina1TextBox, "OnDoubleClick", EventArgs.Empty)
                datas.Add(f.DataDaProximaVacina1TextBox.Text)
            Next
            Assert.Equal({"22/01/2024", "05/02/2024", "08/07/2024", "08/01/2025", "05/02/2024"}, datas)
        End Using
    End Sub

    <Fact>
    Public Sub A4_VacinaAplicadaAdicionadaEditadaEExcluida()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Using f = Abrir(animal, cliente)
            f.TabControlanimais.SelectedTab = f.TabPageVacinas
            Modais.Executar(Sub() f.ButtonVacAdicionar.PerformClick(),
                Sub(v)
                    ' The add dialog opens with the animal's last vaccine, V10, already chosen.
                    ' Its btnFechar saves the entry and closes the dialog.
                    Assert.Equal("V10", CType(v, FormCadastroVacAplic).VacinaComboBox.Text)
                    CType(v, FormCadastroVacAplic).DataTextBox.Text = "09/01/2024"
                    CType(v, FormCadastroVacAplic).btnFechar.PerformClick()
                End Sub)
            ' Editing and deleting act on the grid's current row, so it is set first.
            f.DataGridViewRelatVac.CurrentCell = f.DataGridViewRelatVac.Rows(0).Cells(0)
            Modais.Executar(Sub() f.ButtonVacAplicEditar.PerformClick(),
                Sub(v)
                    CType(v, FormCadastroVacAplic).VacinaComboBox.Text = "V8"
                    CType(v, FormCadastroVacAplic).btnFechar.PerformClick()
                End Sub)
            ' A single row with V8 shows that editing replaced the vaccine rather than adding one;
            ' 09/01/2024 is stored as 20240109.
            Assert.Equal("20240109 V8", Banco.Valor("SELECT CONCAT(Data, ' ', VacinaAplicada) FROM vacinasaplicadas WHERE id_assinante = 1 AND Codigo_Animal = @p0", animal))
            f.DataGridViewRelatVac.CurrentCell = f.DataGridViewRelatVac.Rows(0).Cells(0)
            ' The Yes step answers the delete confirmation, whose text names the vaccine and its
            ' date.
            Dim msgs = Modais.Executar(Sub() f.ButtonVacExcluir.PerformClick(), Modais.Responder(DialogResult.Yes))
            Assert.Equal({"Vacinas - Exclusão registro: Excluir V8 de 09/01/2024?"}, msgs)
            Assert.Equal(0, f.DataGridViewRelatVac.Rows.Cast(Of DataGridViewRow).Count(Function(l) Not l.IsNewRow))
        End Using
        Assert.Equal(0L, Banco.Valor("SELECT COUNT(*) FROM vacinasaplicadas WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub JaGravadaAplicVac_AoSalvarSoAPrimeiraVacinaDeHojeMasODuploCliqueGravaCadaUma()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Using f = Abrir(animal, cliente)
            ' The double-click is expected to put today's date in the box, as the grid row after
            ' saving shows.
            Disparar(f.DataDaUltimaVacina1TextBox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            f.UltimaVacina1ComboBox.Text = "V8"
            Modais.Executar(Sub() f.btnSalvar.PerformClick())
            Assert.Equal({Today.ToShortDateString, "V8"}, {f.DataGridViewRelatVac.Rows(0).Cells(0).Value, f.DataGridViewRelatVac.Rows(0).Cells(1).Value})
            Disparar(f.DataDaUltimaVacina2TextBox, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            f.UltimaVacina2ComboBox.Text = "Giárdia"
            Modais.Executar(Sub() f.btnSalvar.PerformClick())
            ' The second save, with another vaccine dated today, adds no row: saving records only
            ' the day's first vaccine.
            Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM vacinasaplicadas WHERE Codigo_Animal = @p0", animal))
            Disparar(f.DataGridViewRelatVac, "OnDoubleClick", EventArgs.Empty)
            Disparar(f.DataGridViewRelatVac, "OnDoubleClick", EventArgs.Empty)
            ' After two double-clicks the grid has two rows. The table holds exactly V8 then
            ' Giárdia for today, so repeating the double-click does not record the same vaccine
            ' twice.
            Assert.Equal(2, f.DataGridViewRelatVac.Rows.Cast(Of DataGridViewRow).Count(Function(l) Not l.IsNewRow))
        End Using
        Assert.Equal("V8,Giárdia", Banco.Valor("SELECT GROUP_CONCAT(VacinaAplicada ORDER BY Codigo_VacinaAplicada) FROM vacinasaplicadas WHERE Codigo_Animal = @p0 AND Data = @p1", animal, Today.ToString("yyyyMMdd")))
    End Sub

    <Fact>
    Public Sub A5_AtendimentoDeHojeGravadoUmaVezPorDia()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Using f = Abrir(animal, cliente)
            ' Only the line dated today becomes an attendance record when the box is left; the
            ' line dated 01/02/2024 does not.
            f.RelatorioClinicoTextBox.Text = "01/02/2024. Vacina" & vbCrLf & Today.ToShortDateString & ". Vômito há dois dias"
            Disparar(f.RelatorioClinicoTextBox, "OnLeave", EventArgs.Empty)
            f.RelatorioClinicoTextBox.Text &= vbCrLf & Today.ToShortDateString & ". Retorno"
            ' A second entry for today followed by another Leave neither adds nor replaces the
            ' day's row: the count stays 1 and the first text remains.
            Disparar(f.RelatorioClinicoTextBox, "OnLeave", EventArgs.Empty)
        End Using
        Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM atendimentos WHERE Codigo_Animal = @p0", animal))
        Assert.Equal("Vômito há dois dias", Banco.Valor("SELECT Atendimento FROM atendimentos WHERE Codigo_Animal = @p0 AND Data = @p1", animal, Today.ToString("yyyyMMdd")).ToString.Trim)
    End Sub

    <Fact>
    Public Sub A6_CastracoesParaOAnimalSalvo()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Using f = Abrir("0", cliente)
            ' The animal is not saved yet, so the button only shows this message.
            Assert.Equal({"Cadastro de castrações: Salve o registro do animal primeiro."}, Modais.Executar(Sub() f.btnCastracoes.PerformClick()))
        End Using
        Using f = Abrir(animal, cliente)
            ' The castration form opens without blocking, so it is found among the open forms
            ' rather than through Modais. Its btnFechar saves the row and disposes the form.
            f.btnCastracoes.PerformClick()
            Dim c = Application.OpenForms.OfType(Of FormCadastroCastracoes).Single
            c.DataCastracaoTextBox.Text = "10/03/2024"
            c.ObsTextBox.Text = "Orquiectomia"
            c.btnFechar.PerformClick()
            Assert.True(c.IsDisposed)
        End Using
        Assert.Equal("20240310 Orquiectomia", Banco.Valor("SELECT CONCAT(DataCastracao, ' ', Obs) FROM castracoes WHERE id_assinante = 1 AND Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub A9_CarteiraDeVacinaPreenchidaNaVisualizacaoEmPaisagem()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Banco.Executar("UPDATE clientes SET Endereco = 'Rua A', Fone = '1133334444' WHERE Codigo_Proprietario = @p0", cliente)
        Banco.Executar("UPDATE animais SET Pelagem = 'Branca' WHERE Codigo_Animal = @p0", animal)
        ' Where PosicaoCampos puts the eleven fields (the last, the animal's name again, at x = 894).
        Dim campos = {New Drawing.Point(40, 73), New Drawing.Point(40, 108), New Drawing.Point(180, 108), New Drawing.Point(40, 144), New Drawing.Point(180, 144),
            New Drawing.Point(40, 179), New Drawing.Point(40, 214), New Drawing.Point(40, 250), New Drawing.Point(40, 285), New Drawing.Point(40, 321), New Drawing.Point(894, 630)}
        Using f = Abrir(animal, cliente)
            Dim paginas As Integer, tamanho As Drawing.Size, vazios As New List(Of Drawing.Point)
            AbaAnexos(f)
            ' Counting EndPrint tells when the preview has finished rendering the page.
            AddHandler f.PrintDocument1.EndPrint, Sub(s, e) paginas += 1
            Modais.Executar(Sub() f.btnPreencCartVac.PerformClick(),
                Sub(p)
                    Dim fim = Now.AddSeconds(10)
                    ' The preview renders while its dialog is open, so this loop pumps events for
                    ' up to 10 s until EndPrint has come.
                    While paginas = 0 AndAlso Now < fim
                        Application.DoEvents()
                    End While
                    ' The page as the preview drew it (Mono keeps it in its control's page_infos).
                    Dim pagina = CType(CType(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(CType(p, PrintPreviewDialog).PrintPreviewControl), Drawing.Printing.PreviewPageInfo())(0).Image, Drawing.Bitmap)
                    tamanho = pagina.Size
                    ' Each field point is checked over 300 pixels: a block 20 wide and 15 high
                    ' starting at the point, kept inside the page. For example, i = 45 checks x +
                    ' 5, y + 2. A field counts as empty when none of these pixels is dark (red
                    ' below 128).
                    vazios.AddRange(campos.Where(Function(c) Not Enumerable.Range(0, 300).Any(Function(i) c.X + i Mod 20 < pagina.Width AndAlso c.Y + i \ 20 < pagina.Height AndAlso pagina.GetPixel(c.X + i Mod 20, c.Y + i \ 20).R < 128)))
                    ' Closing the preview ends its ShowDialog, so the click and Executar can
                    ' return.
                    p.Close()
                End Sub)
            Assert.Equal(1, paginas)
            ' Wider than tall means the page was laid out in landscape.
            Assert.True(tamanho.Width > tamanho.Height, "página " & tamanho.ToString)
            Assert.Empty(vazios)
        End Using
    End Sub

    <Fact>
    Public Sub A10_ReciboAtestadoAvisoDeVencimentoECarteiraComAcentosEscapados()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        ' Credito 3 becomes the receipt's R$ 3,00, written out in words; the accented names test
        ' the RTF escaping.
        Banco.Executar("UPDATE clientes SET NomeCompleto = 'João', Credito = '3' WHERE Codigo_Proprietario = @p0", cliente)
        Banco.Executar("UPDATE animais SET NomeCompleto = 'João', NomeAnimal = 'TIÇÃO', UltimaVacina1 = 'Antirrábica', ProximaVacina1 = 'Antirrábica', " &
            "DataDaProximaVacina1 = '20250108' WHERE Codigo_Animal = @p0", animal)
        ' One applied vaccine, for the due-date notice and the vaccine card.
        Banco.Executar("INSERT INTO vacinasaplicadas (id_assinante, Codigo_Animal, VacinaAplicada, Data) VALUES (1, @p0, 'Antirrábica', '20240108')", animal)
        Dim nomes = {"Recibo", "Atestado de Saúde", "Aviso de Vencimento de Vacinas", "Carteira de Vacina Descartável"}
        Using f = Abrir(animal, cliente)
            AbaAnexos(f)
            For Each nome In nomes
                f.ComboBoxImpressos.Text = nome
                Modais.Executar(Sub() f.btnVisualizarImpresso.PerformClick())
            Next
        End Using
        Dim textos = nomes.Select(Function(n) File.ReadAllBytes(Path.Combine(Pasta, "Arquivos", "Impressos", n & ".rtf"))).ToArray
        For i = 0 To nomes.Length - 1
            ' Every byte below 128 means the file is pure ASCII, with accents written as RTF \'hh
            ' escapes, such as \'e3 for the ã of João.
            Assert.True(textos(i).All(Function(b) b < 128), nomes(i))
        Next
        Dim recibo = Text.Encoding.ASCII.GetString(textos(0))
        Assert.Contains("Recebi de Jo\'e3o a import\'e2ncia de R$ 3,00 ( TRES REAIS  E ZERO CENTAVOS ), referente", recibo)
        Assert.StartsWith("{\rtf1", recibo)
        Assert.Contains("MASCULINO", Text.Encoding.ASCII.GetString(textos(1)))
        Assert.Contains("Jo\'e3o", Text.Encoding.ASCII.GetString(textos(2)))
        Assert.Contains("TI\'c7\'c3O                08/01/2024 Antirr\'e1bica          08/01/2025 Antirr\'e1bica", Text.Encoding.ASCII.GetString(textos(2)))
        Assert.Contains("08/01/2024         Antirr\'e1bica\par", Text.Encoding.ASCII.GetString(textos(3)))
        ' Abertos waits until the opener's log names Recibo.rtf, which shows that the receipt was
        ' passed on to be opened.
        Assert.Contains("Arquivos/Impressos/Recibo.rtf", Banco.Abertos("Recibo.rtf"))
    End Sub

    <Fact>
    Public Sub A10_CancelarOuDigitarErradoOValorDaPromissoriaOuOVencimentoDaCobrancaNaoFechaATela()
        Dim cliente = NovoCliente()
        ' Each of these two forms asks for a value in a dialog with one TextBox. This step types a
        ' non-number and confirms with OK.
        Dim digitarErrado = Sub(d As Form)
                                d.Controls.OfType(Of TextBox).Single.Text = "abc"
                                d.DialogResult = DialogResult.OK
                            End Sub
        Using f = Abrir(NovoAnimal(cliente), cliente)
            AbaAnexos(f)
            For Each nome In {"Nota Promissória", "Cobrança com Nota"}
                f.ComboBoxImpressos.Text = nome
                ' Neither cancelling nor an invalid value raises a message box, and the animal
                ' form stays open.
                Assert.Empty(Modais.Executar(Sub() f.btnVisualizarImpresso.PerformClick(), Modais.Responder(DialogResult.Cancel)))
                Assert.Empty(Modais.Executar(Sub() f.btnVisualizarImpresso.PerformClick(), digitarErrado))
            Next
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Impressos_CadaModeloSemPerguntasTemTodasAsMarcasPreenchidas()
        Directory.CreateDirectory(Path.Combine(Pasta, "Arquivos", "Impressos"))
        Directory.CreateDirectory(Path.Combine(Pasta, "Arquivos", "svt"))
        ' The two-line svt file is in place before any template runs.
        File.WriteAllText(Path.Combine(Pasta, "Arquivos", "svt", "Lab_Part.svt"), "Lab Teste" & vbNewLine & "P-01")
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        For Each nome In {"Cabeçalho", "Recibo", "Atestado de Saúde", "Aviso de Vencimento de Vacinas", "Atestado Vacinação Antirrábica",
                "Carteira de Vacina Descartável", "Aviso de Honorários", "Carta de Cobrança", "Cobrança sem Nota", "Termo de Responsabilidade",
                "Eutanásia", "Endereçamento", "Remetente", "Ficha"}
            ' Each template is built straight from ClasseVisualizarImpPadrao, without the animal
            ' form, and Modais answers any message box OK.
            Modais.Executar(Sub() Call New ClasseVisualizarImpPadrao(animal, nome).VisualizarImpresso())
            Dim texto = File.ReadAllText(Path.Combine(Pasta, "Arquivos", "Impressos", nome & ".rtf"))
            ' The pattern finds markers left unfilled: Vdados followed by a digit, X followed by
            ' four or more capitals or underscores, or a stray ~ or ¨.
            Assert.False(Regex.IsMatch(texto, "Vdados\d|X[A-Z_]{4,}|[~¨]"), nome & ": " & texto)
        Next
    End Sub

    <Fact>
    Public Sub A11_VendaDoPetShopAoProprietario()
        Dim cliente = NovoCliente()
        ' The product sells at 20,00 with 5 in stock, so 2 units make R$ 40,00.
        Dim item = Banco.Executar("INSERT INTO petshop (id_assinante, Produto, Preco_Venda, Estoque) VALUES (1, 'Shampoo', '20,00', '5')")
        Dim animal = NovoAnimal(cliente), venda = Today.ToShortDateString & " - 2 x Shampoo - R$ 40,00"
        Using f = Abrir(animal, cliente)
            Modais.Executar(Sub() f.btnpetshop.PerformClick(),
                Sub(v)
                    Dim p = CType(v, FormPetShopVendas)
                    ' The new product's key is passed as an Integer, converted from the Long that
                    ' Executar returns.
                    p.ProdutoComboBox.SelectedValue = CInt(item)
                    p.UnidadesTextBox.Text = "2"
                    p.btnVender.PerformClick()
                    p.btnSair.PerformClick()
                End Sub)
            ' After the sale, the form shows the accounting tab, the sale at the end of the
            ' owner's report, and 40,00 as Entrada in the first row.
            Assert.Same(f.TabPageContab, f.TabControlanimais.SelectedTab)
            Assert.EndsWith(venda, f.RelatFinanceiroTextBox.Text)
            Assert.Equal("40,00", f.DataGridViewRelatFinanc.Rows(0).Cells("Entrada").Value)
            ' btnFechar saves, so the report is in the database when the animal is opened again.
            f.btnFechar.PerformClick()
        End Using
        ' The owner's report is kept with the owner: the sale is there when the animal is opened again.
        Using f = Abrir(animal, cliente)
            Assert.EndsWith(venda, f.RelatFinanceiroTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub A12_LivroCaixaDoProprietarioListadoEAcrescentado()
        Dim cliente = NovoCliente(), outro = NovoCliente()
        ' One entry for each owner; the grid must list only this owner's entry.
        Banco.Executar("INSERT INTO livrocaixa (id_assinante, Codigo_Proprietario, Data, Referente, Entrada, Saida) VALUES (1, @p0, '20240108', 'Consulta', '100,00', '0,00'), (1, @p1, '20240108', 'Alheio', '5,00', '0,00')", cliente, outro)
        Using f = Abrir(NovoAnimal(cliente), cliente)
            f.TabControlanimais.SelectedTab = f.TabPageContab
            Assert.Equal({"08/01/2024 Consulta"}, f.DataGridViewRelatFinanc.Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).Select(Function(l) l.Cells("Data").Value & " " & l.Cells("Referente").Value))
            Modais.Executar(Sub() f.ButtonCadastraLivroCaixa.PerformClick(),
                Sub(v)
                    Dim lc = CType(v, FormCadastroLivroCaixa)
                    ' The cash-book dialog opens with the owner's name filled in. Its btnFechar
                    ' saves the new entry, which the grid then lists as a second row.
                    Assert.Equal("Ana Lima", lc.ClienteTextBox.Text)
                    lc.ReferenteTextBox.Text = "Exame de sangue"
                    lc.EntradaTextBox.Text = "80,00"
                    lc.btnFechar.PerformClick()
                End Sub)
            Assert.Equal(2, f.DataGridViewRelatFinanc.Rows.Cast(Of DataGridViewRow).Count(Function(l) Not l.IsNewRow))
        End Using
        Assert.Equal("Ana Lima 80,00", Banco.Valor("SELECT CONCAT(Cliente, ' ', Entrada) FROM livrocaixa WHERE Codigo_Proprietario = @p0 AND Referente = 'Exame de sangue'", cliente))
    End Sub

    <Fact>
    Public Sub A13_MedicamentosDosesHonorariosEstudosDietaEReceitaRapida()
        Banco.Executar("INSERT INTO medicamentos (id_assinante, NOME) VALUES (1, 'Amoxicilina Teste')")
        Banco.Executar("INSERT INTO estudos (id_assinante, Especialidade, Titulo, Estudo) VALUES (1, 'Dermatologia', 'Sarna Teste', 'x')")
        Banco.Executar("INSERT INTO alimentos (Cod_Alimento, Alimento) VALUES (9902, 'Frango Teste')")
        Dim cliente = NovoCliente()
        Using f = Abrir(NovoAnimal(cliente), cliente)
            f.btnmedicamentos.PerformClick()
            f.btnDoses.PerformClick()
            f.btnTabHonor.PerformClick()
            f.btnEstudos.PerformClick()
            f.btnRecRapida.PerformClick()
            AbaAnexos(f)
            f.btnDieta.PerformClick()
            ' Every window the buttons opened is still open here, so each one is found by its
            ' type.
            Dim abertas = Application.OpenForms.Cast(Of Form).Where(Function(a) a IsNot f).ToList
            Try
                Assert.Contains("Amoxicilina Teste", abertas.OfType(Of FormListagemMedicamentos).Single.medicamentosDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(l) CStr(l.Cells(0).Value)))
                Assert.Contains("Amoxicilina Teste", abertas.OfType(Of FormCalcDose).Single.MedicamentoComboBox.Items.Cast(Of DataRowView).Select(Function(l) l("NOME").ToString))
                Assert.Single(abertas.OfType(Of FormListagemHonorarios))
                Assert.Contains("Sarna Teste", abertas.OfType(Of FormListagemEstudos).Single.estudosDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(l) CStr(l.Cells(1).Value)))
                Assert.Contains("Frango Teste", abertas.OfType(Of FormDietaEmag).Single.alimentosDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(l) CStr(l.Cells(0).Value)))
                ' The animal's weight of 10 is carried into the quick prescription.
                Assert.Equal("10", abertas.OfType(Of FormRecRapida).Single.PesoTextBox.Text)
            Finally
                ' Closing the windows in Finally keeps them from outliving the test even when an
                ' assert fails.
                abertas.ForEach(Sub(a) a.Close())
                ' TestesFormsAnimal lists the subscriber's studies whole.
                Banco.Executar("DELETE FROM estudos WHERE Titulo = 'Sarna Teste'")
            End Try
        End Using
    End Sub

End Class
