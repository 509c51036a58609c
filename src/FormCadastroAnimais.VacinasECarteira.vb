Imports MySql.Data.MySqlClient


Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cycles the first next-vaccine box through candidate dates on each double-click. The
    ''' candidates are counted from the first last-vaccine date, or from today if that text does not
    ''' parse. With a last dose on day D, an empty box becomes D+14 days, then D+28 days, then D+6
    ''' months, then D+1 year. A further click wraps to D+28 days. Each candidate passes through
    ''' Feriado before it is shown.
    ''' </summary>
    Private Sub DataDaProximaVacina1TextBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataDaProximaVacina1TextBox.DoubleClick
        ' The candidates are kept as short-date strings because the Select below compares them as
        ' text with the box's current contents. The current culture's date format therefore
        ' decides what counts as a match.
        Dim datas(4) As String

        ' CDate throws on an empty or unparseable last-vaccine text. The Catch then bases all four
        ' candidates on today's date instead, so a click never fails for lack of a last dose.
        Try
            datas(0) = CDate(DataDaUltimaVacina1TextBox.Text).AddDays(14).ToShortDateString
            datas(1) = CDate(DataDaUltimaVacina1TextBox.Text).AddDays(28).ToShortDateString
            datas(2) = CDate(DataDaUltimaVacina1TextBox.Text).AddMonths(6).ToShortDateString
            datas(3) = CDate(DataDaUltimaVacina1TextBox.Text).AddYears(1).ToShortDateString

        Catch ex As Exception
            datas(0) = Today.AddDays(14).ToShortDateString
            datas(1) = Today.AddDays(28).ToShortDateString
            datas(2) = Today.AddMonths(6).ToShortDateString
            datas(3) = Today.AddYears(1).ToShortDateString

        End Try

        ' The box's text picks the step: empty gives the first candidate, and a box equal to one
        ' candidate advances to the next. The comparison uses the unadjusted candidates.
        Select Case DataDaProximaVacina1TextBox.Text
            Case ""

                DataDaProximaVacina1TextBox.Text = Feriado(CDate(datas(0)))
            Case datas(0)
                DataDaProximaVacina1TextBox.Text = Feriado(CDate(datas(1)))
            Case datas(1)
                DataDaProximaVacina1TextBox.Text = Feriado(CDate(datas(2)))
            Case datas(2)
                DataDaProximaVacina1TextBox.Text = Feriado(CDate(datas(3)))

            ' Any text that matches no unadjusted candidate lands here and restarts at the 28-day
            ' candidate. This covers a hand-typed date, the one-year date, or a date Feriado moved
            ' back. So a date shifted off a Sunday resets the cycle rather than advancing it.
            Case Else
                DataDaProximaVacina1TextBox.Text = Feriado(CDate(datas(1)))
        End Select
    End Sub

    ''' <summary>
    ''' Same cycle as the first vaccine box, but driven by the second pair of last/next vaccine
    ''' boxes.
    ''' </summary>
    Private Sub DataDaProximaVacina2TextBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataDaProximaVacina2TextBox.DoubleClick
        Dim datas(4) As String

        Try
            datas(0) = CDate(DataDaUltimaVacina2TextBox.Text).AddDays(14).ToShortDateString
            datas(1) = CDate(DataDaUltimaVacina2TextBox.Text).AddDays(28).ToShortDateString
            datas(2) = CDate(DataDaUltimaVacina2TextBox.Text).AddMonths(6).ToShortDateString
            datas(3) = CDate(DataDaUltimaVacina2TextBox.Text).AddYears(1).ToShortDateString

        Catch ex As Exception
            datas(0) = Today.AddDays(14).ToShortDateString
            datas(1) = Today.AddDays(28).ToShortDateString
            datas(2) = Today.AddMonths(6).ToShortDateString
            datas(3) = Today.AddYears(1).ToShortDateString

        End Try

        Select Case DataDaProximaVacina2TextBox.Text
            Case ""

                DataDaProximaVacina2TextBox.Text = Feriado(CDate(datas(0)))
            Case datas(0)
                DataDaProximaVacina2TextBox.Text = Feriado(CDate(datas(1)))
            Case datas(1)
                DataDaProximaVacina2TextBox.Text = Feriado(CDate(datas(2)))
            Case datas(2)
                DataDaProximaVacina2TextBox.Text = Feriado(CDate(datas(3)))

            Case Else
                DataDaProximaVacina2TextBox.Text = Feriado(CDate(datas(1)))
        End Select
    End Sub

    ''' <summary>
    ''' Keeps asking the user to move a date one day earlier while it falls on a Sunday or on a day
    ''' ClasseRotinas.EFeriado reports. A date that is neither is returned as it stands. Answering
    ''' No returns the current, possibly already shifted, date. Because there is no As clause, the
    ''' result is an Object, which the callers turn into the box's text. For example, a Sunday
    ''' prompts for the Saturday; Yes re-checks the Saturday, which is returned unless EFeriado
    ''' flags it too.
    ''' </summary>
    Public Function Feriado(ByRef xData As Date)
        Dim Resposta As Boolean
        Dim mensagem As String


        ' The loop ends only by a Return or by the user answering No, so each Yes re-tests the day
        ' before.
        While True

            If Not IsDate(xData) Then
                MsgBox(xData & " não é uma data.")
                Return xData
            End If

            On Error Resume Next

            ' With the default first day of the week, Weekday returns 1 for Sunday.
            If Weekday(xData) = 1 Then
                Resposta = True
            Else
                Resposta = False

                Dim r As New ClasseRotinas


                ' A holiday takes the empty branch and falls through to the prompt, and an
                ' ordinary weekday is returned immediately.
                If r.EFeriado(xData) Then
                Else
                    Return xData
                End If
            End If

            If Resposta Then
                mensagem = " é domingo"
            Else
                mensagem = " é feriado"
            End If

            ' DefaultButton2 makes No the default, so pressing Enter keeps the date. The box title
            ' carries the date plus the reason, domingo or feriado.
            Select Case MsgBox("Deseja alterá-la para " & DateAdd(DateInterval.Day, -1, xData) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, xData & mensagem)
                Case MsgBoxResult.Yes
                    xData = DateAdd(DateInterval.Day, -1, xData)
                Case MsgBoxResult.No
                    Exit While

            End Select
        End While

        Return xData
    End Function

    ''' <summary>
    ''' Same prompt loop as Feriado, but holidays come from a fixed set of month/day pairs checked
    ''' inside this method rather than from EFeriado.
    ''' </summary>
    Public Function FeriadoAntigo(ByRef xData As Date)
        Dim Resposta As Boolean
        Dim mensagem As String


        While True

            If Not IsDate(xData) Then
                MsgBox(xData & " não é uma data.")
                Return xData
            End If

            On Error Resume Next

            If Weekday(xData) = 1 Then
                Resposta = True
            Else
                Resposta = False
                ' The pairs match the same month and day in every year. A match takes its empty
                ' branch into the prompt, and anything else is returned.
                If xData.Month = 1 And xData.Day = 1 Then
                ElseIf xData.Month = 5 And xData.Day = 1 Then
                ElseIf xData.Month = 6 And xData.Day = 10 Then
                ElseIf xData.Month = 7 And xData.Day = 9 Then
                ElseIf xData.Month = 9 And xData.Day = 7 Then
                ElseIf xData.Month = 10 And xData.Day = 12 Then
                ElseIf xData.Month = 11 And xData.Day = 2 Then
                ElseIf xData.Month = 11 And xData.Day = 15 Then
                ElseIf xData.Month = 12 And xData.Day = 25 Then
                Else
                    Return xData
                End If
            End If

            If Resposta Then
                mensagem = " é domingo"
            Else
                mensagem = " é feriado"
            End If

            Select Case MsgBox("Deseja alterá-la para " & DateAdd(DateInterval.Day, -1, xData) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2, xData & mensagem)
                Case MsgBoxResult.Yes
                    xData = DateAdd(DateInterval.Day, -1, xData)
                Case MsgBoxResult.No
                    Exit While

            End Select
        End While

        Return xData
    End Function

    ''' <summary>
    ''' Hands a fixed address to ExecutarArquivo; nothing from the form is passed along.
    ''' </summary>
    Private Sub btnExLab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExLab.Click

        r.ExecutarArquivo("http://portal.example/assinantes/cl_hemog_interpretar.php")

    End Sub

    ''' <summary>
    ''' Records in vacinasaplicadas each of the two last-vaccine entries whose date is today. It
    ''' then reloads the applied-vaccine table through CarregaTabelaVacAplic. Entries dated any
    ''' other day are not written here.
    ''' </summary>
    Private Sub CadastraVacina()

        Dim id_assinante As String
        Dim Data_da_Aplicaçao0 As String
        Dim Vacina_Aplicada0 As String
        Dim Data_da_Aplicaçao1 As String
        Dim Vacina_Aplicada1 As String


        id_assinante = VG.Id_do_Assinante
        Data_da_Aplicaçao0 = r.SanitizaCampo(DataDaUltimaVacina1TextBox.Text)
        Vacina_Aplicada0 = r.SanitizaCampo(UltimaVacina1ComboBox.Text)
        Data_da_Aplicaçao1 = r.SanitizaCampo(DataDaUltimaVacina2TextBox.Text)
        Vacina_Aplicada1 = r.SanitizaCampo(UltimaVacina2ComboBox.Text)


        Dim sql As String
        ' A single connection serves both existence checks and both inserts, and it is closed only
        ' after the second vaccine is handled.
        Dim b As New ClasseBancoDados("")

        b.Abrir()

        ' The text must equal today's short-date string. An empty or differently formatted box is
        ' therefore skipped before CDate could fail on it.
        If Data_da_Aplicaçao0 = Today.ToShortDateString Then
            ' The insert happens only when no row already has this animal, date and vaccine name.
            ' Running the method twice on the same day does not add a second row.
            If b.NumeroDeRegistros("SELECT v.Data FROM vacinasaplicadas AS v WHERE v.Codigo_Animal = " & id_Animal & " AND v.Data = '" & r.DataInvertida(CDate(Data_da_Aplicaçao0), False) & "' AND  v.VacinaAplicada = '" & Vacina_Aplicada0 & "'") = 0 Then
                Try
                    sql = "INSERT INTO vacinasaplicadas(id_assinante, Codigo_Animal, Data, VacinaAplicada) VALUES (" & id_assinante & ", " & id_Animal & ", '" & r.DataInvertida(CDate(Data_da_Aplicaçao0), False) & "', '" & Vacina_Aplicada0 & "')"
                    b.ComandoSQL = sql
                    b.CriaComandoSQL()
                    b.ExecutaSQL()
                Catch ex As Exception
                    ' A failed insert shows the full exception text, and the method goes on to the
                    ' second vaccine and the table reload.
                    MsgBox(ex.ToString)
                End Try
            End If
        End If

        If Data_da_Aplicaçao1 = Today.ToShortDateString Then
            If b.NumeroDeRegistros("SELECT v.Data FROM vacinasaplicadas AS v WHERE v.Codigo_Animal = " & id_Animal & " AND v.Data = '" & r.DataInvertida(CDate(Data_da_Aplicaçao1), False) & "' AND  v.VacinaAplicada = '" & Vacina_Aplicada1 & "'") = 0 Then
                Try
                    sql = "INSERT INTO vacinasaplicadas(id_assinante, Codigo_Animal, Data, VacinaAplicada) VALUES (" & id_assinante & ", " & id_Animal & ", '" & r.DataInvertida(CDate(Data_da_Aplicaçao1), False) & "', '" & Vacina_Aplicada1 & "')"
                    b.ComandoSQL = sql
                    b.CriaComandoSQL()
                    b.ExecutaSQL()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
        End If

        b.Fechar()

        ' The reload runs after the connection is closed, so the table shows any rows just
        ' inserted.
        CarregaTabelaVacAplic()

    End Sub

    ''' <summary>
    ''' Draws the vaccination card's eleven fields in bold Courier New at coordinates from
    ''' PosicaoCampos. Row i of that array holds the left position in column 0 and the top position
    ''' in column 1. Owner data comes from a ClasseClientes built from id_Cliente. The animal's name
    ''' is drawn twice: at position 0 and again at position 10, which defaults far to the right on
    ''' the landscape page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim cliente As New ClasseClientes(id_Cliente)

        Dim g As Graphics = e.Graphics
        Dim fonte As New Font("Courier New", 10, FontStyle.Bold)

        Dim texto As String
        Dim posLeft As Integer
        Dim posTop As Integer

        ' The array holds strings, which are converted to Integer as they are assigned to posLeft
        ' and posTop. A non-numeric entry read from the positions file fails at that point.
        Dim PosicaoTexto As Array = PosicaoCampos()

        posLeft = PosicaoTexto(0, 0)
        posTop = PosicaoTexto(0, 1)
        texto = NomeAnimalTextBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(1, 0)
        posTop = PosicaoTexto(1, 1)
        texto = EspecieComboBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(2, 0)
        posTop = PosicaoTexto(2, 1)
        texto = RacaComboBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(3, 0)
        posTop = PosicaoTexto(3, 1)
        texto = SexoTextBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(4, 0)
        posTop = PosicaoTexto(4, 1)
        ' The birth date is assembled from its three separate boxes with slashes between them,
        ' exactly as typed.
        texto = NascDiaTextBox.Text & "/" & NascMesTextBox.Text & "/" & NascAnoTextBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(5, 0)
        posTop = PosicaoTexto(5, 1)
        texto = PelagemComboBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(6, 0)
        posTop = PosicaoTexto(6, 1)
        texto = cliente.nomecompleto
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(7, 0)
        posTop = PosicaoTexto(7, 1)
        texto = cliente.endereco
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(8, 0)
        posTop = PosicaoTexto(8, 1)
        texto = cliente.cidade & " / " & cliente.estado
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(9, 0)
        posTop = PosicaoTexto(9, 1)
        texto = cliente.fone
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        posLeft = PosicaoTexto(10, 0)
        posTop = PosicaoTexto(10, 1)
        texto = NomeAnimalTextBox.Text
        g.DrawString(texto, fonte, Brushes.Black, posLeft, posTop)

        g.Dispose()
        fonte.Dispose()
        cliente = Nothing
    End Sub

    ''' <summary>
    ''' PaperSize takes hundredths of an inch, so 827 by 1169 is A4. In landscape the long 1169 side
    ''' is the width, which leaves room for the default left position of 894. With zero margins,
    ''' every position is measured from the page corner.
    ''' </summary>
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        'define tamanho do papel
        Dim pc As New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        e.PageSettings.PaperSize = pc
        'defini as margens da pagina
        e.PageSettings.Margins.Left = 0
        e.PageSettings.Margins.Top = 0
        e.PageSettings.Margins.Right = 0
        e.PageSettings.Margins.Bottom = 0
        'orientação da página (true = paisage, false = portrait)
        e.PageSettings.Landscape = True
    End Sub

    ''' <summary>
    ''' Returns the 11 left/top pairs used by the print routine. Built-in defaults are set first and
    ''' then replaced from CartVacPosCampos.svt under the application folder when that file exists.
    ''' The array is sized (11, 2), but only rows 0–10 and columns 0–1 are filled.
    ''' </summary>
    Private Function PosicaoCampos() As Array
        Dim arrPosTexto As String(,)

        ReDim arrPosTexto(11, 2)

        'posicao left
        arrPosTexto(0, 0) = "40"

        arrPosTexto(1, 0) = "40"

        arrPosTexto(2, 0) = "180"

        arrPosTexto(3, 0) = "40"

        arrPosTexto(4, 0) = "180"

        arrPosTexto(5, 0) = "40"

        arrPosTexto(6, 0) = "40"

        arrPosTexto(7, 0) = "40"

        arrPosTexto(8, 0) = "40"

        arrPosTexto(9, 0) = "40"

        arrPosTexto(10, 0) = "894"

        'posicao top

        arrPosTexto(0, 1) = "73"

        arrPosTexto(1, 1) = "108"

        arrPosTexto(2, 1) = "108"

        arrPosTexto(3, 1) = "144"

        arrPosTexto(4, 1) = "144"

        arrPosTexto(5, 1) = "179"

        arrPosTexto(6, 1) = "214"

        arrPosTexto(7, 1) = "250"

        arrPosTexto(8, 1) = "285"

        arrPosTexto(9, 1) = "321"

        arrPosTexto(10, 1) = "630"


        ' Without the file, the built-in defaults are used unchanged.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\ARQUIVOS\SVT\" & "CartVacPosCampos.svt") Then
            'le arquivo com posicoes dos campos
            Try
                ' The file is read with the system's default encoding. It is expected to hold the
                ' 11 left values, one per line, followed by the 11 top values.
                Using arquivoDeManutencoes As New IO.StreamReader(My.Application.Info.DirectoryPath & "\ARQUIVOS\SVT\" & "CartVacPosCampos.svt", System.Text.Encoding.Default)

                ' If the file ends early, ReadLine returns Nothing and Trim throws. The empty
                ' Catch keeps the values already read, and the remaining slots keep their
                ' defaults.
                arrPosTexto(0, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(1, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(2, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(3, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(4, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(5, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(6, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(7, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(8, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(9, 0) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(10, 0) = arquivoDeManutencoes.ReadLine.Trim
                'top
                arrPosTexto(0, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(1, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(2, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(3, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(4, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(5, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(6, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(7, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(8, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(9, 1) = arquivoDeManutencoes.ReadLine.Trim
                arrPosTexto(10, 1) = arquivoDeManutencoes.ReadLine.Trim
                End Using

            Catch ex As Exception

            End Try
        End If

        Return (arrPosTexto)

    End Function

    ''' <summary>
    ''' Keeps only the characters equal to Chr of Keys.A through Keys.D, which are uppercase A to D.
    ''' Every other key, lowercase letters and Backspace included, is replaced.
    ''' </summary>
    Private Sub CategoriaTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case Chr(Keys.A), Chr(Keys.B), Chr(Keys.C), Chr(Keys.D)

            Case Else
                e.KeyChar = ""
        End Select

    End Sub


    ''' <summary>
    ''' Marking the animal as dead blanks both upcoming vaccine dates and names. Unchecking the box
    ''' does not bring them back.
    ''' </summary>
    Private Sub ObitoCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObitoCheckBox.CheckedChanged
        If ObitoCheckBox.Checked = True Then
            DataDaProximaVacina1TextBox.Text = ""
            DataDaProximaVacina2TextBox.Text = ""
            ProximaVacina1ComboBox.Text = ""
            ProximaVacina2ComboBox.Text = ""


        End If

    End Sub

    'EspecieComboBox

    Private Sub EspecieComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EspecieComboBox.KeyPress

        ' Backspace is never intercepted. Any other key, once the text is at least two characters
        ' long, is discarded instead of typed. The combo then selects the first item whose text
        ' starts with what is already there, using FindString, which ignores case.
        If e.KeyChar <> Chr(Keys.Back) Then
            Dim index As Integer
            If EspecieComboBox.Text.Length() > 1 Then

                e.KeyChar = ""
                e.Handled = True ' under Mono the key reaching the text box would undo the choice below

                ' The search uses the text before this key, because the key itself is thrown away.
                index = EspecieComboBox.FindString(EspecieComboBox.Text)

                If index > -1 Then
                    EspecieComboBox.SelectedIndex = index

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving with no item selected forces the first item and pulls focus back into the combo. Any
    ''' exception, such as an empty list rejecting index 0, is ignored.
    ''' </summary>
    Private Sub EspecieComboBox_Leave(sender As Object, e As EventArgs) Handles EspecieComboBox.Leave
        Try
            If EspecieComboBox.SelectedIndex = -1 Then
                EspecieComboBox.SelectedIndex = 0
                EspecieComboBox.Focus()
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
