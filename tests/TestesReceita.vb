''' <summary>
''' Drives the quick-prescription form from end to end against the test database. Each test seeds
''' animals and medicines through the Animal and Medicamento helpers, shows a FormRecRapida and
''' clicks its buttons. It then checks the lists, the printable prescription form, the rows written
''' to relat_receitas and receitas, and the RTF file. Private routines of the form are reached by
''' reflection through Privado. Dialogs raised along the way are captured with Modais.Executar,
''' which returns their texts and can take a handler that answers them.
''' </summary>
Public Class TestesReceita

    Public Sub New()
        Banco.Preparar()
    End Sub

    ''' <summary>
    ''' Inserts an animal named Rex for subscriber 1 and owner 1 with the weight as text, so an
    ''' empty string leaves the weight blank for the prompt test. The tests pass Executar's result,
    ''' turned into a string, as the animal's code.
    ''' </summary>
    Private Shared Function Animal(peso As String) As String
        Return Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal, Peso) VALUES (1, 1, 'Rex', @p0)", peso).ToString
    End Function

    ''' <summary>A medicine of subscriber 1: name, ingredient, indication, DOSEVALOR, DOSEEM,
    ''' UNIDADE_CONTEM, UNIDADE_EM, USO, DOSEAPRES, ADMINISTRAR_CADA, MEDIDA_TEMPO, PERIODO.</summary>
    Private Shared Function Medicamento(ParamArray v() As String) As Long
        ' Values bind by position to @p0..@p11, so every call passes all twelve strings, using an
        ' empty string for fields a test does not need. The returned Long is used as the
        ' medicine's code, and EscreveReceita gets it cast to Integer.
        Return Banco.Executar("INSERT INTO medicamentos (id_assinante, NOME, PRINCATIVO, INDICACAO, DOSEVALOR, DOSEEM, UNIDADE_CONTEM, UNIDADE_EM, USO, DOSEAPRES, ADMINISTRAR_CADA, MEDIDA_TEMPO, PERIODO) " &
                              "VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", v)
    End Function

    ''' <summary>
    ''' Looks the method up by name alone, which works only while that name is not overloaded. The
    ''' args must match its parameter types, hence the CInt, 10.0 and 1 in the calls below; the
    ''' result is turned into a string.
    ''' </summary>
    Private Shared Function Privado(f As FormRecRapida, metodo As String, ParamArray args() As Object) As String
        Return CStr(GetType(FormRecRapida).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args))
    End Function

    ''' <summary>
    ''' Copies the items as strings in display order, so Assert.Equal also checks their order.
    ''' </summary>
    Private Shared Function Itens(l As ListBox) As String()
        Return l.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray
    End Function

    <Fact>
    Public Sub R1_BuscaPorNomeEIndicacaoMoveEntreAsListas()
        Medicamento("Zyltrax", "zylbenol", "otite", "", "", "", "", "Oral", "", "", "", "")
        Medicamento("Quorvex", "quorfeno", "dermatite", "", "", "", "", "Oral", "", "", "", "")
        Using f As New FormRecRapida("0")
            f.Show()
            ' " e " splits the text into two terms, each matched anywhere in the name or the
            ' active ingredient, so "quorfen" finds quorfeno; Quorvex is listed before Zyltrax.
            f.TextSelecMed.Text = "zyltrax e quorfen"
            f.btnSeleciona.PerformClick()
            Assert.Equal({"Quorvex", "Zyltrax"}, Itens(f.ListTodos))
            ' Index 1 is Zyltrax, so adding it leaves exactly one chosen item.
            f.ListTodos.SelectedIndex = 1
            f.BtnAdicionarUm.PerformClick()
            Assert.Equal({"Zyltrax"}, Itens(f.ListSelecionados))
            ' Adding all appends only Quorvex, since Zyltrax is already chosen, giving Zyltrax
            ' then Quorvex.
            f.btnTodos.PerformClick()
            Assert.Equal({"Zyltrax", "Quorvex"}, Itens(f.ListSelecionados))
            f.ListSelecionados.SelectedIndex = 0
            f.btnSelecRemoveUm.PerformClick()
            f.btnLimpaSelecionados.PerformClick()
            Assert.Empty(Itens(f.ListSelecionados))
            ' Both items are back in the full list, now in the order Zyltrax, Quorvex rather than
            ' the search order.
            Assert.Equal({"Zyltrax", "Quorvex"}, Itens(f.ListTodos))
            ' The second search mode matches the indication, so "dermat" finds only the medicine
            ' whose indication is dermatite.
            f.ComboSelMedRecRap.SelectedIndex = 1
            f.TextSelecMed.Text = "dermat"
            f.btnSeleciona.PerformClick()
            Assert.Equal({"Quorvex"}, Itens(f.ListTodos))
            f.btnLimpar.PerformClick()
            Assert.Empty(Itens(f.ListTodos))
            ' Text made only of spaces counts as an empty search and raises the warning.
            f.TextSelecMed.Text = " "
            Assert.Contains(Modais.Executar(Sub() f.btnSeleciona.PerformClick()), Function(m) m.EndsWith("Escolha um medicamento"))
        End Using
    End Sub

    <Fact>
    Public Sub R2_FinalizaComDosesGravaEImprimeComCabecalho()
        Dim id = Animal("10")
        ' 10 mg/kg on the 10 kg weight gives 100 mg, and tablets of 50 mg make 2 tablets, every 12
        ' hours for 7 days.
        Medicamento("Amoxiquenta Rx", "amoxicilina", "", "10", "MG/KG", "50", "MG", "Oral", "comprimido", "12", "horas", "por 7 dias")
        ' 5 mg/kg × 10 kg = 50 mg, and at 25 mg per ml that gives 2 ml.
        Medicamento("Meloxirx Gotas", "meloxicam", "", "5", "MG/KG", "25", "MG", "Oral", "ml", "24", "horas", "por 5 dias")
        Dim f As New FormRecRapida(id)
        f.Show()
        ' The form takes the weight from the animal's record.
        Assert.Equal("10", f.PesoTextBox.Text)
        f.TextSelecMed.Text = "amoxiquenta, meloxirx"
        f.btnSeleciona.PerformClick()
        f.btnTodos.PerformClick()
        f.btnOkFinalizar.PerformClick()
        ' Finishing opens the printable prescription form; Last takes the newest one in case
        ' others are still open.
        Using imp = Application.OpenForms.OfType(Of FormImprimeReceita).Last
            Dim texto = imp.ReceitaTextBox.Text
            Assert.Contains("Amoxiquenta Rx --------------" & vbCrLf & "Dê 2 comprimidos cada 12 horas por 7 dias.", texto)
            Assert.Contains("Meloxirx Gotas --------------" & vbCrLf & "Dê 2 ml cada 24 horas por 5 dias.", texto)
            ' One history row per medicine, dated today in yyyyMMdd form.
            Assert.Equal(2L, Banco.Valor("SELECT COUNT(*) FROM relat_receitas WHERE id_assinante = 1 AND Codigo_Animal = @p0 AND Data = @p1", id, Today.ToString("yyyyMMdd")))
            ' The whole prescription text is also kept in the receitas row named Geral.
            Assert.Equal(texto, Banco.Valor("SELECT Receita FROM receitas WHERE id_assinante = 1 AND Nome = 'Geral'"))
            Dim arquivo = Path.Combine(Path.GetDirectoryName(GetType(FormImprimeReceita).Assembly.Location), "Arquivos", "Impressos", "Receita.rtf")
            ' Deleted first so the file read below is the one this print writes.
            File.Delete(arquivo)
            Assert.Empty(Modais.Executar(Sub() imp.btnImprimir.PerformClick()))
            Assert.Contains("Arquivos/Impressos/Receita.rtf", Banco.Abertos("Receita.rtf"))
            Dim cabecalho = New ClasseRotinas().RetornaTextoCabecalho.Trim
            Dim rtf = File.ReadAllText(arquivo)
            ' The RTF is the header with its last character dropped, then the prescription with
            ' its line breaks as \par and ê as the escape \'ea, closed by a brace.
            Assert.StartsWith(cabecalho.Substring(0, cabecalho.Length - 1) & "Uso Oral\par ", rtf)
            Assert.Contains("Amoxiquenta Rx --------------\par D\'ea 2 comprimidos cada 12 horas por 7 dias.\par ", rtf)
            Assert.EndsWith("}", rtf)
        End Using
    End Sub

    <Fact>
    Public Sub R1_R2_EnterNaBuscaVaziaAvisaEPesoComPontoDaAMesmaDoseQueComVirgula()
        ' No interval or period, so the sentence ends right after the dose.
        Medicamento("Dosavet Teste", "dosamina", "", "10", "MG/KG", "50", "MG", "Oral", "comprimido", "", "", "")
        ' Both separators must read as 12.5 kg: 10 mg/kg × 12.5 = 125 mg, and over 50 mg per
        ' tablet that is 2.5, printed with a comma.
        For Each peso In {"12.5", "12,5"}
            Dim f As New FormRecRapida("0")
            f.Show()
            f.PesoTextBox.Text = peso
            ' Enter in the empty search box warns just as the search button does.
            Assert.Contains(Modais.Executar(Sub() TestesAnimais.Tecla(f.TextSelecMed, ChrW(Keys.Enter))), Function(m) m.EndsWith("Escolha um medicamento"))
            f.TextSelecMed.Text = "dosavet"
            TestesAnimais.Tecla(f.TextSelecMed, ChrW(Keys.Enter))
            f.btnTodos.PerformClick()
            f.btnOkFinalizar.PerformClick()
            Using imp = Application.OpenForms.OfType(Of FormImprimeReceita).Last
                Assert.Contains("Dosavet Teste --------------" & vbCrLf & "Dê 2,5 comprimidos.", imp.ReceitaTextBox.Text)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub R3_ListagensDoAnimalEDosMedicamentos()
        Dim id = Animal("4")
        Dim med = Medicamento("Ivertrix", "ivermectina", "", "", "", "", "", "Oral", "", "", "", "")
        ' A history row dated 20240315, which the listing must show as 15/03/2024.
        Banco.Executar("INSERT INTO relat_receitas (Codigo_Medicamento, id_assinante, Codigo_Animal, Data) VALUES (@p0, 1, @p1, '20240315')", med, id)
        Using f As New FormRecRapida(id)
            f.Show()
            ' Find with True also searches nested containers, and the first match is clicked.
            CType(f.Controls.Find("btnListagem", True)(0), Button).PerformClick()
            Using l = Application.OpenForms.OfType(Of FormListagemReceita).Last
                Dim linha = l.receitasDataGridView.Rows(0)
                Assert.Equal({"15/03/2024", "Ivertrix"}, {linha.Cells("Data").Value, linha.Cells("Medicamento").Value})
                Assert.Equal(1, l.receitasDataGridView.Rows.Count)
            End Using
            f.btnMedicamentos.PerformClick()
            Using m = Application.OpenForms.OfType(Of FormListagemMedicamentos).Last
                Assert.Contains("Ivertrix", m.medicamentosDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Nome").Value.ToString))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MultCriterioEVetorCampoSeparamOsTermos()
        Using f As New FormRecRapida("0")
            ' The result is 1-based, with element 0 Nothing; terms are trimmed, and empty terms
            ' between separators are kept.
            Assert.Equal({Nothing, "doxic", "predn", "dipirona"}, f.VetorCampo("doxic, predn, dipirona", ","))
            Assert.Equal({Nothing, "dipirona"}, f.VetorCampo(" dipirona ", ","))
            Assert.Equal({Nothing, "", "a", ""}, f.VetorCampo(",a,", ","))
            ' Each term gets a like clause on the first field, then on the second; the given "Or"
            ' joins only the first two clauses, and "OR" joins the rest.
            Assert.Equal("NOME like '%dipirona%' Or NOME  like '%predn%' OR PRINCATIVO  like '%dipirona%' OR PRINCATIVO  like '%predn%'",
                         Privado(f, "MultCriterio", "dipirona e predn", "NOME", "PRINCATIVO", "Or"))
            ' ";" also separates terms, an empty second field adds no clauses, and the single
            ' quote and the backslash are doubled inside the pattern.
            Assert.Equal("INDICACAO like '%d''or%' Or INDICACAO  like '%c:\\x%'", Privado(f, "MultCriterio", "d'or; c:\x", "INDICACAO", "", "Or"))
        End Using
    End Sub

    <Fact>
    Public Sub EscreveReceitaCorrigeMgParaGESemDoseNosUsosTopicoEInjetavel()
        ' 25 mg/kg × 10 kg = 250 mg, and 0,5 G per tablet is 500 mg once converted, so half a
        ' tablet.
        Dim emG = Medicamento("Cefagran", "", "", "25", "MG/KG", "0,5", "G", "Oral", "comprimido", "", "", "")
        Dim topico = Medicamento("Pomadex", "", "", "10", "MG/KG", "50", "MG", "Tópico", "Aplicar na lesão", "", "", ". Duas vezes ao dia")
        Dim injetavel = Medicamento("Injetox", "", "", "10", "MG/KG", "50", "MG", "Injetável", "1 ml SC", "", "", ". Dose única")
        Using f As New FormRecRapida("0")
            ' With 1 as the last argument the text opens with the route heading and a rule of 8
            ' dashes, as long as "Uso Oral".
            Assert.Equal("Uso Oral" & vbCrLf & "--------" & vbCrLf & "Cefagran --------------" & vbCrLf & "Dê 0,5 comprimidos." & vbCrLf,
                         Privado(f, "EscreveReceita", CInt(emG), 10.0, 1))
            ' Topical and injectable uses print DOSEAPRES and PERIODO as given, followed by a
            ' period, without working out a dose.
            Assert.EndsWith("Pomadex --------------" & vbCrLf & "Aplicar na lesão. Duas vezes ao dia." & vbCrLf, Privado(f, "EscreveReceita", CInt(topico), 10.0, 5))
            Assert.EndsWith("Injetox --------------" & vbCrLf & "1 ml SC. Dose única" & "." & vbCrLf, Privado(f, "EscreveReceita", CInt(injetavel), 10.0, 5))
        End Using
    End Sub

    <Fact>
    Public Sub TransformaRtfConverteTodasAsQuebrasDeUmaReceitaLonga()
        ' Twelve lines, each ending in CRLF, must give twelve \par, with every ê written as \'ea.
        Dim rtf = New ClasseRotinas().TransformaRtf(String.Join(vbCrLf, Enumerable.Repeat("Dê 1 comprimido.", 12)) & vbCrLf)
        Assert.Equal(String.Concat(Enumerable.Repeat("D\'ea 1 comprimido.\par ", 12)), rtf)
    End Sub

    <Fact>
    Public Sub ReceitaPedePesoVazioEAtualizaAGeral()
        Dim id = Animal("")
        Medicamento("Vermix Plus", "", "", "", "", "", "", "Oral", "", "", "", "")
        Using f As New FormRecRapida(id)
            f.Show()
            ' Answers the weight prompt by putting 8 in its only text box and closing with OK;
            ' Single fails if the dialog has more than one text box.
            Dim peso = Sub(d As Form)
                           d.Controls.OfType(Of TextBox).Single.Text = "8"
                           d.DialogResult = DialogResult.OK
                       End Sub
            Modais.Executar(Sub() Privado(f, "ReceitaRapida", "NOME = 'Vermix Plus'", 1), peso)
            Assert.Equal("8", f.PesoTextBox.Text)
            ' A second run with the weight now set, given no dialog handler.
            Modais.Executar(Sub() Privado(f, "ReceitaRapida", "NOME = 'Vermix Plus'", 1))
            ' Two runs leave one Geral prescription, updated in place, and two history rows.
            Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM receitas WHERE id_assinante = 1 AND Nome = 'Geral'"))
            Assert.Equal(2L, Banco.Valor("SELECT COUNT(*) FROM relat_receitas WHERE Codigo_Animal = @p0", id))
        End Using
    End Sub

End Class
