''' <summary>
''' A quick-prescription form. The user types comma-separated search terms, MultCriterio (through
''' VetorCampo) turns them into a LIKE filter, and Listagemmedicamentos fills ListTodos with the
''' names of the subscriber's matching medicamentos rows. Names move between ListTodos and
''' ListSelecionados through the transfer buttons, Enter or the clear buttons. On finish,
''' btnOkFinalizar builds an exact NOME filter from the selection. ReceitaRapida then asks for a
''' weight if needed, calls EscreveReceita for each matching row to compute doses and build text,
''' logs each medicine in relat_receitas and saves the whole text as the 'Geral' receitas row. The
''' text is then passed with Id_Animal to FormImprimeReceita.
''' </summary>
Public Class FormRecRapida
    ''' <summary>
    ''' Animal code as received by the constructor. It is used as a key only where Val gives more
    ''' than zero; otherwise ReceitaRapida records "0".
    ''' </summary>
    Private Id_Animal As String

    Public Sub New(ByVal xId_animal As String)

        ' This call is required by the designer.
        InitializeComponent()
        Id_Animal = xId_animal
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The weight is pre-filled from the animais row only for a positive animal code, so a new or
    ''' missing animal starts with an empty weight and ReceitaRapida will prompt for it.
    ''' </summary>
    Private Sub FormRecRapida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Rotina As New ClasseRotinas
        Dim xPeso As String = ""
        If Val(Id_Animal) > 0 Then
            xPeso = Rotina.RetornaConteudoCampo("SELECT Peso FROM animais WHERE Codigo_Animal = " & Id_Animal)
        End If
        PesoTextBox.Text = xPeso

        Rotina.CriaToolTip(TextSelecMed, "Digite os ítens separados por vírgulas. " & vbNewLine & "Ex1: doxic, predn, dipirona" & vbNewLine & "Ex2: dor, infec")
        Rotina.CriaToolTip(btnSeleciona, "Clique aqui após ter digitado os ítens separados por vírgulas.")
        ' Selecting the first mode gives Listagemmedicamentos a combo text whose first letter it
        ' can match.
        ComboSelMedRecRap.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Makes free text usable inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscapaSql(Texto As String) As String
        If Texto Is Nothing Then Return ""
        Return Texto.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds a WHERE fragment from free text: each term gives a Campo1 LIKE '%term%' clause joined
    ''' with OrAnd, and when Campo2 is given each term also adds a Campo2 LIKE clause joined with
    ''' OR. Example: "doxic e predn" with NOME, PRINCATIVO, Or becomes NOME like '%doxic%' Or NOME
    ''' like '%predn%' OR PRINCATIVO like '%doxic%' OR PRINCATIVO like '%predn%'.
    ''' </summary>
    Private Function MultCriterio(Pesquisa As String, Campo1 As String, Campo2 As String, OrAnd As String) As String
        Dim i As Integer
        Dim xsql As String, Vetor() As String, NumTermos As Integer
        Dim rotina As New ClasseRotinas
        Pesquisa = Trim(Pesquisa)
        Try
            ' " e " is handed to LocalizarSubstituir to become a comma, so "dor e infec" splits
            ' like "dor, infec". Semicolons and ". " get the same treatment below, each in its own
            ' Try so one failure does not stop the others.
            Pesquisa = rotina.LocalizarSubstituir(Pesquisa, " e ", ", ")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Pesquisa = rotina.LocalizarSubstituir(Pesquisa, ";", ",")
        Catch ex As Exception
        End Try
        Try
            Pesquisa = rotina.LocalizarSubstituir(Pesquisa, ". ", "")
        Catch ex As Exception
        End Try

        ' VetorCampo fills its array from index 1 and leaves index 0 empty. The Len checks below
        ' skip that slot and any empty pieces left by doubled commas.
        Vetor = VetorCampo(Pesquisa, ",")
        NumTermos = Vetor.Count
        ' Alimentar as variáveis de pesquisa que irão comparar com os dados das tabelas.
        If NumTermos = 0 Then
            Return Campo1 & " like '" & "%" & "'"
        End If
        xsql = ""
        Try
            For i = 0 To NumTermos

                If Len(Vetor(i)) > 0 Then
                    ' Only the first kept term starts the string; each later term is prefixed with
                    ' the OrAnd word.
                    If Len(xsql) = 0 Then
                        xsql = Campo1 & " like '" & "%" & EscapaSql(Vetor(i)) & "%" & "'"
                    Else
                        xsql = xsql & " " & OrAnd & " " & Campo1 & "  like '" & "%" & EscapaSql(Vetor(i)) & "%" & "'"
                    End If
                End If

            Next i
        Catch ex As Exception
        End Try

        Try
            ' Campo2 clauses are always joined with OR, whatever OrAnd says, so they widen the
            ' match rather than narrow it.
            If Len(Campo2) > 0 Then
                For i = 0 To NumTermos

                    If Len(Vetor(i)) > 0 Then
                        xsql = xsql & " OR " & Campo2 & "  like '" & "%" & EscapaSql(Vetor(i)) & "%" & "'"
                    End If

                Next i
            End If
        Catch ex As Exception
        End Try

        Return xsql
    End Function

    ''' <summary>
    ''' Splits Texto on Separador into an array filled from index 1 up to the piece count, trimming
    ''' the pieces. Example: "a, b, c" with "," finds commas at 2 and 5, so "a", "b" and "c" land in
    ''' indexes 1 to 3. Text without the separator comes back whole at index 1, and any exception
    ''' gives an array with "" at index 1.
    ''' </summary>
    Public Function VetorCampo(Texto As String, Separador As String) As String()
        Dim PosicaoInicial, PosicaoFinal As Integer
        Dim ContaVezes As Integer
        Dim QuantosCaracteres As Integer
        Dim NumCaracteres() As Integer
        Try
            Texto = Trim(Texto)
            PosicaoFinal = 0
            PosicaoInicial = 1
            QuantosCaracteres = 0
            'CONTA QUANTOS CARACTRES/ESPAçOS TEM NA FRASE
            Do
                ' Starting at the previous hit plus one counts each separator once, so PosicaoInicial
                ' ends as the piece count and the array's upper bound.
                PosicaoFinal = InStr(PosicaoFinal + 1, Texto, Separador)
                If PosicaoFinal > 0 Then
                    PosicaoInicial = PosicaoInicial + 1
                    QuantosCaracteres = QuantosCaracteres + 1
                Else
                    Exit Do
                End If
            Loop
            If PosicaoInicial = 1 Then
                Dim Vetor(1) As String
                Vetor(1) = Texto
                Return Vetor
            End If
            Dim VetorNome(PosicaoInicial) As String
            ' NumCaracteres holds the 1-based position of each separator, and the Mid calls below
            ' use these as piece boundaries.
            ReDim NumCaracteres(QuantosCaracteres)

            'PREENCHE UM VETOR COM AS POSIçÕES DOS CARACTERES "ESPAçOS"
            PosicaoFinal = 0
            ContaVezes = 0
            Do
                PosicaoFinal = InStr(PosicaoFinal + 1, Texto, Separador)
                If PosicaoFinal = 0 Then
                    Exit Do
                Else
                    ContaVezes = ContaVezes + 1
                    NumCaracteres(ContaVezes) = PosicaoFinal
                End If
            Loop

            ' A separator at position 1 means the first piece is empty.
            If NumCaracteres(1) > 1 Then
                VetorNome(1) = Mid(Texto, 1, NumCaracteres(1) - 1)
            Else
                VetorNome(1) = ""
            End If
            For i As Integer = 2 To QuantosCaracteres
                ' Takes the piece between separators i-1 and i. With positions 2 and 5 in "a, b,
                ' c", Mid starts at 3 and takes 5-2-1 = 2 characters, " b", which trims to "b".
                VetorNome(i) = Trim(Mid(Texto, NumCaracteres(i - 1) + 1, NumCaracteres(i) - NumCaracteres(i - 1) - 1))
            Next

            ' Takes everything after the last separator: 7 - 5 = 2 characters from position 6,
            ' which trims to "c".
            Dim nCont = Texto.Length - NumCaracteres(QuantosCaracteres)
            VetorNome(PosicaoInicial) = Trim(Mid(Texto, NumCaracteres(QuantosCaracteres) + 1, nCont))
            Return VetorNome
        Catch ex As Exception
            Dim Vetor(1) As String
            Vetor(1) = ""
            Return Vetor
        End Try

    End Function

    Private Sub btnTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodos.Click
        Try
            Dim indice As Integer
            Dim i As Integer

            ' All items are copied in order first and the source is cleared only afterwards,
            ' because removing items during the loop would shift the indexes.
            indice = ListTodos.Items.Count()
            indice = indice - 1

            For i = 0 To indice
                ListSelecionados.Items.Add(ListTodos.Items(i))

            Next

            ListTodos.Items.Clear()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnAdicionarUm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdicionarUm.Click
        AdicionarUm()
    End Sub

    ''' <summary>
    ''' Moves the selected ListTodos name to ListSelecionados. Both the button and Enter in
    ''' ListTodos call it.
    ''' </summary>
    Private Sub AdicionarUm()
        Try
            Dim indice As Integer

            If ListTodos.SelectedIndex > -1 Then
                ListSelecionados.Items.Add(ListTodos.Text)
                indice = ListTodos.SelectedIndex
                ListTodos.Items.RemoveAt(indice)
            Else
                MsgBox("Selecione um medicamento", MsgBoxStyle.Information, "Adicionar à lista")
            End If
        Catch ex As Exception
            MsgBox("Selecione um medicamento", MsgBoxStyle.Information, "Adicionar à lista")
        End Try
    End Sub

    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click
        ListTodos.Items.Clear()
    End Sub


    ''' <summary>
    ''' Builds the full prescription for the medicines matching Criterio, logs each one and stores
    ''' the text as the subscriber's 'Geral' recipe, then returns the text for printing.
    ''' </summary>
    Private Function ReceitaRapida(Criterio As String, N_Itens As Integer) As String
        Dim VarExata As String, Rotina As New ClasseRotinas
        Dim Receita As String = ""
        Dim xPeso$

        Dim RXT As String, X2 As String
        Dim CodigoVariavel As String

        Dim Codigo_Animal = "0"
        If Val(Id_Animal) > 0 Then
            Codigo_Animal = Id_Animal
        End If
        xPeso = PesoTextBox.Text
        ' Val reads only a dot as the decimal point, so the comma is swapped first and "4,5"
        ' becomes 4.5. The prompt repeats until the weight is non-zero.
        While Val(Replace(xPeso, ",", ".")) = 0
            xPeso = Trim(InputBox("Peso do animal:", "Peso para o cálculo de dose"))

        End While
        PesoTextBox.Text = xPeso
        Dim Peso As Double = Val(Replace(xPeso, ",", "."))
        ' Without a given filter, the user is asked for names, which are searched in NOME and
        ' PRINCATIVO.
        If Len(Criterio) = 0 Then
            VarExata = InputBox("medicamentos:", "Auxiliar de receitas", "medic1, medic2, medic3")

            Criterio = MultCriterio(VarExata, "NOME", "PRINCATIVO", "Or")
        End If
        Dim Sql = "Select * from medicamentos WHERE id_assinante = " & VG.Id_do_Assinante & " AND ( " & Criterio & " ) order by nome"

        Dim dbRotina As New ClasseBancoDados("")
        dbRotina.Abrir()
        ' A second connection carries the open reader while the first one runs the INSERTs inside
        ' the loop.
        Dim dbRotina2 As New ClasseBancoDados("")
        dbRotina2.Abrir()
        dbRotina2.AtivaRdrRegistro(Sql)
        While dbRotina2.rdrRegistro.Read

            CodigoVariavel = dbRotina2.rdrRegistro("Codigo_Medicamento")
            ' Blocks are separated by a line break, so each medicine's block follows the previous
            ' one.
            Receita = IIf(Receita.Length > 0, Receita & vbCrLf & EscreveReceita(CodigoVariavel, Peso, N_Itens),
                            EscreveReceita(dbRotina2.rdrRegistro("Codigo_Medicamento"), Peso, N_Itens))
            ' Adds one relat_receitas row per medicine, dated with today's date as reformatted by
            ' DataInvertida.
            X2 = "INSERT INTO relat_receitas (Codigo_Medicamento,id_assinante,Codigo_Animal,Data) "
            X2 = X2 & " VALUES ("
            X2 = X2 & CodigoVariavel & ", "
            X2 = X2 & VG.Id_do_Assinante & ", "
            X2 = X2 & Codigo_Animal & ","
            X2 = X2 & "'" & Rotina.DataInvertida(Today.ToShortDateString, False) & "')"
            dbRotina.ComandoSQL = X2
            dbRotina.CriaComandoSQL()
            If Not dbRotina.ExecutaSQL() Then
                MsgBox("Falha ao salvar dados em relatório de receitas")
            End If
        End While
        dbRotina2.Fechar()
        dbRotina.Fechar()
        Dim dbRotina5 As New ClasseBancoDados("")
        dbRotina5.Abrir()
        ' Each subscriber uses a single receitas row named 'Geral'. It is looked up here, then
        ' updated if found or inserted if not, so each quick recipe overwrites the previous one.
        RXT = "SELECT Codigo_Receita FROM receitas WHERE Nome = 'Geral' AND id_assinante = " & VG.Id_do_Assinante
        dbRotina5.AtivaRdrRegistro(RXT)
        Dim Codigo_Receita As String = ""
        If dbRotina5.rdrRegistro.Read() Then Codigo_Receita = (dbRotina5.rdrRegistro(0)).ToString
        ' The lookup reader is closed and the connection reopened before the write command runs.
        dbRotina5.Fechar()
        dbRotina5.Abrir()
        If Codigo_Receita.Length = 0 Then
            dbRotina5.ComandoSQL = ("INSERT INTO receitas (id_assinante, Nome,Receita) VALUES (" & VG.Id_do_Assinante & ", 'Geral', '" & EscapaSql(Receita) & "')")
        Else
            dbRotina5.ComandoSQL = ("UPDATE receitas SET Receita = '" & EscapaSql(Receita) & "' WHERE Codigo_Receita = " & Codigo_Receita)
        End If
        dbRotina5.CriaComandoSQL()
        If Not dbRotina5.ExecutaSQL() Then
            MsgBox("Erro ao salvar dados.", MsgBoxStyle.OkOnly, "Receitas")
        End If
        dbRotina5.Fechar()
        Return Receita

    End Function

    ''' <summary>
    ''' Builds one medicine's text block. The dose is DOSEVALOR × Peso / (UNIDADE_CONTEM ×
    ''' FatorDeCorrecao), so 10 × 5 kg / (50 × 1) gives 1. The factor becomes 1000 only when DOSEEM
    ''' starts with MG and UNIDADE_EM is "G", turning the unit's grams into milligrams.
    ''' </summary>
    Private Function EscreveReceita(Registro As Integer, Peso As Double, N_Itens As Integer) As String
        Dim rotina As New ClasseRotinas
        Dim TextoReceita As String = ""
        Dim DoseCalc As Double = 0
        Dim DoseCalcMedida As String = ""
        Dim Operacao As String = ""
        Dim DoseEm As String = ""
        Dim UnidadeEm As String = ""
        Dim DoseValor As Double = 0
        Dim UnidadeContem As Double = 0
        Dim Apresentac As String = ""
        Dim FatorDeCorrecao As Integer = 1
        Dim Uso As String = ""
        Dim Vetu As String = ""
        Dim Nome As String = ""
        Dim Doseapres As String = ""
        Dim r_admcada As Double = 0, medCada As String = "", mPeriodo As String = ""
        ' From here on, any failing line is skipped and execution continues, so a missing row or a
        ' null column leaves the defaults declared above.
        On Error Resume Next
        Dim dbRotina3 As New ClasseBancoDados("")
        dbRotina3.Abrir()
        Dim SQL2 = "SELECT * FROM medicamentos WHERE id_assinante = " & VG.Id_do_Assinante & " AND Codigo_Medicamento = " & Registro
        dbRotina3.AtivaRdrRegistro(SQL2)

        ' Only the first row read is used.
        dbRotina3.rdrRegistro.Read()
        DoseEm = dbRotina3.rdrRegistro("DOSEEM").ToString.Trim
        UnidadeEm = dbRotina3.rdrRegistro("UNIDADE_EM").ToString.Trim
        DoseValor = dbRotina3.rdrRegistro("DOSEVALOR")
        UnidadeContem = dbRotina3.rdrRegistro("UNIDADE_CONTEM")
        Apresentac = dbRotina3.rdrRegistro("APRESENTAC").ToString.Trim

        FatorDeCorrecao = 1
        Uso = dbRotina3.rdrRegistro("USO").ToString.Trim
        Vetu = dbRotina3.rdrRegistro("Linha").ToString.Trim
        Nome = dbRotina3.rdrRegistro("Nome").ToString.Trim
        Doseapres = dbRotina3.rdrRegistro("DOSEAPRES").ToString.Trim
        r_admcada = dbRotina3.rdrRegistro("ADMINISTRAR_CADA")
        medCada = dbRotina3.rdrRegistro("MEDIDA_TEMPO").ToString
        mPeriodo = dbRotina3.rdrRegistro("PERIODO").ToString
        dbRotina3.Fechar()
        If DoseValor > 0 Then

            If DoseEm Like "MG*" And UnidadeEm = "G" Then
                FatorDeCorrecao = 1000
            End If
            DoseCalc = DoseValor * Peso / (UnidadeContem * FatorDeCorrecao)
            ' This format always shows at least one decimal place.
            DoseCalcMedida = Format(DoseCalc, "##,##0.0#")
        End If

        If DoseCalc > 0 Then
            ' Where the culture writes a decimal comma, a trailing ",0" is dropped, so 1 prints as
            ' "1" while 1,25 stays as it is.
            If Mid(DoseCalcMedida, DoseCalcMedida.Length - 1, 2) = ",0" Then
                DoseCalcMedida = Mid(DoseCalcMedida, 1, Len(DoseCalcMedida) - 2)
            End If
            Doseapres = IIf(Mid(CStr(Doseapres.Length), 1) = "a" Or Mid(CStr(Doseapres.Length), 1) = "o", Doseapres & "s", Doseapres)
        End If
        TextoReceita = "Uso " & Uso
        Dim LenComeco As Integer = (TextoReceita.Length)
        ' With fewer than 5 items, the "Uso ..." header is underlined with dashes of the same
        ' length; longer prescriptions omit the underline.
        If N_Itens < 5 Then
            TextoReceita = TextoReceita & vbCrLf & rotina.Replicar(LenComeco, "-") & vbCrLf
        Else
            TextoReceita = TextoReceita & vbCrLf
        End If
        If Vetu Like "V*" Then
            TextoReceita = TextoReceita & "(Vet) "
        End If
        TextoReceita = TextoReceita & Nome & " --------------" & vbCrLf
        ' Uses starting with T or In print only the presentation text and period, without a
        ' computed dose.
        If Uso Like "T*" Or Uso Like "In*" Then
            TextoReceita = TextoReceita & Doseapres & mPeriodo

        Else

            If DoseCalc > 0 Then
                ' A presentation ending in o or a gets an s, so "comprimido" prints as
                ' "comprimidos".
                Doseapres = IIf(Mid(Doseapres, Doseapres.Length, 1) = "o" Or Mid(Doseapres, Doseapres.Length, 1) = "a", Doseapres & "s", Doseapres)
                Operacao = IIf(Uso Like "O*", "Dê ", "Aplique ")

                TextoReceita = TextoReceita & Operacao & DoseCalcMedida & " " & Doseapres
            End If
            ' Example: Uso "Oral", a dose printed as 1, "comprimido", every 12 "horas" and "por 5
            ' dias" give the dose line "Dê 1 comprimidos cada 12 horas por 5 dias."
            If r_admcada > 0 Then
                TextoReceita = TextoReceita & " cada " & r_admcada & " "
            End If
            If medCada.Length > 0 Then
                TextoReceita = TextoReceita & medCada
            End If
            If mPeriodo.Length > 0 Then
                ' A period starting with "." is joined without a space, so it closes the sentence
                ' directly.
                If Mid(mPeriodo, 1, 1) = "." Then
                    TextoReceita = TextoReceita & mPeriodo
                Else
                    TextoReceita = TextoReceita & " " & mPeriodo
                End If
            End If

        End If
        TextoReceita = Trim(TextoReceita)
        ' The text always starts with "Uso ", so it is never empty here, and a final full stop is
        ' added when missing.
        If TextoReceita(TextoReceita.Length - 1) <> "." Then
            TextoReceita = TextoReceita & "."
        End If
        TextoReceita = TextoReceita & vbCrLf

        Return TextoReceita

    End Function

    ''' <summary>
    ''' Reverse of btnTodos: returns every selected name to ListTodos, copying first and clearing
    ''' after.
    ''' </summary>
    Private Sub btnLimpaSelecionados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaSelecionados.Click
        Try
            Dim i As Integer
            Dim indice As Integer
            indice = ListSelecionados.Items.Count()
            indice = indice - 1
            For i = 0 To indice
                ListTodos.Items.Add(ListSelecionados.Items(i))

            Next
            ListSelecionados.Items.Clear()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverse of AdicionarUm: returns the selected name to ListTodos.
    ''' </summary>
    Private Sub btnSelecRemoveUm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelecRemoveUm.Click
        Try
            Dim indice As Integer

            If ListSelecionados.SelectedIndex > -1 Then
                ListTodos.Items.Add(ListSelecionados.Text)
                indice = ListSelecionados.SelectedIndex
                ListSelecionados.Items.RemoveAt(indice)
            Else
                MsgBox("Selecione um medicamento", MsgBoxStyle.Information, "Remover da lista")
            End If
        Catch ex As Exception
            MsgBox("Selecione um medicamento", MsgBoxStyle.Information, "Remover da lista")
        End Try

    End Sub
    ''' <summary>
    ''' Fills ListTodos with the names of the subscriber's medicines matching Criterio. When
    ''' Criterio is empty, it builds the filter from TextSelecMed according to the first letter of
    ''' the combo's mode.
    ''' </summary>
    Private Sub Listagemmedicamentos(Criterio As String)
        Dim VarExata As String

        If Len(Criterio) = 0 Then
            If ComboSelMedRecRap.Text Like "N*" Then
                'nome comercial
                VarExata = TextSelecMed.Text
                Criterio = MultCriterio(VarExata, "NOME", "PRINCATIVO", "Or")
            ElseIf ComboSelMedRecRap.Text Like "I*" Then
                'indicação terapêutica
                VarExata = TextSelecMed.Text
                Criterio = MultCriterio(VarExata, "INDICACAO", "ESPFARM", "Or")
            ElseIf ComboSelMedRecRap.Text Like "R*" Then
                'receita obrigatória
                VarExata = TextSelecMed.Text
                Criterio = MultCriterio(VarExata, "NOME", "PRINCATIVO", "Or")
            End If
        End If
        ListTodos.Items.Clear()
        Dim Sql = "Select * from medicamentos WHERE id_assinante = " & VG.Id_do_Assinante & " AND ( " & Criterio & " ) order by nome"

        Dim dbRotina As New ClasseBancoDados("")
        dbRotina.Abrir()
        dbRotina.AtivaRdrRegistro(Sql)

        While dbRotina.rdrRegistro.Read
            ' Only names are listed, and btnOkFinalizar later finds the rows again by exact NOME.
            ListTodos.Items.Add(dbRotina.rdrRegistro("nome").ToString)
        End While
        dbRotina.Fechar()

    End Sub


    Private Sub btnSeleciona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleciona.Click
        ' Blank search text is rejected here, so MultCriterio is never handed an empty search from
        ' this button.
        If Len(Trim(TextSelecMed.Text)) = 0 Then
            MsgBox("Escolha um medicamento")
            Exit Sub
        End If


        Listagemmedicamentos("")

    End Sub

    ''' <summary>
    ''' Turns the selected names into "NOME = 'x' or NOME = 'y'" and hands it to ReceitaRapida, then
    ''' opens the print form and closes this one.
    ''' </summary>
    Private Sub btnOkFinalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkFinalizar.Click
        Dim CriterioPesquisa As String = ""
        Dim i As Int32, RxtReceita As String

        ' The early exit keeps the Mid call below from getting a negative length.
        If ListSelecionados.Items.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To ListSelecionados.Items.Count - 1
            CriterioPesquisa = CriterioPesquisa & " NOME = '" & EscapaSql(CStr(ListSelecionados.Items(i))) & "' or "
        Next
        CriterioPesquisa = Trim(CriterioPesquisa)
        ' After Trim the text ends in "or", and dropping those 2 characters leaves a complete OR
        ' chain, such as NOME = 'X' for one item.
        CriterioPesquisa = Mid(CriterioPesquisa, 1, Len(CriterioPesquisa) - 2)
        RxtReceita = ReceitaRapida(CriterioPesquisa, ListSelecionados.Items.Count)
        Dim vReceita As New FormImprimeReceita(RxtReceita, Id_Animal)
        vReceita.Show()
        Me.Close()

    End Sub
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub TextSelecMed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextSelecMed.KeyPress
        ' Enter does what btnSeleciona does, its empty-text check included.
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter)) Then
            btnSeleciona_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub ListTodos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListTodos.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                AdicionarUm()
        End Select
    End Sub

    Private Sub btnMedicamentos_Click(sender As Object, e As EventArgs) Handles btnMedicamentos.Click
        Dim R As New ClasseRotinas
        ' The medicines list opens only when PodeEntrar(4, True) returns True.
        If R.PodeEntrar(4, True) Then
            FormListagemMedicamentos.Show()
        End If
    End Sub
    Private Sub btnListagem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListagem.Click
        ' Opens the recipe listing for the same animal code.
        Dim vReceitas As New FormListagemReceita(Id_Animal)
        vReceitas.Show()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
