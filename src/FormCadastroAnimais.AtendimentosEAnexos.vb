' Runs the animal form's breed, coat and weight fields, its vaccine, clinical-visit and attachment
' tabs, and the sale launch. Typing a breed selects the first matching breed and a photo whose
' name contains the breed's first four letters, and changing the species reloads the breed list by
' SQL. Leaving the clinical report adds at most one atendimentos row per animal per day, taken
' from the text after the last marker of today's date followed by a period. Attachments are files
' named id_Animal + "_" + original name. They live in a per-subscriber FTP directory or in
' LocalPastaAnexos, chosen by BancoDadosLocal, and CarregarAnexos lists them and then calls
' CarregaComboImagens. Several actions first call SalvarAlteracoes(False) so that id_Animal exists
' before child records or files use it.
Imports System.IO
Imports System.Net

Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Once the text has more than two characters, each key except Backspace is marked handled, so
    ''' it never reaches the text. The breed is then looked up with the text as it stood before that
    ''' key. FindString is a case-insensitive prefix match, so with "Lab" typed and 'r' pressed, the
    ''' first breed starting with "Lab" is selected.
    ''' </summary>
    Private Sub RacaComboBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RacaComboBox.KeyPress
        Dim i As Integer

        If e.KeyChar <> ChrW(Keys.Back) Then 'momitor de teclas
            If RacaComboBox.Text.Length > 2 Then
                e.KeyChar = ""
                e.Handled = True ' under Mono the key reaching the text box would undo the choice below
                i = RacaComboBox.FindString(RacaComboBox.Text)
                If i > -1 Then
                    RacaComboBox.SelectedIndex = i
                    Try
                        ' A photo is picked only while the photo box is empty or still shows a
                        ' LOGO name, so a photo already chosen is kept. Both sides are upper-cased
                        ' because Like compares case-sensitively here. For a breed "Poodle" the
                        ' pattern is "*POOD*"; if no item matches, the box falls back to
                        ' "Logotipo.png".
                        If FotoAnimalComboBox.Text.Length = 0 Or FotoAnimalComboBox.Text.ToUpper Like "LOGO*.*" Then
                            For j = 0 To FotoAnimalComboBox.Items.Count - 1
                                If FotoAnimalComboBox.Items.Item(j).ToString.Trim.ToUpper Like "*" & Mid(RacaComboBox.Text, 1, 4).ToUpper.Trim & "*" Then
                                    FotoAnimalComboBox.SelectedIndex = j
                                    Exit Sub
                                End If
                            Next
                            FotoAnimalComboBox.Text = "Logotipo.png"
                            Exit Sub
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The user cannot leave the breed box with nothing selected: the first breed is forced and
    ''' focus returns to the box. On an empty list, setting index 0 throws and the exception is
    ''' swallowed.
    ''' </summary>
    Private Sub RacaComboBox_Leave(sender As Object, e As System.EventArgs) Handles RacaComboBox.Leave
        Try
            If RacaComboBox.SelectedIndex = -1 Then
                RacaComboBox.SelectedIndex = 0
                RacaComboBox.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PelagemComboBox_Leave(sender As Object, e As System.EventArgs) Handles PelagemComboBox.Leave
        ' Coat names are kept in upper case whatever the user typed.
        PelagemComboBox.Text = PelagemComboBox.Text.ToUpper
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. Peso is assigned before Especie, so non-numeric weight text throws
    ''' before the species is read. r.SuperficeCorporea is then still called, with a weight of 0 and
    ''' an empty species.
    ''' </summary>
    Private Sub PesoTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PesoTextBox.TextChanged
        Dim Peso As Double = 0.0
        Dim Especie As String = ""

        Try
            Peso = PesoTextBox.Text
            Especie = EspecieComboBox.Text
        Catch ex As Exception

        End Try
        SuperficieCorporeaTextBox.Text = r.SuperficeCorporea(Especie, Peso)
    End Sub

    ''' <summary>
    ''' Downloads one fixed image over HTTP into a fixed local file, sending a NetworkCredential
    ''' with the request.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Dim reader As WebClient = New WebClient()
        Dim myCred As New NetworkCredential("USUARIO", "")
        reader.Credentials = myCred
        reader.DownloadFile("http://clinic-files.example/clinica/imagens/logotipo.png", "C:\\logotipo.png")

    End Sub

    ''' <summary>
    ''' Uploads one fixed local photo through My.Computer.Network.UploadFile with the configured FTP
    ''' user and password. It shows the progress UI (True) and uses a 500 ms connection timeout.
    ''' </summary>
    Private Sub btnUpload_Click(sender As System.Object, e As System.EventArgs)
        My.Computer.Network.UploadFile("D:\\Ralsanex_2015\\Arquivos\\BMP\\fotos\\12490_1.jpg", "http://www.clinic-files.example/assinantes/anexos/1/teste_X.jpg", My.Settings.UsuarioFTP, My.Settings.SenhaFTP, True, 500)
    End Sub

    ''' <summary>
    ''' Sends one fixed local file by FTP STOR. The params array only carries the target URI, source
    ''' path, user and password into the request.
    ''' </summary>
    Private Sub upload_metodo_x()
        Dim params(3) As String
        params(0) = "ftp://ftp.clinic-files.example/assinantes/anexos/1/12490_X.jpg"
        params(1) = "D:\Ralsanex_2015\Arquivos\BMP\fotos\12490_1.jpg"
        params(2) = My.Settings.UsuarioFTP
        params(3) = My.Settings.SenhaFTP

        Dim uriString As Uri = New Uri(params(0))
        Dim filename As String = params(1)
        Dim requestFTP As FtpWebRequest = CType(FtpWebRequest.Create(uriString), FtpWebRequest)
        requestFTP.Method = "STOR"
        requestFTP.UseBinary = True
        Dim fStream As FileStream = New FileStream(params(1), FileMode.Open)
        Dim br As BinaryReader = New BinaryReader(fStream)
        ' The whole file is read into memory first, so ContentLength can be set from its exact
        ' byte count before the request stream opens.
        Dim content() As Byte = br.ReadBytes(fStream.Length)
        br.Close()
        fStream.Close()
        requestFTP.ContentLength = content.Length
        requestFTP.Credentials = New NetworkCredential(params(2), params(3))

        ' Sending and reading the response are wrapped separately, so a write failure shows one
        ' message box and the response is still requested, which may show a second.
        Try
            Dim requestStream As Stream = requestFTP.GetRequestStream
            requestStream.Write(content, 0, content.Length)
            requestStream.Close()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            Dim response As FtpWebResponse = CType(requestFTP.GetResponse, FtpWebResponse)
            response.Close()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    Public Function UploadFile(FtpUrl As String, fileName As String, userName As String, password As String, Optional UploadDirectory As String = "") As String
        Dim fileInf As FileInfo = New FileInfo(fileName)
        Dim newFileName As String = fileInf.Name
        Dim url As String = String.Format("{0}{1}/{2}", FtpUrl, UploadDirectory, newFileName)
        Dim request As FtpWebRequest = CType(WebRequest.Create(FtpUrl & newFileName), FtpWebRequest)
        Dim status As Boolean = False

        ' With no proxy, the FTP connection goes straight to the host named in the URL.
        request.Proxy = Nothing
        request.Method = WebRequestMethods.Ftp.UploadFile
        request.Credentials = New NetworkCredential(userName, password)
        request.UseBinary = True
        request.UsePassive = True

        ' ReadAllBytes loads the entire file so its length can be declared before the upload
        ' stream is opened.
        Dim uploadData() As Byte = File.ReadAllBytes(fileName)
        request.ContentLength = uploadData.Length

        Try
            Dim stream As Stream = request.GetRequestStream()
            stream.Write(uploadData, 0, uploadData.Length)
            stream.Close()
            ' status becomes True only once all bytes were written and the stream closed. It is
            ' returned only when the response step fails.
            status = True
        Catch ex As Exception
            MsgBox(ex.toString)
        End Try

        'response exists a FTP response code, which shows statuses like: 
        'statusCode 226: Transfer complete
        'statusCode 530: User not logged in
        'statusCode 331: Username OK, need password to login
        'statusCode 425: Data connection information is incorrect
        Try
            Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                Return response.StatusDescription
            End Using
        Catch ex As Exception
            MsgBox(ex.toString)
        End Try

        Return status
    End Function

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        ' Uploads a fixed local photo into the attachment directory of subscriber 1 on the
        ' configured FTP server. The returned status text is discarded.
        UploadFile("ftp://" & My.Settings.ServidorFTP & "/html/assinantes/anexos/1/", "D:\Ralsanex_2015\Arquivos\BMP\fotos\12490_1.jpg", My.Settings.UsuarioFTP, My.Settings.SenhaFTP, "D:\Ralsanex_2015\Arquivos\BMP\fotos\")

    End Sub

    Private Sub EspecieComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles EspecieComboBox.SelectedIndexChanged
        ' The DataSource is cleared first because Items cannot be modified while the combo is
        ' data-bound. Clearing Items while bound would throw.
        RacaComboBox.DataSource = Nothing
        RacaComboBox.Items.Clear()
        ' Backslashes and single quotes in the species are doubled so the value stays inside one
        ' SQL string literal. For example, O'X becomes O''X.
        Dim SQL As String = "SELECT Raca, Codigo_Raca FROM racas WHERE Especie = '" + EspecieComboBox.Text.Replace("\", "\\").Replace("'", "''") + "' ORDER BY Raca"
        r.CarregaCombo(RacaComboBox, SQL)
    End Sub

    Private Sub btnCastracoes_Click(sender As System.Object, e As System.EventArgs) Handles btnCastracoes.Click
        ' Val gives 0 for an empty or zero id, so an animal never saved cannot get castration
        ' records.
        If Val(id_Animal) = 0.0 Then
            MsgBox("Salve o registro do animal primeiro.", , "Cadastro de castrações")
            Exit Sub
        End If
        ' Pending edits are saved without prompting (False) before the castration form opens
        ' non-modally in add mode with record id "0".
        If SalvarAlteracoes(False) Then
            Dim fCastracoes As New FormCadastroCastracoes("0", id_Animal, "ADICIONAR")
            fCastracoes.Show()
        End If
    End Sub

    Private Sub FormCadastroAnimais_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Each time the form is shown, it returns to the first tab and the name field, regardless
        ' of the tab left open earlier.
        TabControlanimais.SelectedIndex = 0
        NomeAnimalTextBox.Focus()
    End Sub

    Private Sub TabControlanimais_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControlanimais.SelectedIndexChanged
        ' Each tab index moves focus to its first useful control. Indexes 5 and 7 and above do
        ' nothing here.
        Select Case TabControlanimais.SelectedIndex
            Case 0
                NomeAnimalTextBox.Focus()
            Case 1
                RelatorioClinicoTextBox.Focus()
            Case 2
                DataDaUltimaVacina1TextBox.Focus()
            Case 3
                btnHotelAdicionar.Focus()
            Case 4
                btnTosaEditar.Focus()
            Case 6
                ' The attachment tab loads only on its first visit, guarded by JaCarregadoAnexos,
                ' because CarregarAnexos may need a network round trip.
                If JaCarregadoAnexos Then

                Else
                    Cursor.Current = Cursors.WaitCursor
                    CarregarAnexos()
                    JaCarregadoAnexos = True
                    Cursor.Current = Cursors.Default
                End If

        End Select
    End Sub

    Private Sub ButtonVacAdicionar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonVacAdicionar.Click
        GravarVacAplic()
    End Sub

    Private Sub GravarVacAplic()
        'Adicionar vacina aplicada
        If Val(id_Animal) < 1 Then
            If Not SalvarAlteracoes(False) Then Exit Sub
        End If
        Dim UltimaVacina As String = UltimaVacina1ComboBox.Text
        ' The suggested vaccine is taken from the first slot unless the second slot's date equals
        ' today in short-date form. That is the same format the double-click handlers write.
        If DataDaUltimaVacina2TextBox.Text = Today.ToShortDateString Then
            UltimaVacina = UltimaVacina2ComboBox.Text
        End If
        Dim FormVacAplic As New FormCadastroVacAplic("0", id_Animal, "ADICIONAR", UltimaVacina)
        ' The dialog is modal, so the grid reload below runs only after the user closes it.
        FormVacAplic.ShowDialog()
        FormVacAplic.Dispose()
        CarregaTabelaVacAplic()
    End Sub

    Private Sub ButtonVacExcluir_Click(sender As System.Object, e As System.EventArgs) Handles ButtonVacExcluir.Click
        If DataGridViewRelatVac.CurrentRow Is Nothing Then
            MsgBox("Selecione o registro a ser excluido.")
            Exit Sub
        End If
        ' Grid cell 2 holds the record key, and cells 1 and 0 fill the confirmation text "Excluir
        ' <cell 1> de <cell 0>?". Val(ID) > 0 rejects rows with a blank or zero key.
        Dim ID As String = DataGridViewRelatVac.CurrentRow.Cells(2).Value.ToString
        If Val(ID) > 0.0 Then
            If MsgBox("Excluir " + DataGridViewRelatVac.CurrentRow.Cells(1).Value.ToString + " de " + DataGridViewRelatVac.CurrentRow.Cells(0).Value.ToString + "?", MsgBoxStyle.YesNo, "Vacinas - Exclusão registro") = MsgBoxResult.Yes Then
                Dim Bd2 As New ClasseBancoDados("")
                Bd2.Abrir()
                Bd2.ComandoSQL = "DELETE FROM vacinasaplicadas WHERE Codigo_VacinaAplicada = @Codigo_VacinaAplicada"
                Bd2.CriaComandoSQL()
                Bd2.AdicionaParametros("@Codigo_VacinaAplicada", ID)
                ' The DELETE runs with a parameter, and the grid reloads only when it succeeds.
                ' r.DaUmTempo(2) is called before the reload.
                If Bd2.ExecutaSQL Then
                    r.DaUmTempo(2)
                    CarregaTabelaVacAplic()
                Else
                    MsgBox("Falha ao executar comando.")
                End If
                Bd2.Fechar()
            End If
        Else
            MsgBox("Selecione o registro a ser excluido.")
        End If
    End Sub

    Private Sub DataDaUltimaVacina1TextBox_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataDaUltimaVacina1TextBox.MouseDoubleClick
        ' Double-click fills in today's date in short-date format, the same format GravarVacAplic
        ' compares against.
        DataDaUltimaVacina1TextBox.Text = Today.ToShortDateString
    End Sub

    Private Sub DataDaUltimaVacina2TextBox_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataDaUltimaVacina2TextBox.MouseDoubleClick
        DataDaUltimaVacina2TextBox.Text = Today.ToShortDateString
    End Sub

    Private Sub RelatorioClinicoTextBox_Leave(sender As Object, e As System.EventArgs) Handles RelatorioClinicoTextBox.Leave
        ' r.CorSaida receives the leaving control before the day's visit is recorded.
        r.CorSaida(sender)
        GravaAtendimentos()
    End Sub

    Private Sub GravaAtendimentos()
        'Grava atendimento do dia escrito no final do relat[orio clínico
        Dim mascara = Today.ToShortDateString & "."
        If RelatorioClinicoTextBox.Text Like "*" & mascara & "*" Then

            Dim Bd1 As New ClasseBancoDados("")
            Bd1.Abrir()
            Try
                ' If a row already exists for this animal today, or the count query fails, nothing
                ' is inserted. Later edits to today's entry are therefore not recorded by this
                ' routine.
                Bd1.AtivaRdrRegistro("SELECT COUNT(Codigo_Atendimento) FROM atendimentos WHERE Data = '" + r.DataInvertida(Today.ToShortDateString, False) + "' AND Codigo_Animal = " + id_Animal)
                Bd1.rdrRegistro.Read()
                If Bd1.rdrRegistro(0) > 0 Then
                    Bd1.Fechar()
                    Exit Sub
                End If
            Catch ex As Exception
                Bd1.Fechar()
                Exit Sub
            End Try
            Bd1.Fechar()
            Dim atend As String = RelatorioClinicoTextBox.Text
            Dim posicao As Integer = 0
            Dim Bd As New ClasseBancoDados("")
            Bd.Abrir()
            Try
                ' InStr(j, ...) finds the first marker at or after j. Scanning j down from the end
                ' makes the first hit the last marker in the report, so the newest entry of the
                ' day is used.
                For j = Len(atend) To 1 Step -1
                    posicao = InStr(j, atend, mascara, CompareMethod.Binary)
                    If posicao > 0 Then
                        ' posicao + 11 skips the 11-character marker, and up to 80 characters
                        ' follow. With the marker at position 101, the stored text starts at 112.
                        atend = Mid(atend, posicao + 11, 80)
                        Exit For
                    End If
                Next
                ' A marker at the very end leaves an empty string, and no row is inserted.
                If atend.Length > 0 Then
                    Try
                        ' Parameters left over on this database object are cleared before the
                        ' INSERT builds its own. A failure to clear is ignored.
                        Bd.LimparParametros()
                    Catch ex As Exception

                    End Try
                    Try
                        Bd.ComandoSQL = "INSERT INTO atendimentos (id_assinante, Codigo_Animal, Data, Atendimento) VALUES (@id_assinante, @Codigo_Animal, @Data, @Atendimento)"
                        Bd.CriaComandoSQL()
                        Bd.AdicionaParametros("@id_assinante", Id_do_Assinante)
                        Bd.AdicionaParametros("@Codigo_Animal", id_Animal)
                        Bd.AdicionaParametros("@Data", r.DataInvertida(Today.ToShortDateString, False))
                        Bd.AdicionaParametros("@Atendimento", Mid(atend, 1, 80))
                        If Not Bd.ExecutaSQL Then
                            MsgBox("Falha ao inserir registro de atendiemento.")
                        End If
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception

            End Try
            ' The connection is closed whether or not the insert succeeded, since both Try blocks
            ' swallow errors.
            Bd.Fechar()
        End If
    End Sub

    Private Sub DataGridViewRelatVac_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DataGridViewRelatVac.DoubleClick
        CadastraVacina()

    End Sub

    Private Sub VisualizarAnexo()
        'visualiza o anexo atual
        If Not (BancoDadosLocal) Then
            ' Remote mode builds a web address from the subscriber id and the selected name. Local
            ' mode joins LocalPastaAnexos and the name. Either way, the result goes to
            ' r.ExecutarArquivo.
            r.ExecutarArquivo("http://clinic-files.example/assinantes/anexos/" + Id_do_Assinante + "/" + ComboBoxAnexos.Text)
        Else
            r.ExecutarArquivo(LocalPastaAnexos + "\" + ComboBoxAnexos.Text)
        End If
    End Sub

    Private Sub CarregarAnexos()
        Dim Arquivo As String = ""
        ' The list is cleared first, so a reload after an insert or delete shows only the current
        ' files.
        ComboBoxAnexos.Items.Clear()
        If Not (BancoDadosLocal) Then
            Try
                Dim request As FtpWebRequest = DirectCast(WebRequest.Create("ftp://" & My.Settings.ServidorFTP & "/html/assinantes/anexos/" + Id_do_Assinante + "/"), FtpWebRequest)
                ' ListDirectory returns one bare file name per line. Names are kept only when they
                ' start with this animal's id and "_".
                request.Method = WebRequestMethods.Ftp.ListDirectory
                request.Credentials = New NetworkCredential(My.Settings.UsuarioFTP, My.Settings.SenhaFTP)
                Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)

                Dim responseStream As Stream = response.GetResponseStream()
                Using reader As StreamReader = New StreamReader(responseStream)
                    Do While reader.Peek <> -1
                        Arquivo = reader.ReadLine
                        ' Attachments belong to the animal whose id and "_" start the file name;
                        ' InserirAnexo stores them as id_Animal + "_" + original name.
                        If Arquivo Like id_Animal + "_*" Then
                            ComboBoxAnexos.Items.Add(Arquivo)
                        End If
                    Loop
                End Using
                response.Close()
            Catch ex As Exception
                ' Any FTP failure leaves the list as filled so far and shows the error text.
                MsgBox(Err.Description, , "Combo Anexos")

            End Try
        Else
            Try
                If Not (IO.Directory.Exists(LocalPastaAnexos)) Then
                    Dim fullPath As System.IO.DirectoryInfo
                    fullPath = System.IO.Directory.CreateDirectory(LocalPastaAnexos)
                    MsgBox(fullPath.FullName, , "Criado pasta para anexos")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.DefaultButton1, "Erro ao abrir pasta de anexos")
            End Try
            Dim myFolder As New IO.DirectoryInfo(LocalPastaAnexos)
            ' Local mode filters by the same id_Animal + "_" prefix through the file-system search
            ' pattern.
            Dim myFiles() As IO.FileInfo = myFolder.GetFiles(id_Animal + "_*.*")
            Dim myFile As IO.FileInfo
            For j = 0 To myFiles.Length - 1
                myFile = myFiles.GetValue(j)
                ComboBoxAnexos.Items.Add(myFile.Name)
            Next
        End If

        ' An index is selected only when items exist, because index 0 on an empty list throws.
        If ComboBoxAnexos.Items.Count > 0 Then
            ComboBoxAnexos.SelectedIndex = 0
        End If

        Try
            ' The local folder is ensured in both modes because CarregaComboImagens always reads
            ' it. A missing folder would make its GetFiles throw.
            If Not (IO.Directory.Exists(LocalPastaAnexos)) Then
                Dim fullPath As System.IO.DirectoryInfo
                fullPath = System.IO.Directory.CreateDirectory(LocalPastaAnexos)
                MsgBox(fullPath.FullName, , "Criado pasta para anexos")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.DefaultButton1, "Erro ao abrir pasta de anexos")
        End Try

        CarregaComboImagens()
    End Sub

    ''' <summary>
    ''' Fills the image list from the local folder only, whatever BancoDadosLocal says. Names are
    ''' added in order: .png matches first, then .jpg, then .JPEG. Setting index 0 is wrapped
    ''' because the list may be empty.
    ''' </summary>
    Private Sub CarregaComboImagens()
        ComboBoxImagens.Items.Clear()
        Dim myFolder As New IO.DirectoryInfo(LocalPastaAnexos)
        Dim myFiles() As IO.FileInfo = myFolder.GetFiles(id_Animal + "_*.png")
        Dim myFile As IO.FileInfo
        For j = 0 To myFiles.Length - 1
            myFile = myFiles.GetValue(j)
            ComboBoxImagens.Items.Add(myFile.Name)
        Next

        myFiles = myFolder.GetFiles(id_Animal + "_*.jpg")
        For j = 0 To myFiles.Length - 1
            myFile = myFiles.GetValue(j)
            ComboBoxImagens.Items.Add(myFile.Name)
        Next

        myFiles = myFolder.GetFiles(id_Animal + "_*.JPEG")
        For j = 0 To myFiles.Length - 1
            myFile = myFiles.GetValue(j)
            ComboBoxImagens.Items.Add(myFile.Name)
        Next
        Try
            ComboBoxImagens.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InserirAnexo()
        ' An animal that could not be saved has no id to name its attachments with.
        If Not SalvarAlteracoes(False) AndAlso Val(id_Animal) < 1 Then Exit Sub
        Dim Arquivo As String
        Dim Tamanho As Double
        Dim SubArquivo As String
        Dim NomeArquivo As String = ""
        Dim ArquivoFtp As String = ""
        ' Remote mode accepts only PDFs of at most 300000 bytes, uploaded under the id-prefixed
        ' name. Local mode copies any of the listed types into LocalPastaAnexos. Both reload the
        ' lists afterwards.
        If Not (BancoDadosLocal) Then
            'ftp
            Try
                With OpenFileDialog1
                    .Title = "Inserir anexos de arquivos PDF menores de 300 Kb para " + NomeAnimalTextBox.Text
                    .InitialDirectory = LocalPastaAnexos
                    ' Setting FileName to a wildcard pattern makes the dialog open filtered to
                    ' PDFs.
                    .FileName = "*.pdf"
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        Dim querInfo As New System.IO.FileInfo(.FileName)
                        Tamanho = querInfo.Length
                        Arquivo = .safeFilename
                        ' Mid from Length - 2 takes the last three characters. For "exame.pdf" (9
                        ' characters) it starts at 7 and yields "pdf".
                        SubArquivo = Mid(Arquivo, Arquivo.Length - 2)
                        If SubArquivo.ToUpper <> "PDF" Or Tamanho > 300000 Then
                            MsgBox("Parâmetros incorretos", , "Upload de Arquivos PDF menores de 300 Kb")
                            Exit Sub
                        Else
                            ArquivoFtp = id_Animal + "_" + .SafeFileName
                            If MsgBoxResult.Yes = MsgBox("Salvar o arquivo " + .FileName + " em http:\\www.clinic-files.example\assinantes\anexos\" + Id_do_Assinante + "\" + ArquivoFtp + "?", MsgBoxStyle.YesNo, "Copiar arquivo") Then
                                ' The upload target is the subscriber's FTP directory plus the
                                ' id-prefixed name. CarregarAnexos then lists it through the same
                                ' prefix.
                                Dim request As FtpWebRequest = DirectCast(WebRequest.Create("ftp://" & My.Settings.ServidorFTP & "/html/assinantes/anexos/" + Id_do_Assinante + "/" + ArquivoFtp), FtpWebRequest)
                                request.Credentials = New NetworkCredential(My.Settings.UsuarioFTP, My.Settings.SenhaFTP)
                                request.Method = WebRequestMethods.Ftp.UploadFile
                                Dim fileContents As Byte() = System.IO.File.ReadAllBytes(.FileName)
                                Dim requestStream As Stream = request.GetRequestStream()
                                requestStream.Write(fileContents, 0, fileContents.Length)
                                requestStream.Close()
                                requestStream.Dispose()
                                CarregarAnexos()
                            End If
                        End If
                    End If
                End With
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        Else
            'local
            Try
                With OpenFileDialog1
                    .Title = "Inserir anexos (imagens, exames, etc) de " + NomeAnimalTextBox.Text
                    .InitialDirectory = LocalPastaAnexos
                    .FileName = "*.jpg;*.bmp;*.gif;*.pdf;*.doc*;*.jpeg;*.xls*;*.png"
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        ArquivoFtp = id_Animal + "_" + .SafeFileName
                        If MsgBoxResult.Yes = MsgBox("Salvar o arquivo " + .SafeFileName + " como " + LocalPastaAnexos + "\" + ArquivoFtp + "?", MsgBoxStyle.YesNo, "Copiar arquivo") Then
                            Try
                                ' Dir with vbDirectory returns the folder's own name when it
                                ' exists, so MkDir is tried unless that name is FOTOS. A failing
                                ' MkDir is swallowed.
                                If UCase(Dir(LocalPastaAnexos, vbDirectory)) <> "FOTOS" Then
                                    MkDir(LocalPastaAnexos)
                                End If
                            Catch ex As Exception
                            End Try
                            ' The copy gets the id-prefixed name, which is what CarregarAnexos and
                            ' CarregaComboImagens search for.
                            FileCopy(.FileName, LocalPastaAnexos + "\" + ArquivoFtp)
                            CarregarAnexos()
                        End If
                    End If
                End With
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    Private Sub ExcluirAnexo()
        ' Pending edits are saved before anything is deleted, and the result of that save is not
        ' checked.
        SalvarAlteracoes(False)
        If Not (BancoDadosLocal) Then
            MsgBox("Está rotina necessita ainda de implementação")
        Else
            'local
            Try
                With OpenFileDialog1
                    .Title = "Exclusão arquivos anexos de " + NomeAnimalTextBox.Text
                    .InitialDirectory = LocalPastaAnexos
                    ' The dialog opens filtered to names beginning with the animal's id, but the
                    ' file actually chosen is the one deleted.
                    .FileName = id_Animal + "*"
                    If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        ' Only Yes deletes; No and Cancel both leave the file.
                        If MsgBoxResult.Yes = MsgBox("Excluir " + .FileName, MsgBoxStyle.YesNoCancel, "Imagens de " + NomeAnimalTextBox.Text) Then
                            System.IO.File.Delete(.FileName)
                            CarregarAnexos()
                        End If
                    End If
                End With
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    Private Sub Vender()
        ' The sales dialog is modal, and its Vendas text is read before Dispose.
        Dim FVendas As New FormPetShopVendas(id_Cliente)
        FVendas.ShowDialog()
        ' Only a non-empty sale reloads the financial table, switches to tab 7 and appends the
        ' sale text on a new line of the financial report.
        If FVendas.Vendas.Length > 0 Then
            CarregaTabelaRelatFinanc()
            TabControlanimais.SelectedIndex = 7
            RelatFinanceiroTextBox.Text = RelatFinanceiroTextBox.Text + vbCrLf + FVendas.Vendas
        End If
        FVendas.Dispose()
    End Sub

    Private Sub ButtonVacAplicEditar_Click(sender As System.Object, e As System.EventArgs) Handles ButtonVacAplicEditar.Click
        'Editar aplicação de vacina
        Try
            ' With no current row, this line throws, and the Catch shows "Selecione um registro.".
            ' The edit form receives the record key and an empty animal id.
            Dim ID As String = DataGridViewRelatVac.CurrentRow.Cells(2).Value.ToString
            If Val(ID) > 0.0 Then
                Dim FormVacAplic As New FormCadastroVacAplic(ID, "", "EDITAR", "")
                FormVacAplic.ShowDialog()
                FormVacAplic.Dispose()
                CarregaTabelaVacAplic()
            End If
        Catch ex As Exception
            MsgBox("Selecione um registro.")
        End Try
    End Sub

End Class
