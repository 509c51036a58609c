''' <summary>
''' Lists the current subscriber's cash-book entries between two dates, either one row per entry or
''' summed by day, month or year, with an optional LIKE filter on one chosen column. Selecionar
''' clears the grid and dispatches on the report-type combo to Listar or one of the three Somar
''' methods. Each of those converts both date boxes through rotinas.DataInvertida, builds an SQL
''' string in one of two dialects chosen by VG.BancoDadosLocal, binds the resulting table to the
''' grid, sets column widths and formats by position, and closes the connection. Editing and
''' deleting work only on the detailed listing, because only that report carries the hidden
''' Codigo_Referente key in column 8.
''' </summary>
Public Class FormListagemLivroCaixa

    ''' <summary>
    ''' Shared helper used for date conversion, Excel export and opening the manual; it is set to
    ''' Nothing when the form closes.
    ''' </summary>
    Dim rotinas As New ClasseRotinas
    Private Sub FormListagemLivroCaixa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each caixa As ToolStripTextBox In {ToolStripTextBoxData1, ToolStripTextBoxData2, ToolStripTextBox3}
            caixa.TextBox.MinimumSize = New Size(100, 0) 'sob o Mono a barra mede as caixas de texto só pelo texto
        Next
        ' Both boxes start at today's short date, so the first listing covers a single day; this
        ' text is what DataInvertida later parses.
        ToolStripTextBoxData1.Text = Today.ToShortDateString
        ToolStripTextBoxData2.Text = Today.ToShortDateString

    End Sub


    ''' <summary>
    ''' Shows the period dialog modally, then copies whatever Data1 and Data2 hold into the two date
    ''' boxes; the dialog is disposed only after both values have been read.
    ''' </summary>
    Private Sub CarregaDatas()

        'CARGA DAS DATAS___________________________________________________________________________________________________________
        Dim F_Data As New FormRetornaPeriodo("Livro - Período de Registros com Datas", 15, "Passado") ' 15 é a quantidade de meses....
        F_Data.ShowDialog()
        ToolStripTextBoxData1.Text = F_Data.Data1
        ToolStripTextBoxData2.Text = F_Data.Data2
        F_Data.Dispose()
    End Sub

    Private Sub Selecionar()
        ' Under Mono a click on the empty row leaves the grid editing a new row, and the next listing
        ' would take its own last row for it.
        GetType(DataGridView).GetField("new_row_editing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(livrocaixaDataGridView, False)
        ' Clearing the columns makes the new DataSource generate its columns from scratch, so
        ' widths and formats set by position for one report (9, 3 or 4 columns) do not leak into
        ' another.
        livrocaixaDataGridView.Columns.Clear()
        ' Index 0 is the detailed listing, 1 daily, 2 monthly and 3 yearly sums; with no selection
        ' (-1) nothing runs and the grid stays empty after the clear above.
        Select Case ToolStripComboBoxRelatorioTipo.SelectedIndex
            Case 0
                Listar()
            Case 1
                SomarDiario()
            Case 2
                SomarMes()
            Case 3
                SomarAno()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Prepares the search text for a single-quoted SQL literal: single quotes are always doubled,
    ''' and for the non-local database backslashes are doubled first. For example O'X\Y becomes
    ''' O''X\\Y there and O''X\Y on the local database.
    ''' </summary>
    Private Function TextoPesquisa() As String
        Dim texto As String = ToolStripTextBox3.Text
        If Not VG.BancoDadosLocal Then texto = texto.Replace("\", "\\")
        Return texto.Replace("'", "''")
    End Function


    ''' <summary>
    ''' Builds the detailed listing, one grid row per cash-book entry in the date range, ordered by
    ''' date.
    ''' </summary>
    Private Sub Listar()
        Dim complemento As String = ""
        Dim TxtDataI As String
        Dim TxtDataF As String

        Try
            ' The converted dates are compared as text against l.Data; if either conversion
            ' throws, the listing stops with a message and the grid keeps the empty state left by
            ' Selecionar.
            TxtDataI = rotinas.DataInvertida(ToolStripTextBoxData1.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        Try
            TxtDataF = rotinas.DataInvertida(ToolStripTextBoxData2.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        ' Positions match ToolStripComboBoxCampoPesquisa's items; entry 0 is empty because index 0
        ' means no column filter.
        Dim campo_pesquisa() As String = {"", "Referente", "FormaDePgto", "Cliente", "Cidade", "Veterinario"}

        'Verificar locais instancias do  programa_____________________________________________________________________
        '0 = Instancia da empresa e BD na nuvem----id=BD
        '1= Instancia do master, como maquina da empresa e BD local"-----id=Local

        If Not VG.BancoDadosLocal Then

            ' Non-local dialect: DATE_FORMAT turns l.Data into dd/mm/yyyy for display, while the
            ' WHERE clause still filters on the raw column.
            complemento = "SELECT DATE_FORMAT(l.Data,'%d/%m/%Y') AS Data," &
                                "l.Entrada, " &
                                "l.Saida AS Saída, " &
                                "l.Referente, " &
                                "l.FormaDePgto AS Forma, " &
                                "l.Cliente, " &
                                "l.Veterinario, " &
                                "l.Cidade, " &
                                "l.Codigo_Referente " &
                    "FROM livrocaixa AS l " &
                    "WHERE id_assinante = " & VG.Id_do_Assinante & " AND (l.Data BETWEEN '" & TxtDataI & "'  AND '" & TxtDataF & "') "
        Else
            ' Local dialect: l.Data is sliced as text, so a stored value shaped YYYYMMDD is shown
            ' as DD/MM/YYYY by joining MID at positions 7, 5 and 1.
            complemento = "SELECT MID(l.Data, 7, 2) & '/' &  MID(l.Data,5, 2) & '/' & MID(l.Data, 1, 4) AS Data," &
                                "l.Entrada, " &
                                "l.Saida AS Saída, " &
                                "l.Referente, " &
                                "l.FormaDePgto AS Forma, " &
                                "l.Cliente, " &
                                "l.Veterinario, " &
                                "l.Cidade, " &
                                "l.Codigo_Referente " &
                    "FROM livrocaixa AS l " &
                    "WHERE id_assinante = " & VG.Id_do_Assinante & " AND (l.Data BETWEEN '" & TxtDataI & "'  AND '" & TxtDataF & "') "
        End If

        ' The filter is added only for an index of 1 or more; the column name comes from the fixed
        ' array and the value through TextoPesquisa.
        If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
            complemento = complemento & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%'"
        End If

        ' Sorting uses the stored l.Data column rather than the formatted display text, so rows
        ' come out in date order instead of day-of-month order.
        complemento = complemento & "  ORDER BY l.Data"

        Dim banco = New ClasseBancoDados("")

        Try

            With livrocaixaDataGridView
                ' Column positions follow the SELECT order: Data, Entrada, Saída, Referente,
                ' Forma, Cliente, Veterinario, Cidade and Codigo_Referente, which is hidden but
                ' read by Editar and btnExcluir_Click.
                .DataSource = banco.RetornaTable(complemento)
                .Columns(0).Width = 70
                .Columns(1).Width = 100
                .Columns(1).DefaultCellStyle.Format = "c"
                .Columns(2).Width = 100
                .Columns(2).DefaultCellStyle.Format = "c"
                .Columns(3).Width = 200
                .Columns(4).Width = 100
                .Columns(5).Width = 200
                .Columns(6).Width = 200
                .Columns(7).Width = 200
                .Columns(8).Visible = False
            End With
        Catch ex As Exception
            MsgBox(ex.ToString, , "Erro ao listar")
        End Try

        ' Runs after the Try, so the connection is closed even when the query or the column setup
        ' failed.
        banco.Fechar()
    End Sub
    ''' <summary>
    ''' Sums Entrada and Saída per date in the range; with a filter column chosen, each date splits
    ''' into one row per distinct value of that column.
    ''' </summary>
    Private Sub SomarDiario()
        Dim campo_pesquisa() As String = {"", "Referente", "FormaDePgto", "Cliente", "Cidade", "Veterinario"}
        Dim TxtCampos As String = ""
        Dim txtdatainvertida As String
        Dim datainvertida1 As String
        Dim datainvertida2 As String

        Try
            datainvertida1 = rotinas.DataInvertida(ToolStripTextBoxData1.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        Try
            datainvertida2 = rotinas.DataInvertida(ToolStripTextBoxData2.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try


        txtdatainvertida = ""

        Dim banco = New ClasseBancoDados("")

        banco.Abrir()

        If Not VG.BancoDadosLocal Then
            ' Non-local dialect: the amounts are text, so each one has '.' removed and ',' turned
            ' into '.' before SUM; a value shaped 1.234,56 is summed as 1234.56.
            TxtCampos = "SELECT DATE_FORMAT(l.Data,'%d/%m/%Y') AS Data, " &
            "SUM(REPLACE(REPLACE(l.Entrada,'.', ''),',','.')) AS Entrada, " &
            "SUM(REPLACE(REPLACE(l.Saida,'.', ''),',','.')) AS Saída"
            ' The chosen column is added to the SELECT so it can appear in the GROUP BY built
            ' below.
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"

        Else
            ' Local dialect: CDBL converts each amount and FORMAT returns the sum as text with two
            ' decimals and thousands grouping.
            TxtCampos = "SELECT MID(l.Data, 7, 2) & '/' &  MID(l.Data,5, 2) & '/' & MID(l.Data, 1, 4) AS Data, " &
            "FORMAT(SUM(CDBL(l.Entrada)),'##,###.00') AS Entrada," &
            "FORMAT(SUM(CDBL(l.Saida)),'##,###.00') AS Saída"
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"
        End If

        If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
            ' With a filter, grouping is by date plus the filter column, matching the extra column
            ' in the SELECT; without one, grouping is by date alone.
            txtdatainvertida = txtdatainvertida & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%' GROUP BY l.Data, " & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
        Else
            txtdatainvertida = txtdatainvertida & " GROUP BY l.Data"
        End If

        Try

            With livrocaixaDataGridView
                ' Only the first three columns are sized; in the local dialect the sums arrive as
                ' formatted text, so the "c" format affects only numeric values.
                .DataSource = banco.RetornaTable(txtdatainvertida)
                .Columns(0).Width = 70
                .Columns(1).Width = 100
                .Columns(1).DefaultCellStyle.Format = "c"
                .Columns(2).Width = 100
                .Columns(2).DefaultCellStyle.Format = "c"

            End With
        Catch ex As Exception
            MsgBox(ex.ToString, , "Erro ao listar")
        End Try

        banco.Fechar()
    End Sub

    ''' <summary>
    ''' Sums Entrada and Saída per year and month, with Ano and Mes as separate columns and an
    ''' optional split by the filter column.
    ''' </summary>
    Private Sub SomarMes()
        Dim campo_pesquisa() As String = {"", "Referente", "FormaDePgto", "Cliente", "Cidade", "Veterinario"}
        Dim TxtCampos As String = ""
        Dim txtdatainvertida As String
        Dim datainvertida1 As String
        Dim datainvertida2 As String

        Try
            datainvertida1 = rotinas.DataInvertida(ToolStripTextBoxData1.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        Try
            datainvertida2 = rotinas.DataInvertida(ToolStripTextBoxData2.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        txtdatainvertida = ""

        Dim banco = New ClasseBancoDados("")

        banco.Abrir()
        If Not VG.BancoDadosLocal Then
            ' Non-local dialect: YEAR and MONTH read l.Data directly, and the amounts are
            ' normalised the same way as in SomarDiario.
            TxtCampos = "SELECT YEAR(l.Data) AS Ano, MONTH(l.Data) AS Mes, " &
                "SUM(REPLACE(REPLACE(l.Entrada,'.', ''),',','.')) AS Entrada, " &
                "SUM(REPLACE(REPLACE(l.Saida,'.', ''),',','.')) AS Saída "
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"

            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                txtdatainvertida = txtdatainvertida & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%'  GROUP BY YEAR(l.Data),MONTH(l.Data), " & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            Else
                txtdatainvertida = txtdatainvertida & " GROUP BY YEAR(l.Data),MONTH(l.Data)"
            End If

        Else
            ' Local dialect: the year is the first four characters of l.Data, and the month comes
            ' from MONTH applied to the rebuilt DD/MM/YYYY text.
            TxtCampos = "SELECT MID(l.Data, 1, 4) AS Ano, (MONTH(MID(l.Data, 7, 2) & '/' &  MID(l.Data,5, 2) & '/' & MID(l.Data, 1, 4))) AS Mes," &
                "FORMAT(SUM(CDBL(l.Entrada)),'##,###.00') AS Entrada, " &
                "FORMAT(SUM(CDBL(l.Saida)),'##,###.00') AS Saída"
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"

            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                ' The GROUP BY repeats the full Ano and Mes expressions instead of their aliases,
                ' so any change to the SELECT expressions must be mirrored here.
                txtdatainvertida = txtdatainvertida & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%' GROUP BY MID(l.Data, 1, 4), (MONTH(MID(l.Data, 7, 2) & '/' &  MID(l.Data,5, 2) & '/' & MID(l.Data, 1, 4))), " & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            Else
                txtdatainvertida = txtdatainvertida & "  GROUP BY MID(l.Data, 1, 4), (MONTH(MID(l.Data, 7, 2) & '/' &  MID(l.Data,5, 2) & '/' & MID(l.Data, 1, 4)))"
            End If
        End If

        Try

            With livrocaixaDataGridView
                .DataSource = banco.RetornaTable(txtdatainvertida)
                ' This report has four leading columns, so the money formats go on positions 2 and
                ' 3, not 1 and 2 as in the daily and yearly reports.
                .Columns(0).Width = 70
                .Columns(1).Width = 70
                .Columns(2).Width = 100
                .Columns(2).DefaultCellStyle.Format = "c"
                .Columns(3).Width = 100
                .Columns(3).DefaultCellStyle.Format = "c"

            End With
        Catch ex As Exception
            MsgBox(ex.ToString, , "Erro ao listar")
        End Try

        banco.Fechar()
    End Sub
    ''' <summary>
    ''' Sums Entrada and Saída per year in the range, optionally split by the filter column.
    ''' </summary>
    Private Sub SomarAno()
        Dim campo_pesquisa() As String = {"", "Referente", "FormaDePgto", "Cliente", "Cidade", "Veterinario"}
        Dim TxtCampos As String = ""
        Dim txtdatainvertida As String
        Dim datainvertida1 As String
        Dim datainvertida2 As String

        Try
            datainvertida1 = rotinas.DataInvertida(ToolStripTextBoxData1.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try

        Try
            datainvertida2 = rotinas.DataInvertida(ToolStripTextBoxData2.Text, False)
        Catch ex As Exception
            MsgBox("A data não é válida")
            Exit Sub
        End Try


        txtdatainvertida = ""

        Dim banco = New ClasseBancoDados("")

        banco.Abrir()

        If Not VG.BancoDadosLocal Then
            ' Non-local dialect groups on YEAR(l.Data) and normalises the text amounts as in
            ' SomarDiario.
            TxtCampos = "SELECT YEAR(l.Data) AS Ano, " &
            "SUM(REPLACE(REPLACE(l.Entrada,'.', ''),',','.')) AS Entrada, " &
            "SUM(REPLACE(REPLACE(l.Saida,'.', ''),',','.')) AS Saída "
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"

            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                txtdatainvertida = txtdatainvertida & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%'  GROUP BY YEAR(l.Data), " & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            Else
                txtdatainvertida = txtdatainvertida & " GROUP BY YEAR(l.Data)"
            End If

        Else
            ' Local dialect takes the year as the first four characters of l.Data and groups on
            ' that same MID expression below.
            TxtCampos = "SELECT MID(l.Data, 1, 4) AS Ano," &
            "FORMAT(SUM(CDBL(l.Entrada)),'##,###.00') AS Entrada, " &
            "FORMAT(SUM(CDBL(l.Saida)),'##,###.00') AS Saída"
            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                TxtCampos = TxtCampos & "," & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            End If

            txtdatainvertida = TxtCampos & " FROM livrocaixa AS l WHERE id_assinante = " & VG.Id_do_Assinante & " AND l.Data >= '" & datainvertida1 & "' AND l.Data <= '" & datainvertida2 & "'"

            If ToolStripComboBoxCampoPesquisa.SelectedIndex >= 1 Then
                txtdatainvertida = txtdatainvertida & " AND l." & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex) & " LIKE '%" & TextoPesquisa() & "%' GROUP BY MID(l.Data, 1, 4), " & campo_pesquisa(ToolStripComboBoxCampoPesquisa.SelectedIndex)
            Else
                txtdatainvertida = txtdatainvertida & "  GROUP BY MID(l.Data, 1, 4)"
            End If
        End If

        Try

            With livrocaixaDataGridView
                ' Same three-column layout as the daily report: Ano, Entrada and Saída.
                .DataSource = banco.RetornaTable(txtdatainvertida)
                .Columns(0).Width = 70
                .Columns(1).Width = 100
                .Columns(1).DefaultCellStyle.Format = "c"
                .Columns(2).Width = 100
                .Columns(2).DefaultCellStyle.Format = "c"

            End With
        Catch ex As Exception
            MsgBox(ex.ToString, , "Erro ao listar")
        End Try

        banco.Fechar()

    End Sub

    ''' <summary>
    ''' Puts a tooltip on the clicked cell; a header click gives RowIndex -1, and the resulting
    ''' exception is swallowed by the empty Catch.
    ''' </summary>
    Private Sub livrocaixaDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles livrocaixaDataGridView.CellContentClick
        'COM ISSO AO PASSAR O MOUSE EXIBE UMA DICA
        Try
            livrocaixaDataGridView(e.ColumnIndex, e.RowIndex).ToolTipText = "Use o botão direito do mouse para editar"
        Catch ex As Exception

        End Try
    End Sub


    Private Sub livrocaixaDataGridView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles livrocaixaDataGridView.MouseDown
        Try
            ' A right click anywhere on the grid runs Editar on the current row; errors from it
            ' are swallowed.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Editar()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the edit form for the current row, but only in the detailed listing, the one report
    ''' with the key column.
    ''' </summary>
    Private Sub Editar()
        If ToolStripComboBoxRelatorioTipo.SelectedIndex = 0 Then
            ' A grid holding a single row is treated as having no record to edit.
            If livrocaixaDataGridView.Rows.Count = 1 Then
                MsgBox("É necessário selecionar um registro")
                Exit Sub
            End If

            Try
                ' The record key is read from hidden column 8 and passed to the edit form; the
                ' listing is not refreshed after the dialog closes.
                Dim Codigo_Referente As String = livrocaixaDataGridView.CurrentRow.Cells(8).Value.ToString
                Dim F_Cadastro As New FormCadastroLivroCaixa(Codigo_Referente, "0")
                F_Cadastro.ShowDialog()
                F_Cadastro.Dispose()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Else
            MsgBox("Função válida apenas para listagem detalhada")
        End If

    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' Opens the entry form modelessly with "0" keys, so the listing stays usable while it is
        ' open and is not refreshed when it closes.
        Dim F_Cadastro As New FormCadastroLivroCaixa("0", "0")
        F_Cadastro.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        Editar()
    End Sub

    ''' <summary>
    ''' Deletes the current row's entry after a confirmation, only in the detailed listing.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As Object, e As EventArgs) Handles btnExcluir.Click
        If ToolStripComboBoxRelatorioTipo.SelectedIndex = 0 Then
            Dim cod As String = "0"
            Dim nome As String = ""

            ' If there is no current row or a cell is empty, the exception leaves cod as "0", so
            ' the check below reports that a record must be selected.
            Try
                'Captura o codigo do registro a excluir
                cod = livrocaixaDataGridView.CurrentRow.Cells(8).Value.ToString
                nome = livrocaixaDataGridView.CurrentRow.Cells(0).Value.ToString & " - " & livrocaixaDataGridView.CurrentRow.Cells(1).Value.ToString
            Catch ex As Exception
            End Try

            ' Val gives 0 for non-numeric text, so only a positive numeric key reaches the delete.
            If Val(cod) > 0 Then
                If MsgBoxResult.Yes = MsgBox("Excluir o registro = " & nome & "?", MsgBoxStyle.YesNo, "Exclusão de Registros") Then
                    Dim banco = New ClasseBancoDados("")
                    banco.Abrir()
                    ' The delete matches both the subscriber and the record key, so it touches
                    ' only the current subscriber's rows.
                    Dim sql = "DELETE FROM livrocaixa WHERE id_assinante = " & VG.Id_do_Assinante & " AND Codigo_Referente = " & cod
                    banco.ComandoSQL = sql
                    banco.CriaComandoSQL()
                    ' On success the listing is rebuilt through Selecionar, so the deleted row
                    ' disappears at once.
                    If banco.ExecutaSQL Then MsgBox("Excluido registro com sucesso.") : Selecionar() Else MsgBox("Erro ao excluir registro.")
                    banco.Fechar()

                End If
            Else
                MsgBox("Selecione um registro.")
            End If
        Else
            MsgBox("Função válida apenas para listagem detalhada")
        End If
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnManual_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        rotinas.ExecutarArquivo("http://manual.example/tutorial/desktop/index.html?id=registros")
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        'Gera uma planilha Excel com dados do grid
        rotinas.DataGridParaExcel(livrocaixaDataGridView)
    End Sub

    Private Sub FillToolStripButton_Click(sender As Object, e As EventArgs) Handles FillToolStripButton.Click
        'LISTA
        Selecionar()
    End Sub

    ''' <summary>
    ''' Double-clicking the first date box opens the same period dialog as the period button.
    ''' </summary>
    Private Sub ToolStripTextBox1_DoubleClick(sender As Object, e As EventArgs) Handles ToolStripTextBoxData1.DoubleClick
        CarregaDatas()
    End Sub
    Private Sub FormListagemLivroCaixa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the helper instance; nothing in the form uses rotinas after closing.
        rotinas = Nothing
    End Sub

    Private Sub ToolStripButtonPeriodo_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPeriodo.Click
        CarregaDatas()
    End Sub

End Class
