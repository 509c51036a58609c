''' <summary>
''' Drives the system settings form across its tabs. These cover the clinic data and e-mail account,
''' the backup tab (grid load, spreadsheet, XML, SQL scripts and file copy) and the printed-forms
''' tab. Each test shows the form, clicks its buttons and checks the messages captured by
''' Modais.Executar. It also checks the database rows and the files written under the assembly
''' folder held in Pasta. Several tests undo their changes to shared rows or folders at the end.
''' </summary>
Public Class TestesSistema

    ''' <summary>
    ''' The assembly's folder, under which the form writes its backups and printed documents.
    ''' </summary>
    Private ReadOnly Pasta As String = Path.GetDirectoryName(GetType(FormSistema).Assembly.Location)

    Public Sub New()
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub Y1_GeralMostraESalvaDadosDaClinicaEGmail()
        Using f As New FormSistema
            f.Show()
            Assert.Equal("Clínica Veterinária Demonstração", f.LabelClinica.Text)
            Assert.Equal("Rua Exemplo, 100", f.TextBoxEndereco.Text)
            f.TextBoxSegVet.Text = "Dra. Lúcia"
            f.TextBoxGmail.Text = "clinica@gmail.com"
            f.TextBoxSenhaGmail.Text = "segredo"
            ' Saving confirms with exactly one message.
            Assert.Equal({"Sistema: Dados salvos com sucesso"}, Modais.Executar(Sub() f.btnSalvar.PerformClick()))
            Dim a As New ClasseAssinantes
            ' A fresh ClasseAssinantes must show the saved values, while bairro, not edited, keeps
            ' Centro.
            Assert.Equal({"Dra. Lúcia", "clinica@gmail.com", "segredo", "Centro"}, {a.vet2, a.gmail_email, a.gmail_senha, a.bairro})
            f.btnFechar1.PerformClick()
            ' Closing disposes the form.
            Assert.True(f.IsDisposed)
        End Using
        ' Clears the three columns so later tests do not inherit them.
        Banco.Executar("UPDATE assinantes SET vet2 = NULL, gmail_email = NULL, gmail_senha = NULL")
    End Sub

    <Fact>
    Public Sub Y2_CarregaATabelaDoAssinanteEEnviaAPlanilhaEAoXml()
        ' One client for subscriber 1 and one for subscriber 2; only the first may appear.
        Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto) VALUES (1, 'Ana & Cia'), (2, 'De Outro')")
        Using f As New FormSistema
            f.Show()
            f.TabSistema.SelectedTab = f.TabPageBackup
            f.ComboBoxBackup.Text = "clientes"
            f.BtnCarregar.PerformClick()
            ' The grid's blank new-row line is skipped.
            Dim nomes = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).Select(Function(l) l.Cells("NomeCompleto").Value.ToString).ToList
            Assert.Contains("Ana & Cia", nomes)
            Assert.DoesNotContain("De Outro", nomes)
            f.BtnExcel.PerformClick()
            Assert.Contains("""Ana & Cia""", File.ReadAllText(Microsoft.Office.Interop.Excel.Application.Arquivo))
            Dim msgs = Modais.Executar(Sub() f.BtnBackupXML.PerformClick())
            ' The message gives the XML file path after the "Backup XML: " prefix.
            Dim xml = XDocument.Load(msgs.Single.Replace("Backup XML: ", ""))
            ' One element per row, named after the table, in grid order.
            Assert.Equal(nomes, xml.Root.Elements("clientes").Select(Function(c) c.Element("NomeCompleto").Value))
        End Using
    End Sub

    <Fact>
    Public Sub Y2_TabelaSemRegistrosDaGradeVaziaECabecalhoSo()
        Using f As New FormSistema
            f.Show()
            f.TabSistema.SelectedTab = f.TabPageBackup
            f.ComboBoxBackup.Text = "vendedores"
            f.BtnCarregar.PerformClick()
            Assert.Equal(0, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(l) Not l.IsNewRow))
            f.BtnExcel.PerformClick()
            ' An empty table still exports its header line, with every column name quoted.
            Assert.Equal("""Codigo_Vendedor"";""id_assinante"";""Vendedor""", File.ReadAllText(Microsoft.Office.Interop.Excel.Application.Arquivo).Trim)
            Dim msgs = Modais.Executar(Sub() f.BtnBackupXML.PerformClick())
            ' The XML root has no child elements.
            Assert.Empty(XDocument.Load(msgs.Single.Replace("Backup XML: ", "")).Root.Elements)
        End Using
    End Sub

    <Fact>
    Public Sub Y2_ScriptSQLGravaAEstruturaEODemonstrativoRecusaOsDados()
        Using f As New FormSistema
            f.Show()
            f.TabSistema.SelectedTab = f.TabPageBackup
            Dim msgs = Modais.Executar(Sub() f.BtnScripSQL.PerformClick())
            ' The structure script is written first, then the data part is refused in the
            ' demonstration build.
            Assert.Equal({"Backup: Foi criado o script da estrutura do banco de dados em " & Pasta & "\Backup",
                          "Aplicativo Demonstrativo: Procedimento não permitido"}, msgs)
            ' Month and day are not zero-padded, so 7 March 2024 gives
            ' backup_assinante_1_em_2024_3_7_.sql.
            Dim script = File.ReadAllText(Path.Combine(Pasta, "Backup", "backup_assinante_1_em_" & Today.Year & "_" & Today.Month & "_" & Today.Day & "_.sql"))
            Assert.Contains("CREATE TABLE impressos (", script)
            ' The refused data backup leaves no day folder behind.
            Assert.False(Directory.Exists(Path.Combine(Pasta, "ARQUIVOS", "BACKUP", Today.ToString("yyyyMMdd"))))
        End Using
    End Sub

    <Fact>
    Public Sub Y2_ScriptDosDadosGravaNULLNasReferenciasVazias()
        Dim dia = Path.Combine(Pasta, "ARQUIVOS", "BACKUP", Today.ToString("yyyyMMdd"))
        ' Removed first so the backup.sql read below is the one this run writes.
        If Directory.Exists(dia) Then Directory.Delete(dia, True)
        ' Each of these rows lacks a referenced record, to check how missing references are
        ' written.
        Banco.Executar("INSERT INTO bthorarios (id_assinante, Data, Hora, Procedimento) VALUES (1, '20240108', '10:00', 'Banho sem tosador')")
        Banco.Executar("INSERT INTO livrocaixa (id_assinante, Data, Referente, Entrada) VALUES (1, '20240108', 'Venda sem cliente', '10')")
        Banco.Executar("INSERT INTO petshop (id_assinante, Produto) VALUES (1, 'Coleira sem fornecedor')")
        Try
            Modais.Executar(Sub() Call New ClasseRotinas().backup_script(False))
            Dim linhas = File.ReadAllLines(Path.Combine(dia, "backup.sql"))
            ' Missing references come out as NULL, while empty text stays ''.
            Assert.Contains("'10:00',NULL,'',NULL,'Banho sem tosador','','','','',NULL)", linhas.Single(Function(l) l.Contains("Banho sem tosador")))
            Assert.Contains("," & VG.Id_do_Assinante & ",NULL,'20240108'", linhas.Single(Function(l) l.Contains("Venda sem cliente")))
            Assert.Contains("," & VG.Id_do_Assinante & ",NULL,'Coleira sem fornecedor'", linhas.Single(Function(l) l.Contains("Coleira sem fornecedor")))
        Finally
            Directory.Delete(dia, True)
        End Try
    End Sub

    <Fact>
    Public Sub Y2_CopiaOArquivoDoBancoParaAPastaEscolhida()
        Dim destino = Path.Combine(Path.GetTempPath(), "velneza_copia")
        If Directory.Exists(destino) Then Directory.Delete(destino, True)
        Directory.CreateDirectory(destino)
        ' Points the database path at a small file that the copy can be compared with.
        VG.LocalENomeBcoDados = Path.Combine(destino, "velneza.mdb")
        File.WriteAllText(VG.LocalENomeBcoDados, "banco")
        Using f As New FormSistema
            f.Show()
            f.TabSistema.SelectedTab = f.TabPageBackup
            ' PerformClick raises Click only when the button can be selected, which needs it
            ' visible.
            f.BtnBackupCopia.Visible = True
            Dim msgs = Modais.Executar(Sub() f.BtnBackupCopia.PerformClick(), Sub(d) EscolherPasta(d, destino))
            ' The copy goes into a fixed backup folder under the chosen one, then into a yyyyMMdd
            ' subfolder.
            Dim copia = destino & "\Ralsanex_Backup\" & Today.ToString("yyyyMMdd")
            Assert.Equal({"Backup - OK: " & copia}, msgs)
            Assert.Equal("banco", File.ReadAllText(copia & "\bdRalsanex_plus.mdb"))
        End Using
    End Sub

    ''' <summary>Answers the folder dialog (Mono's own form for it) with a folder and OK.</summary>
    Private Sub EscolherPasta(d As Form, pasta As String)
        Dim t As Type = d.GetType
        Dim dialogo As FolderBrowserDialog = Nothing
        ' Walks from the dialog's own type up through its bases, reading only the fields declared
        ' at each level, until one holds a FolderBrowserDialog. One must exist, since past Object
        ' the type becomes Nothing.
        While dialogo Is Nothing
            dialogo = t.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Select(Function(c) TryCast(c.GetValue(d), FolderBrowserDialog)).FirstOrDefault(Function(c) c IsNot Nothing)
            t = t.BaseType
        End While
        ' Sets the chosen path, then closes the dialog with OK.
        dialogo.SelectedPath = pasta
        d.DialogResult = DialogResult.OK
    End Sub

    <Fact>
    Public Sub Y3_ImpressoCadastradoEditadoEUsadoNoDocumento()
        Directory.CreateDirectory(Path.Combine(Pasta, "Arquivos", "Impressos"))
        Dim cliente = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto) VALUES (1, 'Carla Reis')")
        Dim animal = Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (1, @p0, 'Totó')", cliente)
        Dim imprimir = Sub() Call New ClasseVisualizarImpPadrao(animal.ToString, "Declaração").VisualizarImpresso()
        ' Before the form is registered, printing reports that it was not found.
        Assert.Contains("Cadastre o Arquivo em Impressos: Não localizado o registro:  Declaração", Modais.Executar(imprimir))
        Using f As New FormSistema
            f.Show()
            f.TabSistema.SelectedTab = f.TabArquivosBase
            f.TextBoxArqBase.Text = "Declaração"
            f.ImpressosRichTextBox.Text = "Atesto que XNOMEANIMAL está bem."
            ' Registering saves the text with its XNOMEANIMAL placeholder.
            Assert.Contains("Impressos: Impresso salvo: Declaração", Modais.Executar(Sub() f.btnCadastrarImpresso.PerformClick()))
            Dim linha = f.ImpressosDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(l) l.Cells(1).Value.ToString = "Declaração")
            ' Making a row current loads its text into the editor.
            f.ImpressosDataGridView.CurrentCell = linha.Cells(1)
            Assert.Contains("Atesto que XNOMEANIMAL está bem.", f.ImpressosRichTextBox.Text)
            f.ImpressosRichTextBox.Text = "Declaro que XNOMEANIMAL, de XNOMECOMPLETO, está bem."
            ' The RTF as saved, for comparison with the printed file.
            Dim salvo = f.ImpressosRichTextBox.Rtf
            Modais.Executar(Sub() f.btnSalvarImp.PerformClick())
            ' Saving the edit updates the record instead of adding a second one.
            Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM impressos WHERE nome = 'Declaração'"))
            Assert.Empty(Modais.Executar(imprimir))
            Dim documento = File.ReadAllText(Path.Combine(Pasta, "Arquivos", "Impressos", "Declaração.rtf"))
            ' Printing fills the placeholders with the animal's name, its ó written as the RTF
            ' escape \'f3, and the client's full name.
            Assert.Contains(salvo.Replace("XNOMEANIMAL", "Tot\'f3").Replace("XNOMECOMPLETO", "Carla Reis"), documento)
        End Using
        ' Removes the record so the not-found check holds on the next run.
        Banco.Executar("DELETE FROM impressos WHERE nome = 'Declaração'")
    End Sub

End Class
