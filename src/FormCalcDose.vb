''' <summary>
''' Lists the subscriber's medicines and works out a dose from the chosen medicine and a body
''' weight. Loading binds the combo box to medicine names, with their codes as values. The Calculate
''' button checks that a medicine is chosen and the weight is nonzero, then passes that code and
''' weight to CalculaDose, whose text goes into the dose box.
''' </summary>
Public Class FormCalcDose

    ''' <summary>
    ''' Used only by the weight box's keystroke handler.
    ''' </summary>
    Dim r As New ClasseRotinas

    Private Sub FormCalcDose_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MedicamentoComboBox.DisplayMember = "NOME"
        MedicamentoComboBox.ValueMember = "Codigo_Medicamento"
        MedicamentoComboBox.DataSource = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT NOME, Codigo_Medicamento FROM medicamentos WHERE id_assinante = @id_assinante ORDER BY NOME")
    End Sub

    Private Sub btnCalcular_Click(sender As Object, e As EventArgs) Handles btnCalcular.Click
        ' A comma in the weight is read as a decimal point, as in FormRecRapida.ReceitaRapida.
        Dim Peso As Double = Val(Replace(PesoTextBox.Text, ",", "."))
        ' Val gives 0 for text it cannot read, so an unreadable weight is refused like an empty
        ' one.
        If MedicamentoComboBox.SelectedIndex < 0 Or Peso = 0 Then
            MsgBox("Selecione o medicamento e informe o peso.", , "Cálculo de Doses")
            Exit Sub
        End If
        DoseTextBox.Text = CalculaDose(MedicamentoComboBox.SelectedValue.ToString, Peso)
    End Sub

    ''' <summary>
    ''' The dose of FormRecRapida.EscreveReceita: DOSEVALOR × Peso / (UNIDADE_CONTEM × FatorDeCorrecao),
    ''' the factor 1000 when DOSEEM starts with MG and UNIDADE_EM is "G", followed by DOSEAPRES.
    ''' Empty when the medicine has no DOSEVALOR.
    ''' </summary>
    Private Function CalculaDose(Registro As String, Peso As Double) As String
        Dim DoseCalc As Double = 0
        Dim DoseCalcMedida As String = ""
        Dim DoseEm As String = ""
        Dim UnidadeEm As String = ""
        Dim DoseValor As Double = 0
        Dim UnidadeContem As Double = 0
        Dim FatorDeCorrecao As Integer = 1
        Dim Doseapres As String = ""
        ' With Resume Next, a field that fails to convert leaves its default in place.
        On Error Resume Next
        ' If no row matches, Rows(0) fails and medicamento stays Nothing, so every field read
        ' below fails too, DoseValor stays 0 and the result is empty.
        Dim medicamento As DataRow = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT DOSEEM, UNIDADE_EM, DOSEVALOR, UNIDADE_CONTEM, DOSEAPRES FROM medicamentos WHERE id_assinante = @id_assinante AND Codigo_Medicamento = @id", "@id", Registro).Rows(0)
        DoseEm = medicamento("DOSEEM").ToString.Trim
        UnidadeEm = medicamento("UNIDADE_EM").ToString.Trim
        DoseValor = medicamento("DOSEVALOR")
        UnidadeContem = medicamento("UNIDADE_CONTEM")
        Doseapres = medicamento("DOSEAPRES").ToString.Trim
        If DoseValor > 0 Then

            If DoseEm Like "MG*" And UnidadeEm = "G" Then
                FatorDeCorrecao = 1000
            End If
            ' For example, DOSEVALOR 10, weight 5 and UNIDADE_CONTEM 2 with factor 1 give 10 × 5 /
            ' 2 = 25.
            DoseCalc = DoseValor * Peso / (UnidadeContem * FatorDeCorrecao)
            DoseCalcMedida = Format(DoseCalc, "##,##0.0#")
        End If

        If DoseCalc > 0 Then
            ' The format always keeps one decimal; with a comma decimal separator, 25 becomes
            ' "25,0" and is trimmed to "25".
            If Mid(DoseCalcMedida, DoseCalcMedida.Length - 1, 2) = ",0" Then
                DoseCalcMedida = Mid(DoseCalcMedida, 1, Len(DoseCalcMedida) - 2)
            End If
            ' Pluralises a presentation ending in "o" or "a", e.g. "comprimido" becomes
            ' "comprimidos".
            Doseapres = IIf(Mid(Doseapres, Doseapres.Length, 1) = "o" Or Mid(Doseapres, Doseapres.Length, 1) = "a", Doseapres & "s", Doseapres)
            Return DoseCalcMedida & " " & Doseapres
        End If
        Return ""
    End Function

    Private Sub PesoTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PesoTextBox.KeyPress
        e.KeyChar = Chr(r.NumeroEVirgula(e))
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
