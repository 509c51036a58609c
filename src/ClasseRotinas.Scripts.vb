' Turns a ten-digit amount into Portuguese words for the billions range, saves a rabies-vaccine
' laboratory and batch number to a text file, and exports the current subscriber's rows as SQL
' INSERT scripts or as XML. Every export opens a ClasseBancoDados connection and filters rows by
' VG.Id_do_Assinante. Every value is written as a quoted, escaped string, so the scripts carry no
' column types. ScriptPasta returns its script as text, and backup_script_Novo writes one .sql
' file per table into a folder named after today's date. TableParaScrip and TableParaXML each
' write one dated file per table and return its path or the exception text.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.IO.Stream
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Mail
Partial Public Class ClasseRotinas

    ''' <summary>
    ''' Expects the amount as a digit string with the billions digit at position 1 and the units
    ''' digit at position 10. Unidade(...,1) names the first digit, and its result "UM" picks the
    ''' singular BILHAO over the plural BILHOES.
    ''' </summary>
    Private Function Bilhao(ByRef ValorComoTexto As String) As String
        'Tratamento de bilhões

        On Error GoTo fim
        Dim valor As String
        Dim pos As Int16
        If Unidade(ValorComoTexto, 1) = "UM" Then
            valor = Unidade(ValorComoTexto, 1) & " BILHAO"

            Bilhao = valor

        Else
            valor = Unidade(ValorComoTexto, 1) & " BILHOES"

            Bilhao = valor
        End If

        ' When digits 2 to 10 are all zero the amount is a whole number of billions, so only the
        ' name is returned; for example, "3000000000" stops here.
        If Mid(ValorComoTexto, 2, 10) = "000000000" Then 'Parou no Bilhão
            Exit Function
        End If

        ' Only the first non-zero group below the billions is tested and handed on, joined with "
        ' E ". The groups sit at positions 2-4 (millions), 5-7 (thousands), and then 8, 9 and 10.
        If Mid(ValorComoTexto, 2, 3) <> "000" Then
            'Tratamento de milhões

            Bilhao = valor & " E " & Milhao(ValorComoTexto)
            Exit Function
        End If
        If Mid(ValorComoTexto, 5, 3) <> "000" Then
            'Tratamento de milhares

            Bilhao = valor & " E " & Milhar(ValorComoTexto)
            Exit Function
        End If
        ' For hundreds, tens and units, pos is 10, the last digit position. Example: "1000000050"
        ' fails the millions, thousands and hundreds tests and reaches the tens branch, because
        ' digit 9 is 5.
        If Mid(ValorComoTexto, 8, 1) <> "0" Then
            pos = 10

            'Tratamento de centenas

            Bilhao = valor & " E " & Centena(ValorComoTexto, pos)
            Exit Function
        End If
        If Mid(ValorComoTexto, 9, 1) <> "0" Then
            pos = 10

            'Tratamento de dezenas

            Bilhao = valor & " E " & Dezena(ValorComoTexto, pos)
            Exit Function
        End If
        If Mid(ValorComoTexto, 10, 1) <> "0" Then
            pos = 10

            'Tratamento de unidades

            Bilhao = valor & " E " & Unidade(ValorComoTexto, pos)

        End If
        Exit Function

' Any unhandled runtime error here or in the helpers it calls lands at this label through On
' Error, so callers get an empty string instead of an exception.
fim:

        Bilhao = ""    'Retorna vazio em caso de erro
    End Function
    ''' <summary>
    ''' Asks for the laboratory and batch number and stores them as two lines in Lab_Part.svt,
    ''' replacing any earlier content; a cancelled InputBox yields an empty line.
    ''' </summary>
    Public Sub GravarPartidaVacRaiva()
        Dim labPart, NumPart, arq As String
        labPart = InputBox("Laboratório:", "Vacinação Antirábica")
        NumPart = InputBox("Partida Nº:", "Vacinação Antirábica")
        arq = My.Application.Info.DirectoryPath & "\Arquivos\svt\Lab_Part.svt"
        Dim conteudo As String = labPart & vbNewLine & NumPart
        Dim objWrite As New System.IO.StreamWriter(arq)

        ' Errors while writing are swallowed without a message.
        Try
            objWrite.Write(conteudo)
            objWrite.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds one INSERT statement per row of table pasta for the current subscriber and returns
    ''' them concatenated, each preceded by a line break; with no matching rows the result is an
    ''' empty string.
    ''' </summary>
    Public Function ScriptPasta(pasta As String) As String
        Dim strSql, sqlScript, TabelaScript As String
        sqlScript = "INSERT INTO " & pasta & "("
        TabelaScript = ""
        ScriptPasta = ""
        Dim dadoscampos(), campos As String
        Dim bd As New ClasseBancoDados("")
        bd.Abrir()
        dadoscampos = bd.Campos(pasta)
        strSql = "SELECT "
        campos = ""

        For Col As Integer = 0 To dadoscampos.Length - 1
            If Col = 0 Then
                strSql = strSql & dadoscampos(Col)
                sqlScript = sqlScript & dadoscampos(Col)
            Else
                strSql = strSql & ", " & dadoscampos(Col)
                sqlScript = sqlScript & ", " & dadoscampos(Col)
            End If
        Next
        sqlScript = sqlScript & ") " & "VALUES ('"
        strSql = strSql & " FROM " & pasta & " WHERE id_assinante = " & VG.Id_do_Assinante

        bd.Fechar()

        bd.Abrir()

        bd.AtivaRdrRegistro(strSql)

        Dim I As Integer = 0
        Try

            While bd.rdrRegistro.Read = True
                campos = ""

                ' Every value, numbers and dates included, becomes a quoted string escaped by
                ' MySqlHelper.EscapeString, and DBNull turns into an empty string. Example:
                ' columns id and nome with the row (7, Ana) give INSERT INTO pasta(id, nome)
                ' VALUES ('7','Ana');
                For I = 0 To dadoscampos.Length - 1
                    If I = 0 Then
                        campos = MySqlHelper.EscapeString(bd.rdrRegistro(I).ToString)
                    Else
                        Try
                            campos = campos & "','" & MySqlHelper.EscapeString(bd.rdrRegistro(I).ToString)
                        Catch ex As Exception
                            campos = campos & "','"
                        End Try
                    End If

                Next

                TabelaScript = sqlScript & campos & "');"
                ScriptPasta = ScriptPasta & vbCrLf & TabelaScript
            End While

        Catch ex As Exception
            ' A read error shows its message, and the function still returns the statements built
            ' before it.
            MsgBox(ex.Message)
        End Try
        bd.Fechar()

    End Function
    ''' <summary>
    ''' verifica lets callers skip the demo check. When verifica is True and EDemo is set on a new
    ''' ClasseRotinas instance, the backup is refused.
    ''' </summary>
    Public Sub backup_script_Novo(verifica As Boolean)
        Dim sqlScript, TabelaScript As String
        Dim rot As New ClasseRotinas
        If verifica Then
            If rot.EDemo Then
                MsgBox("Procedimento não permitido", MsgBoxStyle.OkOnly, "Aplicativo Demonstrativo")
                Exit Sub
            End If
        End If

        Dim pastas() As String
        Dim bd As New ClasseBancoDados("")
        pastas = bd.Pastas
        ' The target folder is named after today's date through DataInvertida, so only one script
        ' backup per day is made. An existing folder ends the routine whichever button the user
        ' presses.
        Dim caminho As String = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\SCRIPT\" & DataInvertida(Today.ToShortDateString, False)
        'Verifica se já existe o backup
        If Directory.Exists(caminho) = False Then
            'não existe o diretório de destino, caso necessário, cria-se:
            MkDir(caminho)
        Else
            MsgBox("Já existe backup de hoje em " & caminho, MsgBoxStyle.OkCancel, "Backup do Banco de Dados")
            Exit Sub

        End If

        caminho = caminho & "\"

        Cursor.Current = Cursors.WaitCursor

        For I As Integer = 0 To pastas.Length - 1

            ' Every table from bd.Pastas except these three gets its own file named after the
            ' table.
            If Not pastas(I) = "assinantes" And Not pastas(I) = "formularios" And Not pastas(I) = "impressos" Then 'não tem assinantes que são outros bancos

                Try

                    Dim objWriter As New System.IO.StreamWriter(caminho & pastas(I) & ".sql")
                    sqlScript = "INSERT INTO " & pastas(I) & "("
                    TabelaScript = ""
                    Dim dadoscampos(), campos As String
                    Dim bd1 As New ClasseBancoDados("")
                    bd1.Abrir()
                    dadoscampos = bd1.Campos(pastas(I))
                    bd1.Fechar()
                    ' As in ScriptPasta, the column order from bd1.Campos fixes both the SELECT
                    ' and the INSERT header, and each row's INSERT is written as one line.
                    Dim strSql As String = "SELECT  "
                    campos = ""
                    Dim Col As Integer = 0
                    For Col = 0 To dadoscampos.Length - 1
                        If Col = 0 Then
                            strSql = strSql & dadoscampos(Col)
                            sqlScript = sqlScript & dadoscampos(Col)
                        Else
                            strSql = strSql & ", " & dadoscampos(Col)
                            sqlScript = sqlScript & ", " & dadoscampos(Col)
                        End If
                    Next
                    sqlScript = sqlScript & ") " & "VALUES ('"
                    strSql = strSql & " FROM " & pastas(I) & " WHERE id_assinante = " & VG.Id_do_Assinante
                    ' Errors while reading rows show their message but still let the writer close,
                    ' leaving a partly written file. Errors outside this block, such as failing to
                    ' create the file, are reported for that table and the loop moves on.
                    Try

                        Dim c As Integer = 0
                        Dim bd4 As New ClasseBancoDados("")
                        bd4.Abrir()
                        bd4.AtivaRdrRegistro(strSql)

                        While bd4.rdrRegistro.Read = True

                            campos = ""

                            For c = 0 To dadoscampos.Length - 1
                                If c = 0 Then
                                    campos = MySqlHelper.EscapeString(bd4.rdrRegistro(c).ToString)
                                Else
                                    Try
                                        campos = campos & "','" & MySqlHelper.EscapeString(bd4.rdrRegistro(c).ToString)
                                    Catch ex As Exception
                                        campos = campos & "','"
                                    End Try
                                End If

                            Next

                            TabelaScript = sqlScript & campos & "');"
                            objWriter.WriteLine(TabelaScript)

                        End While
                        bd4.Fechar()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    objWriter.Close()

                Catch ex As Exception
                    MsgBox("Erro em backup de " & pastas(I))
                End Try
            End If

        Next
        Cursor.Current = Cursors.Default
        MsgBox("Foram criados scripts do banco de dados em " & caminho, , "Backup")
    End Sub
    ''' <summary>
    ''' Writes every row of pasta for the current subscriber as INSERT statements into
    ''' &lt;date&gt;_&lt;pasta&gt;.sql in the SCRIPT folder and returns that path. On any exception
    ''' it returns the exception text instead, so callers must tell the two apart.
    ''' </summary>
    Public Function TableParaScrip(pasta As String) As String
        Try

            Dim cam_scrip, strsql, inssql As String
            Dim TabelaDoBanco As DataTable
            cam_scrip = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\SCRIPT\"
            If Directory.Exists(cam_scrip) = False Then
                'não existe o diretório de destino, caso necessário, cria-se:
                MkDir(cam_scrip)
            End If
            ' StreamWriter replaces an existing file, so exporting the same table twice on one day
            ' keeps only the last export.
            Using objWriter As New System.IO.StreamWriter(cam_scrip & DataInvertida(Today.ToShortDateString, False) & "_" & pasta & ".sql")
                ' With SELECT *, the column list comes from the DataTable's columns, not from
                ' bd.Campos.
                strsql = "SELECT * FROM " & pasta & " WHERE id_assinante = " & VG.Id_do_Assinante
                Dim bd As New ClasseBancoDados("")
                bd.Abrir()

                TabelaDoBanco = bd.RetornaTable(strsql)
                bd.Fechar()
                For Linha As Integer = 0 To TabelaDoBanco.Rows.Count - 1
                    inssql = "INSERT INTO " & pasta & "("
                    For Coluna As Integer = 0 To TabelaDoBanco.Columns.Count - 1
                        inssql = inssql & TabelaDoBanco.Columns.Item(Coluna).ColumnName
                        If Coluna < TabelaDoBanco.Columns.Count - 1 Then
                            inssql = inssql & ","
                        End If
                    Next
                    inssql = inssql & ") VALUES ("
                    ' Values are wrapped as quoted strings: for columns a, b and c the output is
                    ' 'a','b','c', and DBNull values become ''.
                    For Coluna As Integer = 0 To TabelaDoBanco.Columns.Count - 1
                        If Coluna = 0 Then : inssql = inssql & "'" : End If
                        inssql = inssql & MySqlHelper.EscapeString(TabelaDoBanco.Rows(Linha).ItemArray(Coluna).ToString)
                        If Coluna < TabelaDoBanco.Columns.Count - 1 Then
                            inssql = inssql & "','"
                        Else : inssql = inssql & "'"
                        End If
                    Next
                    inssql = inssql & ");"
                    objWriter.WriteLine(inssql)
                Next
                Cursor.Current = Cursors.Default
            End Using
            TableParaScrip = cam_scrip & DataInvertida(Today.ToShortDateString, False) & "_" & pasta & ".sql"
        Catch ex As Exception
            TableParaScrip = ex.ToString
        End Try
    End Function
    ''' <summary>
    ''' Performs the same export as TableParaScrip but as XML: a table root, one element per row
    ''' named after pasta, and one child per column named after that column. Returns the file path
    ''' or the exception text.
    ''' </summary>
    Public Function TableParaXML(pasta As String) As String
        Try
            Dim cam_scrip, strsql, inssql As String
            Dim TabelaDoBanco As DataTable
            cam_scrip = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\XML\"
            If Directory.Exists(cam_scrip) = False Then
                'não existe o diretório de destino, caso necessário, cria-se:
                MkDir(cam_scrip)
            End If
            Using objWriter As New System.IO.StreamWriter(cam_scrip & DataInvertida(Today.ToShortDateString, False) & "_" & pasta & ".xml")
                strsql = "SELECT * FROM " & pasta & " WHERE id_assinante = " & VG.Id_do_Assinante

                Dim bd As New ClasseBancoDados("")
                bd.Abrir()
                TabelaDoBanco = bd.RetornaTable(strsql)
                bd.Fechar()
                inssql = "<?xml version='1.0' encoding='UTF-8'?>" & vbCrLf & "<table>"
                objWriter.WriteLine(inssql)
                For Linha As Integer = 0 To TabelaDoBanco.Rows.Count - 1
                    inssql = "<" & pasta & ">"
                    For Coluna As Integer = 0 To TabelaDoBanco.Columns.Count - 1
                        inssql = inssql & "<" & TabelaDoBanco.Columns.Item(Coluna).ColumnName & ">"

                        ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into
                        ' entities, so cell text cannot break the markup.
                        inssql = inssql & System.Security.SecurityElement.Escape(TabelaDoBanco.Rows(Linha).ItemArray(Coluna).ToString)
                        inssql = inssql & "</" & TabelaDoBanco.Columns.Item(Coluna).ColumnName & ">"

                    Next
                    inssql = inssql & "</" & pasta & ">"
                    objWriter.WriteLine(inssql)
                Next
                inssql = "</table>"
                objWriter.WriteLine(inssql)
                Cursor.Current = Cursors.Default
            End Using
            TableParaXML = cam_scrip & DataInvertida(Today.ToShortDateString, False) & "_" & pasta & ".xml"
        Catch ex As Exception
            TableParaXML = ex.ToString
        End Try
    End Function
End Class
