Imports MySql.Data.MySqlClient
Imports System.IO


Partial Public Class ClasseRotinas

    ''' <summary>
    ''' Returns False when the input contains any of the listed words or characters; the comparison
    ''' is case-insensitive, so "SELECT " and "Select " are both caught.
    ''' </summary>
    Public Function String_Ok(ByVal X_input As String) As Boolean

        ' Each keyword includes its trailing space, so "selection" passes but "select x" is
        ' rejected.
        Dim tx() As String = {"select ", "insert ", "update ", "delete ", "drop ", "'", ";", """", "{"}

        Dim retorno As Boolean = True
        Dim i As Integer

        ' The loop does not stop at the first match, so an input containing both "drop " and ";"
        ' shows the message box twice.
        For i = LBound(tx) To UBound(tx)
            If InStr(1, X_input, tx(i), CompareMethod.Text) <> 0 Then
                retorno = False
                MsgBox("Não utilize no texto: " + vbCrLf +
                       "select, insert, update, delete, drop, aspas simples ou duplas, ponto e vírgula e chaves.",
                       MsgBoxStyle.Information, "Palavras ou caracteres não aceitos")
            End If
        Next

        Return retorno
    End Function

    ''' <summary>
    ''' Counts open forms whose Name equals the given form's Name, so it matches any open instance
    ''' with that name, not only this exact object.
    ''' </summary>
    Public Function isOpened(ByVal frm As Form) As Boolean
        Dim collection As New FormCollection
        Dim aberto As Integer
        collection = Application.OpenForms

        aberto = 0
        For Each frm2 As Form In collection
            If frm2.Name = frm.Name Then
                aberto = aberto + 1
            End If
        Next
        isOpened = IIf(aberto > 0, True, False)
    End Function

    ''' <summary>
    ''' Returns True only when no form with this Name is open; otherwise it returns False,
    ''' optionally warns, and calls Focus on the instance passed in.
    ''' </summary>
    Public Function JaAberto(ByVal frm As Form, ByVal msg As Boolean)
        Dim valor As Boolean = False
        Try
            If Not (isOpened(frm)) Then
                valor = True
            Else
                If msg = True Then
                    MsgBox("Formulário já aberto")
                End If
                frm.Focus()
            End If
        Catch ex As Exception
            ' Any exception is only shown to the user, and the function then returns False.
            MsgBox(ex.ToString, , "Ralsanex")
        End Try
        Return (valor)
    End Function

    ''' <summary>
    ''' Uses the same Name check as JaAberto but shows the form itself instead of returning a flag.
    ''' </summary>
    Public Sub AbrirFormulario(ByVal frm As Form, ByVal msg As Boolean)
        Try
            If Not (isOpened(frm)) Then
                frm.Show()
            Else
                If msg = True Then
                    MsgBox("Formulário já aberto")
                End If
                frm.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, , "Ralsanex")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored RTF header text for the current subscriber from the "impressos" row named
    ''' 'Cabeçalho'.
    ''' </summary>
    Public Function RetornaTextoCabecalho() As String
        Dim banco As New ClasseBancoDados("")
        banco.Abrir()
        Dim SQL As String = "SELECT rtf FROM impressos " _
                            & "WHERE id_assinante = " & VG.Id_do_Assinante & " AND nome = 'Cabeçalho'"
        banco.AtivaRdrRegistro(SQL)
        ' Only the first row is used; if there is none, reading the column throws, the message box
        ' appears and an empty string is returned.
        banco.rdrRegistro.Read()
        Dim retorno As String = ""
        Dim oUsers As ClasseUsuarios
        Try
            retorno = banco.rdrRegistro("rtf").ToString
            ' The stored text holds substitute characters that are turned back here: "¨" and "^"
            ' become a single quote and "~" becomes a backslash, so "¨a~b" comes back as "'a\b".
            retorno = Replace(retorno, "¨", "'")
            retorno = Replace(retorno, "^", "'")
            retorno = Replace(retorno, "~", "\")
        Catch ex As Exception
            MsgBox(ex.ToString, , "Texto rtf Cabeçalho")
        Finally
            ' The connection is closed whether or not the read succeeded.
            banco.Fechar()
        End Try
        oUsers = New ClasseUsuarios(VG.Cod_Usuario)
        Return retorno
    End Function

    Public Sub DataGridParaExcel(ByRef xDataGrid As DataGridView)

        Cursor.Current = Cursors.WaitCursor

        If xDataGrid.Rows.Count > 0 Then
            ' Starts an Excel instance through COM interop and adds a new workbook whose active
            ' sheet receives the cells.
            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            Try
                oExcel.Application.Workbooks.Add()

                Dim xCabecalho As Integer = xDataGrid.Columns.Count

                Dim i As Integer
                ' Excel cells are 1-based, so grid column 0 goes to sheet column 1, and the
                ' headers fill row 1.
                For i = 1 To xCabecalho
                    oExcel.Cells(1, i) = xDataGrid.Columns(i - 1).HeaderText
                Next

                ' Data starts on sheet row 2 (grid row i goes to row i + 2) and stops one short of
                ' Rows.Count, so with 5 grid rows only rows 0 to 3 are written, on sheet rows 2 to
                ' 5.
                For i = 0 To xDataGrid.Rows.Count - 2
                    For j As Integer = 0 To xDataGrid.Columns.Count - 1
                        oExcel.Cells(i + 2, j + 1) = Convert.ToString(xDataGrid.Rows(i).Cells(j).Value)
                    Next
                Next

                oExcel.Columns.AutoFit()
                ' Excel is left open and visible for the user instead of being saved or closed
                ' here.
                oExcel.Visible = True

            Catch ex As Exception
                MessageBox.Show("Erro : " & ex.Message)
                ' On an error the Excel instance is closed so it does not keep running unseen.
                oExcel.Quit()
            End Try
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds an XML string of every row the current subscriber owns in the table named by pasta,
    ''' with one element per row and one child per column.
    ''' </summary>
    Public Function RdrParaXML(ByVal pasta As String) As String
        Dim sqlTables As String
        Dim banco As New ClasseBancoDados("")
        banco.Abrir()
        ' Column names come from a separate connection before the data query, and the same list is
        ' used to read each field and to name each XML element.
        Dim arrColunas() As String = banco.Campos(pasta)
        banco.Fechar()
        ' Backticks inside the table name are doubled so the name stays one quoted identifier.
        sqlTables = "SELECT * FROM `" & pasta.Replace("`", "``") & "` WHERE id_assinante = " & VG.Id_do_Assinante

        Dim i As Integer = 0
        Dim texto As String = "<?xml version='1.0' encoding='UTF-8'?>" & vbCrLf
        texto = texto & "<table>" & vbCrLf
        Dim banco1 As New ClasseBancoDados("")
        banco1.Abrir()
        banco1.AtivaRdrRegistro(sqlTables)

        While banco1.rdrRegistro.read
            texto = texto & "<" & pasta & ">"
            For i = 0 To arrColunas.Length - 1
                texto = texto & "<" & arrColunas(i) & ">"
                Try
                    ' Only the value is escaped; table and column names are written into tags as
                    ' they are. A column that cannot be read leaves its element empty.
                    texto = texto & System.Security.SecurityElement.Escape(banco1.rdrRegistro(arrColunas(i)).ToString)
                Catch ex As Exception

                End Try
                texto = texto & "</" & arrColunas(i) & ">"
            Next
            texto = texto & "</" & pasta & ">" & vbCrLf
        End While
        banco.Fechar()
        banco1.Fechar()
        texto = texto & "</table>"
        Cursor.Current = Cursors.Default
        Return texto
    End Function

    ''' <summary>
    ''' Builds the same XML layout from a grid, using each column's Name as its element name and
    ''' pasta as the row element.
    ''' </summary>
    Public Function DataGridParaXML(ByRef xDataGrid As DataGridView, ByVal pasta As String) As String
        If xDataGrid.RowCount < 1 Then
            MsgBox("A pesquisa está vazia.", MsgBoxStyle.Information, "Exportar tabela para XML")
            Return ""
        End If
        Dim linha As Integer = 0
        Dim coluna As Integer = 0
        Dim texto As String = "<?xml version='1.0' encoding='UTF-8'?>" & vbCrLf
        texto = texto & "<table>" & vbCrLf
        Cursor.Current = Cursors.WaitCursor

        ' As in the Excel export, the loop ends at RowCount - 2, so the grid's last row is not
        ' written.
        For linha = 0 To xDataGrid.RowCount - 2
            texto = texto & "<" & pasta & ">"
            For coluna = 0 To xDataGrid.ColumnCount - 1
                texto = texto & "<" & xDataGrid.Columns(coluna).Name & ">"
                texto = texto & System.Security.SecurityElement.Escape(Convert.ToString(xDataGrid.Rows(linha).Cells(coluna).Value))
                texto = texto & "</" & xDataGrid.Columns(coluna).Name & ">"
            Next
            texto = texto & vbTab & "</" & pasta & ">" & vbCrLf
        Next
        texto = texto & "</table>"
        Cursor.Current = Cursors.Default
        Return texto
    End Function

    ' use substituido por exportar excel via xml
    Public Sub DataGridParaExcel_antigo(ByRef xDataGrid As DataGridView)
        ' Writes the grid as an HTML table into a file named .xls, then opens that file.
        If xDataGrid.RowCount < 1 Then
            MsgBox("A pesquisa está vazia.", MsgBoxStyle.Information, "Exportar tabela para Excel")
            Exit Sub
        End If

        Dim linha As Integer = 0
        Dim coluna As Integer = 0
        Dim conteudo As String = ""
        Dim html As String = "<table>" & vbCrLf & "<tr>" & vbCrLf
        Cursor.Current = Cursors.WaitCursor

        For coluna = 0 To xDataGrid.ColumnCount - 1
            ' The header row uses each column's Name, not its HeaderText.
            conteudo = xDataGrid.Columns(coluna).Name
            html = html & "<td>" & TransformaHtml(conteudo) & "</td>" _
           & vbCrLf
        Next
        html = html & "</tr>" & vbCrLf
        ' Unlike the other exports, this loop includes the grid's last row.
        For linha = 0 To xDataGrid.RowCount - 1
            html = html & "<tr>" & vbCrLf
            For coluna = 0 To xDataGrid.ColumnCount - 1
                Try
                    conteudo = xDataGrid.Rows(linha).Cells(coluna).Value
                    ' Short values in columns whose names start with "DATA" go through
                    ' DesinverteData; a null cell makes .Length throw, and the Catch turns that
                    ' cell into an empty one.
                    If xDataGrid.Columns(coluna).Name Like "DATA*" And conteudo.Length < 10 Then
                        conteudo = DesinverteData(conteudo)
                    End If
                Catch ex As Exception
                    conteudo = ""
                End Try
                html = html & "<td>" _
                   & TransformaHtml(conteudo) & "</td>" & vbCrLf
            Next
            html = html & "</tr>"
        Next
        html = html & "</table>"

        ' The same file in Arquivos\Impressos is overwritten on every export.
        Dim flarquivo As New StreamWriter(My.Application.Info.DirectoryPath & "\Arquivos\Impressos\planilha.xls")
        flarquivo.Write(html)
        flarquivo.Close()
        ExecutarArquivo(My.Application.Info.DirectoryPath & "\Arquivos\Impressos\planilha.xls")

        Cursor.Current = Cursors.Default
    End Sub

    Public Sub gravar_acesso(ByVal tabela As Object, ByVal xAcao As Object, ByVal xCodigoDoRegistro As Object)
        Dim banco As New ClasseBancoDados("")
        banco.Abrir()
        Dim sql As String
        ' Looks up the numeric code of the form named by tabela; appending "" turns a null
        ' argument into an empty string before escaping.
        sql = "SELECT Codigo_Formulario FROM formularios WHERE Formulario = '" & MySqlHelper.EscapeString(tabela & "") & "'"
        banco.AtivaRdrRegistro(sql)
        banco.rdrRegistro.Read()
        Try

            ' If no form row matched, this read throws, the error is shown and nothing is
            ' inserted.
            Dim Codigo_Formulario As Integer = banco.rdrRegistro(0).ToString
            banco.rdrRegistro.Close()
            ' The reader and connection are closed and reopened so that the INSERT runs on a fresh
            ' connection.
            banco.Fechar()
            banco.Abrir()
            Dim xacao_int As Integer = 0
            ' Actions other than the four listed keep code 0, the same code as "login".
            If xAcao = "login" Then xacao_int = 0
            If xAcao = "ADICIONAR" Then xacao_int = 1
            If xAcao = "EDITAR" Then xacao_int = 2
            If xAcao = "EXCLUIR" Then xacao_int = 3
            Dim xdata As String
            ' The timestamp has minute precision, for example "2024-03-05 14:07".
            xdata = Format(DateTime.Now, "yyyy-MM-dd HH:mm")
            ' xCodigoDoRegistro is inserted without quotes, so it must be numeric text.
            sql = "INSERT INTO acessos(id_assinante,Codigo_Formulario,data_hora,Cod_Usuario,acao,CodigoDoRegistro)" _
                  & " VALUES (" & VG.Id_do_Assinante & "," _
                  & Codigo_Formulario & ",'" _
                  & xdata & "','" _
                  & VG.Cod_Usuario & "'," _
                  & xacao_int & "," _
                  & xCodigoDoRegistro & ")"

            banco.ComandoSQL = sql
            banco.CriaComandoSQL()
            Dim resposta As Boolean = banco.ExecutaSQL
            If resposta = True Then
            Else
                MsgBox("Erro ao gravar acesso")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            banco.Fechar()
        End Try

    End Sub


    'Monta tabela com os campos separados por espaço
    Public Function Tabela_str(ByVal sql As String) As String
        Dim str As String = ""
        Dim i As Integer = 0
        'cria array com o tamanho de cada coluna
        Dim xretorno As String = ""
        ' Width slots run from 0 to 20, so a query with more than 21 columns throws; the empty
        ' Catch then returns whatever text was already built.
        Dim arr_tamanho_coluna(20) As Integer
        Dim rotinas As New ClasseRotinas
        Dim banco As New ClasseBancoDados("")
        banco.Abrir()
        Try
            banco.AtivaRdrRegistro(sql)
            ' The first row is read before the loop because the column widths and header line are
            ' built from it; an empty result returns "".
            If banco.rdrRegistro.Read Then
                For i = 0 To banco.rdrRegistro.FieldCount - 1
                    ' The first matching pattern picks the width, for example a "NOME_CLIENTE"
                    ' column is 20 characters wide and an unmatched one is 15.
                    If banco.rdrRegistro.GetName(i).ToString Like "Data*" Then
                        arr_tamanho_coluna(i) = 10
                    ElseIf banco.rdrRegistro.GetName(i).ToString Like "NOME*" Then
                        arr_tamanho_coluna(i) = 20
                    ElseIf banco.rdrRegistro.GetName(i).ToString Like "*ANIMAL*" Then
                        arr_tamanho_coluna(i) = 10
                    ElseIf banco.rdrRegistro.GetName(i).ToString Like "END*" Then
                        arr_tamanho_coluna(i) = 30
                    Else
                        arr_tamanho_coluna(i) = 15
                    End If
                    ' Every column, header or value, is padded or cut to its width and followed by
                    ' five spaces.
                    str = str & rotinas.TamanhoFixo(banco.rdrRegistro.GetName(i).ToString, " ", arr_tamanho_coluna(i), "E") & "     "
                Next
                str = str & vbCrLf

                For i = 0 To banco.rdrRegistro.FieldCount - 1
                    ' Values in "Data*" columns are passed through DesinverteData before padding.
                    If banco.rdrRegistro.GetName(i).ToString Like "Data*" Then
                        xretorno = rotinas.DesinverteData(banco.rdrRegistro(i).ToString)
                    Else
                        xretorno = banco.rdrRegistro(i).ToString
                    End If
                    xretorno = rotinas.TamanhoFixo(xretorno, " ", arr_tamanho_coluna(i), "E")
                    str = str & xretorno & "     "
                Next
                str = str & vbCrLf
                ' The remaining rows reuse the widths chosen from the first row's column names.
                Do While banco.rdrRegistro.Read
                    For i = 0 To banco.rdrRegistro.FieldCount - 1
                        If banco.rdrRegistro.GetName(i).ToString Like "Data*" Then
                            xretorno = rotinas.DesinverteData(banco.rdrRegistro(i).ToString)
                        Else
                            xretorno = banco.rdrRegistro(i).ToString
                        End If
                        xretorno = rotinas.TamanhoFixo(xretorno, " ", arr_tamanho_coluna(i), "E")
                        str = str & xretorno & "     "
                    Next
                    str = str & vbCrLf
                Loop
            End If
        Catch ex As Exception
        End Try
        banco.Fechar()
        Return str
    End Function


End Class
