' Shared helpers for a Windows Forms application that keeps its data per subscriber, with most
' methods standing alone and called directly from forms. Backup folders under the application's
' ARQUIVOS\BACKUP directory are checked and pruned by reading a date from the last eight
' characters of each folder name. PodeExcluir blocks deletes while dependent rows exist, using
' ClasseBancoDados in an open, query, close cycle. Holidays flow from EFeriado through NomeCidade,
' which reads and normalizes the city name, to FeriadosTabela, which downloads and caches one XML
' file per year.
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Text
Imports IWshRuntimeLibrary

Partial Public Class ClasseRotinas

#Region "Criar Tooltip"

    ''' <summary>
    ''' A new ToolTip is created on every call, so calling this twice for the same control leaves
    ''' two tooltip components attached to it. Delays are in milliseconds, and ShowAlways makes the
    ''' tip appear even when the form is not active.
    ''' </summary>
    Public Sub CriaToolTip(ByVal Controle As Control, Mensagem As String)

        Dim toolTip1 As New ToolTip
        toolTip1.AutoPopDelay = 5000 'quanto tempo o tooltip ficara visivel, defaul é 5000
        toolTip1.InitialDelay = 500
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True

        ' Set up the tooltip text for the Controle
        toolTip1.SetToolTip(Controle, Mensagem)

    End Sub

#End Region

#Region "Existe BackUp recente"
    ''' <summary>
    ''' True as soon as any backup folder's date is at most dias days before today. The loop has no
    ''' early exit, so every folder is still parsed.
    ''' </summary>
    Public Function BackupOK(dias As Integer) As Boolean
        Dim _BackupOK As Boolean = False
        Dim DirBackups As String = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\"
        Dim Lista As ArrayList
        Dim data_existente As String = ""

        If Directory.Exists(DirBackups) Then

            Lista = New ArrayList(Directory.GetDirectories(DirBackups))

            For i As Integer = 0 To Lista.Count - 1

                ' Mid is 1-based, so starting at Length - 7 returns the last eight characters. For
                ' a 30-character path it starts at position 23 and returns characters 23 to 30,
                ' meaning the folder name must end in its eight-character date.
                data_existente = Mid(Lista(i).ToString, Lista(i).ToString.Length - 7)

                Try
                    ' DateDiff counts whole days from the folder's date to today. Folders whose
                    ' names do not convert throw inside DesinverteData or DateDiff, and the empty
                    ' Catch just skips them.
                    If DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Day, DesinverteData(data_existente), DateAndTime.Today) <= dias Then
                        _BackupOK = True
                    End If
                Catch ex As Exception

                End Try


            Next
        End If

        Return _BackupOK

    End Function
#End Region

#Region "ExcluirBackupsAntigos"
    ''' <summary>
    ''' Deletes every backup folder whose date is dias or more days old. A folder exactly dias days
    ''' old still counts as recent in BackupOK, so calling this afterwards with the same value
    ''' removes it.
    ''' </summary>
    Public Sub ExcluirBackupsAntigos(dias As Integer)
        Dim DirBackups As String = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\"
        Dim Lista As ArrayList
        Dim data_existente As String = ""

        If Directory.Exists(DirBackups) Then
            Lista = New ArrayList(Directory.GetDirectories(DirBackups))

            For i As Integer = 0 To Lista.Count - 1

                data_existente = Mid(Lista(i).ToString, Lista(i).ToString.Length - 7)

                Try
                    If DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Day, DesinverteData(data_existente), DateAndTime.Today) >= dias Then
                        ' The True argument deletes the folder recursively with all its contents.
                        ' Any IO failure is swallowed and the loop moves on to the next folder.
                        Directory.Delete(DirBackups & "\" & data_existente, True)
                    End If
                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

#End Region


#Region "Pode Excluir-Nao Excluir"
    ''' <summary>
    ''' Checks dependent tables in a fixed order and stops at the first one holding rows for id,
    ''' showing that table in a message and returning False. CONVENIOS and any table name not listed
    ''' fall through and return True without a query.
    ''' </summary>
    Public Function PodeExcluir(ByVal Tabela As String, id As Integer)
        Dim resultado As Boolean = True
        Dim numRegistros As Integer = 0
        Dim comandoSQL As String = ""
        ' One instance is reused for every check, and each query is wrapped in its own
        ' Abrir/Fechar pair so the connection is closed before any message box appears.
        Dim classe_banco_dados As New ClasseBancoDados("")

        Select Case Tabela.ToUpper

            Case "ANIMAIS"

                ' Every count is limited to the current subscriber through VG.Id_do_Assinante, so
                ' rows belonging to other subscribers never block the delete.
                comandoSQL = "Select Codigo_Animal FROM vacinasaplicadas WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Animal = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse animal na tabela de VACINAS APLICADAS", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

                comandoSQL = "Select Codigo_Animal FROM clin_horarios WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Animal = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse animal na tabela de HORA MARCADA", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

                comandoSQL = "Select Codigo_Animal FROM bthorarios WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Animal = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse animal na tabela de AGENDA DE BANHO E TOSA", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

                comandoSQL = "Select Codigo_Animal FROM hotel WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Animal = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse animal na tabela de HOSPEDAGEM", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

            Case "CONVENIOS"

            Case "CLIENTES"
                comandoSQL = "Select Codigo_Proprietario FROM animais WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Proprietario = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse cliente na tabela de ANIMAIS", Nothing, "Exclusão não permitida")
                    Return resultado
                End If


                comandoSQL = "Select Codigo_Proprietario FROM livrocaixa WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Proprietario = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse cliente no Livro Caixa", Nothing, "Exclusão não permitida")
                    Return resultado
                End If
            Case "TOSADORES"
                comandoSQL = "Select Codigo_Tosador FROM bthorarios WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Tosador = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse tosador na AGENDA DE BANHO E TOSA", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

            Case "FORNECEDORES"
                comandoSQL = "Select Codigo_Fornecedor FROM petshop WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Fornecedor = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse fornecedor no PET SHOP", Nothing, "Exclusão não permitida")
                    Return resultado
                End If
            Case "BTPROCEDIMENTOS"
                comandoSQL = "Select Codigo_Procedimento FROM btprecos WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_Procedimento = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse procedimento na tabela de PREÇOS DE PROCEDIMENTOS Do PETSHOP", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

            Case "ESPFARM"

                comandoSQL = "Select Codigo_EspFarm FROM medicamentos WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo_EspFarm = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a essa especialidade na tabela de MEDICAMENTOS", Nothing, "Exclusão não permitida")
                    Return resultado
                End If

            Case "ESP_MED"
                'HONORARIOS
                comandoSQL = "Select Codigo FROM honorarios WHERE id_assinante = " & VG.Id_do_Assinante & " And Codigo = " & id
                classe_banco_dados.Abrir()
                numRegistros = classe_banco_dados.NumeroDeRegistros(comandoSQL)
                classe_banco_dados.Fechar()

                If numRegistros > 0 Then
                    resultado = False
                    MsgBox("Existem " & numRegistros & " registros vinculados a esse grupo na TABELA DE HONORÁRIOS DA CLÍNICA", Nothing, "Exclusão não permitida")
                    Return resultado
                End If


        End Select

        ' Reached only when no check found rows, so resultado is still True here.
        Return resultado

    End Function

#End Region

#Region "Altera Id para Zero"

    ''' <summary>
    ''' Runs the Access/Jet ALTER COLUMN ... COUNTER(1, 1) statement, which restarts the autonumber
    ''' column at seed 1 with step 1. The table and column names are concatenated into the SQL as
    ''' given.
    ''' </summary>
    Public Function ZerarId(pasta As String, id As String, Conexao As String) As Boolean

        Dim bd As New ClasseBancoDados(Conexao)
        bd.Abrir()
        bd.ComandoSQL = "ALTER TABLE " & pasta & " ALTER COLUMN " & id & " COUNTER(1, 1);"
        ' The call order is Abrir, set ComandoSQL, CriaComandoSQL, then ExecutaSQL. The result
        ' mirrors whatever ExecutaSQL returns, and the connection is closed in either case.
        bd.CriaComandoSQL()
        If bd.ExecutaSQL() = False Then
            ZerarId = False
        Else
            ZerarId = True
        End If

        bd.Fechar()

        Return ZerarId

    End Function
#End Region

#Region "Coluna Botão Editar dos Grids"
    ''' <summary>
    ''' The column is added first and configured afterwards. Because UseColumnTextForButtonValue is
    ''' set, every row's button shows the pencil glyph instead of a cell value, and click handlers
    ''' can recognize the column by the name btnEditar.
    ''' </summary>
    Public Sub btnEditar(ByRef xDataGrid As DataGridView)

        Dim dtBtnAlterar As New DataGridViewButtonColumn

        xDataGrid.Columns.Add(dtBtnAlterar)

        With dtBtnAlterar
            .HeaderText = ""
            .Text = "✐"
            .Name = "btnEditar"
            .UseColumnTextForButtonValue = True
            .Width = 30
        End With

    End Sub
#End Region

#Region "Retorna Apenas Numeros"
    ''' <summary>
    ''' Keeps only numeric characters plus '.' and ',' and parses the result with the current
    ''' culture. For example, "R$ 1.234,56" becomes "1.234,56", which is 1234.56 under a
    ''' comma-decimal culture.
    ''' </summary>
    Public Function retornaSoNumero(Numero As String) As String

        Dim numeroTmp As Double = 0

        Try
            Dim stb As StringBuilder = New StringBuilder()
            Dim a() As Char = Numero.ToCharArray()

            For Each c As Char In a

                If Char.IsNumber(c) OrElse c.Equals("."c) OrElse c.Equals(","c) Then
                    stb.Append(c)
                End If

            Next

            ' An empty result, or separators the culture cannot parse, throws here and falls to
            ' the Catch. Char.IsNumber also accepts non-ASCII numeric characters, which can make
            ' the parse fail too.
            numeroTmp = Double.Parse(stb.ToString())

        Catch ex As Exception
            numeroTmp = 0
        End Try

        ' The Double is converted back to a String on return, so the text is formatted again with
        ' the current culture.
        Return numeroTmp

    End Function

#End Region

#Region "Remove Acentos"
    ''' <summary>
    ''' The two strings are paired by position: the character at index i of comAcentos is replaced
    ''' by the character at index i of semAcentos. Any edit must keep both strings aligned and of
    ''' equal length.
    ''' </summary>
    Public Function RemoveAcentos(texto As String) As String

        Dim comAcentos As String = "ŠŒŽšœžŸ¥µÀÁÂÃÄÅÆÇÈÉÊËÌÍÎÏÐÑÒÓÔÕÖØÙÚÛÜÝßàáâãäåæçèéêëìíîïðñòóôõöøùúûüýÿ"
        Dim semAcentos As String = "SOZsozYYuAAAAAAACEEEEIIIIDNOOOOOOUUUUYsaaaaaaaceeeeiiiionoooooouuuuyy"

        For i As Integer = 0 To comAcentos.Length - 1
            texto = Replace(texto, comAcentos(i), semAcentos(i))
        Next

        Return texto

    End Function
#End Region

#Region "Tratamento de Dados Feriados"

    ''' <summary>
    ''' The replacements match substrings anywhere in the name, are case-sensitive, and run in the
    ''' order shown, before accents are removed and the text is upper-cased. For example, "Sta Rita"
    ''' becomes "SANTA RITA".
    ''' </summary>
    Private Function AcertaNomeCidade(Cidade As String) As String
        Dim NewCidade As String = Replace(Cidade, "S.", "SAO")
        NewCidade = Replace(NewCidade, "Sta", "SANTA")
        NewCidade = Replace(NewCidade, "B.", "BERNARDO")
        NewCidade = Replace(NewCidade, "R.", "RIO")
        NewCidade = RemoveAcentos(NewCidade)
        NewCidade = NewCidade.ToUpper
        Return NewCidade
    End Function
#End Region

#Region "Buscar Feriados via Web na tabela"
    ''' <summary>
    ''' The cache file is keyed by year only, so uf and cidade affect just the first download for
    ''' that year. Later calls reuse the stored file whatever city they pass.
    ''' </summary>
    Public Function FeriadosTabela(ano As String, uf As String, cidade As String) As DataSet

        Dim DirFeriados As String = My.Application.Info.DirectoryPath & "\Arquivos\xml\"

        If Directory.Exists(DirFeriados) = False Then
            MkDir(DirFeriados)
        End If


        If File.Exists(DirFeriados & ano & "_feriados.xml") = False Then

            Dim xml As String = String.Empty

            Dim WC As New WebClient

            Dim Url As String = My.Settings.ServidorFeriados & "/?ano=" & ano & "&estado=" & uf & "&cidade=" & cidade & "&token=SEU_TOKEN_AQUI"
            Clipboard.SetText(Url)
            ' Download errors are not caught here and propagate to the caller. EFeriado is one
            ' caller that absorbs them.
            xml = WC.DownloadString(Url)

            Dim file As New System.IO.StreamWriter(DirFeriados & ano & "_feriados.xml")
            file.Write(xml)
            file.Close()

        End If

        Dim reader As XmlReader = XmlReader.Create(DirFeriados & ano & "_feriados.xml", New XmlReaderSettings())
        Dim ds As New DataSet()

        ' XML that cannot be read leaves an empty DataSet, and callers must cope with missing
        ' tables. Such a file is deleted, so the next call for that year asks the service again.
        Try
            ds.ReadXml(reader)
            reader.Close()
        Catch ex As Exception
            reader.Close()
            File.Delete(DirFeriados & ano & "_feriados.xml")
        End Try

        Return ds

    End Function

#End Region

#Region "É Feriado"
    ''' <summary>
    ''' Uses the second table of the holiday DataSet, comparing column 0 with the date's short
    ''' string in the current culture. A row counts when column 3 starts with "Feriado" or contains
    ''' "Facultativo". Any failure, including a missing table, yields False.
    ''' </summary>
    Public Function EFeriado(data As Date) As Boolean
        Dim assinante As New ClasseAssinantes
        Dim retorno As Boolean = False
        Try
            ' The state comes from a new ClasseAssinantes, and NomeCidade runs a database query on
            ' every call.
            Dim dstabela As DataSet = FeriadosTabela(data.Year.ToString, (assinante.estado), NomeCidade)

            For i As Integer = 0 To dstabela.Tables(1).Rows.Count - 1

                If data.ToShortDateString = dstabela.Tables(1).Rows(i).ItemArray(0).ToString And
                                        (dstabela.Tables(1).Rows(i).ItemArray(3).ToString Like "Feriado*" Or dstabela.Tables(1).Rows(i).ItemArray(3).ToString Like "*Facultativo*") Then
                    retorno = True
                End If

            Next

        Catch ex As Exception

        End Try

        Return retorno

    End Function

#End Region

#Region "Último Dia Do Mês"
    ''' <summary>
    ''' Builds the first day of the date's month, adds one month, then steps back one day. Any day
    ''' in April gives April 1, then May 1, then April 30. Leap years are handled by the calendar
    ''' arithmetic, and the time part of datax is dropped.
    ''' </summary>
    Public Function UltimoDia(datax As Date) As Date

        Dim retorno As Date

        retorno = (DateAdd("m", 1, (DateSerial(Year(datax), Month(datax), 1))))
        retorno = DateAdd("d", -1, retorno)

        Return retorno

    End Function
#End Region

#Region "ONLINE"
    ''' <summary>
    ''' IsAvailable reports only whether any network connection is up. It does not show that the
    ''' holiday service or the internet is reachable.
    ''' </summary>
    Public Function OnLine() As Boolean

        Dim status As Boolean = False

        If My.Computer.Network.IsAvailable Then
            status = True
        End If

        Return status

    End Function

#End Region

#Region "Criar Atalho"
    ''' <summary>
    ''' Skips creation when any desktop file name ends with the product name plus ".lnk". Otherwise
    ''' it creates a WSH shortcut to the executable beside the application, and any error is
    ''' silently ignored.
    ''' </summary>
    Public Sub CriarAtalho()
        Dim atalhoFile As String

        For Each atalhoFile In My.Computer.FileSystem.GetFiles(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop))
            If atalhoFile Like "*" & My.Application.Info.ProductName & ".lnk" Then
                Exit Sub
            End If
        Next

        Try
            Dim targetExecutable As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.ProductName & ".exe"

            Dim shell = New WshShell
            Dim whereToPutShortcut As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & "\" & My.Application.Info.ProductName & ".lnk"
            Dim shortcut As IWshShortcut = DirectCast(shell.CreateShortcut(whereToPutShortcut), IWshShortcut)
            shortcut.TargetPath = targetExecutable
            shortcut.WorkingDirectory = Path.GetDirectoryName(targetExecutable)
            ' Window style 1 opens the program in a normal window.
            shortcut.WindowStyle = 1
            shortcut.Description = "Atalho para " & My.Application.Info.ProductName
            shortcut.Save()

            MessageBox.Show("Atalho criado com sucesso!")

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Nome da Cidade"
    ''' <summary>
    ''' The subscriber's state is used as the table name in the CEP database, and only the first
    ''' row's first column is read. The name is returned normalized by AcertaNomeCidade, or as an
    ''' empty string when no row matches.
    ''' </summary>
    Public Function NomeCidade() As String

        Dim retorno As String = ""
        Dim assinante As New ClasseAssinantes

        Dim ComandoSQl As String = "SELECT CIDADE FROM " & assinante.estado & " WHERE id_cidade = " & assinante.id_cidade

        Dim banco As New ClasseBancoDados("CEP")
        banco.Abrir()
        banco.AtivaRdrRegistro(ComandoSQl)

        If banco.rdrRegistro.Read() Then
            retorno = banco.rdrRegistro(0).ToString

            retorno = AcertaNomeCidade(retorno)
        End If

        banco.Fechar()

        Return retorno

    End Function
#End Region

#Region "Pega Versao do Executavel"
    ''' <summary>
    ''' GetVersionInfo throws when the file does not exist. FileVersion is Nothing when the file has
    ''' no version resource, so callers can receive Nothing.
    ''' </summary>
    Public Function Versao(ByVal aplic As String) As String

        ' Object da classe
        Dim objVersaoEXE As FileVersionInfo

        ' Recupera as informações de versão do aplicativo selecionado
        objVersaoEXE = FileVersionInfo.GetVersionInfo(aplic)

        ' Recuperando ...
        Dim FileVersion As String = objVersaoEXE.FileVersion

        Return FileVersion

    End Function
#End Region

End Class
