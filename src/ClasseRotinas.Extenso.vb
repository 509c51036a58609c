' Spells a money amount out in upper-case Portuguese words, covering both the reais and the
' centavos. Extenso formats the number with two decimals and left-pads it with "X" into a fixed
' 13-character layout. In that layout, positions 1 to 10 hold the integer digits (1 billions, 2 to
' 4 millions, 5 to 7 thousands, 8 to 10 the last three), 11 holds the comma and 12 to 13 the
' cents. Extenso then sends that text to the helper for the highest group present, and every
' helper reads digits by fixed position. Milhao hands its lower part to Milhar, and Milhar and
' Centena fall back on Dezena and Unidade for their lower digits.
Partial Public Class ClasseRotinas
    Public Function Extenso(ByVal Valor As Double) As String

        ' Static keeps one copy per instance of the class. Each call overwrites it before reading
        ' it, but two calls running at once on the same instance share it.
        Static ValorMontado As String = ""

        Dim L As Short = 0
        Dim Aux_Unidade As String = ""
        Dim Aux_Dezena As String = ""
        Dim Aux_Centena As String = ""
        Dim Aux_Milhar As String = ""
        Dim Aux_Milhao As String = ""
        Dim Aux_Bilhao As String = ""
        Dim Aux_ValorExtenso As String = ""
        Dim Aux_Resposta As String = ""
        ' These three flags hold the strings "Sim" or "Nao" rather than Booleans, and they are
        ' compared as text below.
        Dim Flag_Centavo As String = "Nao"
        Dim Flag_2Decimais As String = "Nao"
        Dim Flag_1Decimal As String = "Nao"

        Dim Resposta_Metodo As String = ""

        'Verificar se é centavo
        '----------------------
        ValorMontado = FormatNumber(Valor, 2, , , TriState.False)
        ValorMontado = Trim(ValorMontado)

        ' Tamanho desta porrada
        L = Len(ValorMontado)

        ' The guard keeps the Mid positions L - 1 and L - 2 at 1 or above.
        If L >= 3 Then
            If Mid(ValorMontado, L - 1, 1) = "," Then 'Se a penúltima casa for virgula
                Flag_2Decimais = "Sim"
                Flag_Centavo = "Sim"
            End If
            ' Two decimals put the comma third from the end, so this test is the one that fires
            ' for normal output. For example, "5,00" has L = 4 and a comma at position 2, which
            ' sets Flag_1Decimal.
            If Mid(ValorMontado, L - 2, 1) = "," Then 'Se a ante--penúltima casa for virgula
                Flag_1Decimal = "Sim"
                Flag_Centavo = "Sim"
            End If
        Else
            ' Não faço nada
            '--------------
        End If

        ' The padding brings every layout to 13 characters. For example, "5,00" gets 9 X and
        ' becomes "XXXXXXXXX5,00", leaving the units digit at position 10 and the comma at 11.
        If Flag_1Decimal = "Sim" Then
            ValorMontado = New String("X"c, 13 - L) + ValorMontado
        ElseIf Flag_2Decimais = "Sim" Then
            ' With only one decimal digit, padding to 12 and appending "0" keeps the cents at
            ' positions 12 and 13.
            ValorMontado = New String("X"c, 12 - L) + ValorMontado + "0"
        ElseIf Flag_Centavo = "Nao" Then  ' Inteiros'   
            ' Ten integer digits is the most the layout holds, and appending ",00" keeps the
            ' length at 13.
            If L <= 10 Then
                ValorMontado = New String("X"c, 10 - L) + ValorMontado + ",00"
            Else
                ' A longer text without a comma skips all the wording and returns the empty
                ' Resposta_Metodo.
                GoTo Resposta
            End If
        End If

        Dim U As Integer = 0

        ' The first position that is not "X" is the leading digit, so it picks the group. For
        ' example, 1234 pads to "XXXXXX1234,00", whose first digit sits at position 7, so Milhar
        ' is used.
        If Not Mid(ValorMontado, 1, 1) = "X" Then
            Aux_Bilhao = Bilhao(ValorMontado) + " REAIS"
        ElseIf Not Mid(ValorMontado, 4, 1) = "X" Then
            Aux_Milhao = Milhao(ValorMontado) + " REAIS"
        ElseIf Not Mid(ValorMontado, 7, 1) = "X" Then
            Aux_Milhar = Milhar(ValorMontado) + " REAIS"
        ElseIf Not Mid(ValorMontado, 8, 1) = "X" Then
            ' U = 10 points the helpers at the units digit: Centena reads positions 8 to 10 and
            ' Dezena reads 9 to 10.
            U = 10
            Aux_Centena = Centena(ValorMontado, U) + " REAIS"
        ElseIf Not Mid(ValorMontado, 9, 1) = "X" Then
            U = 10
            Aux_Dezena = Dezena(ValorMontado, U) + " REAIS"
        ElseIf Not Mid(ValorMontado, 10, 1) = "X" Then
            U = 10
            ' The singular "UM REAL " is used only when the whole integer part is a single 1.
            If Unidade(ValorMontado, U) = "UM" Then
                Aux_Unidade = "UM REAL "
            Else
                Aux_Unidade = Unidade(ValorMontado, U) + " REAIS"
            End If
        End If

        If Flag_Centavo = "Sim" Then
            ' Flag_Centavo is set whenever a comma was found, even for ",00". So 5 gives "( CINCO
            ' REAIS  E ZERO CENTAVOS )", since Centavo sees "0" at position 12 and Unidade reads
            ' "0".
            Aux_Resposta = " E " + Centavo(ValorMontado) + " CENTAVOS"
        End If

        ' Only one group variable can be set per call, because the selection above is a single
        ' If/ElseIf chain. This chain picks whichever one that is.
        If Len(Aux_Bilhao) > 1 Then
            Aux_ValorExtenso = Aux_Bilhao
        ElseIf Len(Aux_Milhao) > 1 Then
            Aux_ValorExtenso = Aux_Milhao
        ElseIf Len(Aux_Milhar) > 1 Then
            Aux_ValorExtenso = Aux_Milhar
        ElseIf Len(Aux_Centena) > 1 Then
            Aux_ValorExtenso = Aux_Centena
        ElseIf Len(Aux_Dezena) > 1 Then
            Aux_ValorExtenso = Aux_Dezena
        ElseIf Len(Aux_Unidade) > 1 Then
            Aux_ValorExtenso = Aux_Unidade
        End If

        If Len(Aux_Resposta) > 1 Then
            ' Aux_Resposta already starts with " E ", so 1234.5 yields "UM MIL E DUZENTOS E TRINTA
            ' E QUATRO REAIS  E CINQUENTA CENTAVOS" before the parentheses are added.
            Aux_ValorExtenso = Aux_ValorExtenso & " " & Aux_Resposta
        End If

        Aux_ValorExtenso = "( " + Aux_ValorExtenso + " )"

        Resposta_Metodo = Aux_ValorExtenso

Resposta:
        Return (Resposta_Metodo)

    End Function
    ''' <summary>
    ''' Position 12 is the tens digit of the cents. When it is "0", only Unidade(13) is used,
    ''' because Dezena has no branch for a leading "0". For example, ",07" gives "SETE" and ",50"
    ''' gives Dezena "50", which is "CINQUENTA".
    ''' </summary>
    Private Function Centavo(ByRef ValorComoTexto As String) As String

        'Verifica a. maneira de montar os "centavos"
        If Not Mid(ValorComoTexto, 12, 1) = "0" Then
            Centavo = Dezena(ValorComoTexto, 13)
        Else
            Centavo = Unidade(ValorComoTexto, 13)
        End If

    End Function
    ''' <summary>
    ''' Maps the single character at position U to its word. Any other character, such as "X", the
    ''' comma or a sign, leaves the result as "".
    ''' </summary>
    Private Function Unidade(ByRef ValorComoTexto As String, ByRef U As Short) As String

        Dim Aux_Unidade As String = ""

        If Mid(ValorComoTexto, U, 1) = "0" Then
            Aux_Unidade = "ZERO"
        ElseIf Mid(ValorComoTexto, U, 1) = "1" Then
            Aux_Unidade = "UM"
        ElseIf Mid(ValorComoTexto, U, 1) = "2" Then
            Aux_Unidade = "DOIS"
        ElseIf Mid(ValorComoTexto, U, 1) = "3" Then
            Aux_Unidade = "TRES"
        ElseIf Mid(ValorComoTexto, U, 1) = "4" Then
            Aux_Unidade = "QUATRO"
        ElseIf Mid(ValorComoTexto, U, 1) = "5" Then
            Aux_Unidade = "CINCO"
        ElseIf Mid(ValorComoTexto, U, 1) = "6" Then
            Aux_Unidade = "SEIS"
        ElseIf Mid(ValorComoTexto, U, 1) = "7" Then
            Aux_Unidade = "SETE"
        ElseIf Mid(ValorComoTexto, U, 1) = "8" Then
            Aux_Unidade = "OITO"
        ElseIf Mid(ValorComoTexto, U, 1) = "9" Then
            Aux_Unidade = "NOVE"
        End If

        Unidade = Aux_Unidade

    End Function
    ''' <summary>
    ''' Reads the two characters at U - 1 and U. It checks 10 to 20 exactly, then each round ten,
    ''' then a tens digit with a non-zero unit, which becomes the tens word plus " E " and Unidade.
    ''' For example, "27" gives "VINTE E SETE". A tens character of "0" or "X" matches nothing and
    ''' the whole input text comes back, so callers only reach here when that digit is 1 to 9.
    ''' </summary>
    Private Function Dezena(ByRef ValorComoTexto As String, ByRef U As Short) As String

        If Mid(ValorComoTexto, U - 1, 2) = "10" Then
            Return "DEZ"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "11" Then
            Return "ONZE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "12" Then
            Return "DOZE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "13" Then
            Return "TREZE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "14" Then
            Return "QUATORZE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "15" Then
            Return "QUINZE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "16" Then
            Return "DEZESSEIS"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "17" Then
            Return "DEZESSETE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "18" Then
            Return "DEZOITO"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "19" Then
            Return "DEZENOVE"
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "20" Then
            Return "VINTE"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "2" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "VINTE E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "30" Then
            Return "TRINTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "3" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "TRINTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "40" Then
            Return "QUARENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "4" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "QUARENTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "50" Then
            Return "CINQUENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "5" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "CINQUENTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "60" Then
            Return "SESSENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "6" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "SESSENTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "70" Then
            Return "SETENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "7" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "SETENTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "80" Then
            Return "OITENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "8" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "OITENTA E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 1, 2) = "90" Then
            Return "NOVENTA"
        ElseIf Mid(ValorComoTexto, U - 1, 1) = "9" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Dezena = "NOVENTA E " & Unidade(ValorComoTexto, U)
        Else
            Return ValorComoTexto
        End If

    End Function
    ''' <summary>
    ''' Reads three characters from U - 2 to U. Each hundreds digit has three cases: an exact
    ''' hundred, a zero tens digit with a non-zero unit (handled by Unidade), or a non-zero tens
    ''' digit (handled by Dezena on the last two). For example, "234" skips "200" and "20?" and
    ''' matches "2" with tens "3", giving "DUZENTOS E TRINTA E QUATRO". An exact 100 is "CEM" while
    ''' other 1xx values use "CENTO E". A leading "0" or "X" falls to Else and returns the whole
    ''' text.
    ''' </summary>
    Private Function Centena(ByRef ValorComoTexto As String, ByRef U As Short) As String

        If Mid(ValorComoTexto, U - 2, 3) = "100" Then
            Return "CEM"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "10" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "CENTO E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "1" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "CENTO E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "200" Then
            Return "DUZENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "20" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "DUZENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "2" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "DUZENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "300" Then
            Return "TREZENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "30" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "TREZENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "3" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "TREZENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "400" Then
            Return "QUATROCENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "40" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "QUATROCENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "4" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "QUATROCENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "500" Then
            Return "QUINHENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "50" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "QUINHENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "5" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "QUINHENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "600" Then
            Return "SEISCENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "60" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "SEISCENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "6" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "SEISCENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "700" Then
            Return "SETECENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "70" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "SETECENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "7" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "SETECENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "800" Then
            Return "OITOCENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "80" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "OITOCENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "8" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "OITOCENTOS E " & Dezena(ValorComoTexto, U)

        ElseIf Mid(ValorComoTexto, U - 2, 3) = "900" Then
            Return "NOVECENTOS"
        ElseIf Mid(ValorComoTexto, U - 2, 2) = "90" And Mid(ValorComoTexto, U, 1) <> "0" Then
            Centena = "NOVECENTOS E " & Unidade(ValorComoTexto, U)
        ElseIf Mid(ValorComoTexto, U - 2, 1) = "9" And Not Mid(ValorComoTexto, U - 1, 1) = "0" Then
            Centena = "NOVECENTOS E " & Dezena(ValorComoTexto, U)
        Else
            Return ValorComoTexto
        End If
    End Function
    ''' <summary>
    ''' Words the thousands group at positions 5 to 7, then the last three digits. The "X" checks
    ''' matter because, when called from Extenso, positions 5 and 6 may still be padding. For
    ''' example, 12345 skips position 5 and gives Dezena(7) "12", which is "DOZE MIL". A lone 1 at
    ''' position 7 gives "UM MIL".
    ''' </summary>
    Private Function Milhar(ByRef ValorComoTexto As String) As String

        Dim Aux_Milhar As String = ""

        Milhar = ValorComoTexto

        If Not Mid(ValorComoTexto, 5, 1) = "0" And Not Mid(ValorComoTexto, 5, 1) = "X" Then
            Aux_Milhar = Centena(ValorComoTexto, 7) + " MIL"
            Milhar = Aux_Milhar
        ElseIf Not Mid(ValorComoTexto, 6, 1) = "0" And Not Mid(ValorComoTexto, 6, 1) = "X" Then
            Aux_Milhar = Dezena(ValorComoTexto, 7) + " MIL"
            Milhar = Aux_Milhar
        ElseIf Not Mid(ValorComoTexto, 7, 1) = "0" Then
            Aux_Milhar = Unidade(ValorComoTexto, 7) + " MIL"
            Milhar = Aux_Milhar
        End If

        ' The first non-zero digit among positions 8 to 10 decides which helper words the
        ' remainder. This keeps Centena and Dezena away from a leading "0". When all three are
        ' "0", the thousands phrase stands alone, so 5000 gives "CINCO MIL".
        If Not Mid(ValorComoTexto, 8, 1) = "0" Then
            Milhar = Aux_Milhar + " E " + Centena(ValorComoTexto, 10)
        ElseIf Not Mid(ValorComoTexto, 9, 1) = "0" Then
            Milhar = Aux_Milhar & " E " & Dezena(ValorComoTexto, 10)
        ElseIf Not Mid(ValorComoTexto, 10, 1) = "0" Then
            Milhar = Aux_Milhar & " E " & Unidade(ValorComoTexto, 10)
        Else
            Milhar = Aux_Milhar
        End If

    End Function
    ''' <summary>
    ''' Words the millions group at positions 2 to 4 the same way Milhar handles the thousands: the
    ''' first non-zero, non-"X" digit picks Centena, Dezena or Unidade, with U = 4.
    ''' </summary>
    Private Function Milhao(ByRef ValorComoTexto As String) As String

        Dim Aux_Milhao As String = ""

        Milhao = ValorComoTexto

        If Not Mid(ValorComoTexto, 2, 1) = "0" And Not Mid(ValorComoTexto, 2, 1) = "X" Then
            Aux_Milhao = Centena(ValorComoTexto, 4) + " MILHOES"
            Milhao = Aux_Milhao
        ElseIf Not Mid(ValorComoTexto, 3, 1) = "0" And Not Mid(ValorComoTexto, 3, 1) = "X" Then
            Aux_Milhao = Dezena(ValorComoTexto, 4) + " MILHOES"
            Milhao = Aux_Milhao
        ElseIf Not Mid(ValorComoTexto, 4, 1) = "0" Then
            ' IIf evaluates all of its arguments, so Unidade runs three times here. A single 1 in
            ' the millions gives the singular "UM MILHAO" and any other digit gives "MILHOES".
            Aux_Milhao = IIf(Unidade(ValorComoTexto, 4) = "UM", Unidade(ValorComoTexto, 4) & " MILHAO", Unidade(ValorComoTexto, 4) & " MILHOES")
            Milhao = Aux_Milhao
        End If

        ' If any thousands digit is non-zero, Milhar is given the whole text and words both the
        ' thousands and the last three digits. Otherwise the last three digits are handled
        ' directly. For example, 2000500 pads to "XXX2000500,00", where positions 5 to 7 are "000"
        ' and position 8 is "5", giving "DOIS MILHOES E QUINHENTOS".
        If Not Mid(ValorComoTexto, 5, 3) = "000" Then
            Milhao = Aux_Milhao + " E " + Milhar(ValorComoTexto)
        ElseIf Not Mid(ValorComoTexto, 8, 1) = "0" Then
            Milhao = Aux_Milhao + " E " + Centena(ValorComoTexto, 10)
        ElseIf Not Mid(ValorComoTexto, 9, 1) = "0" Then
            Milhao = Aux_Milhao & " E " & Dezena(ValorComoTexto, 10)
        ElseIf Not Mid(ValorComoTexto, 10, 1) = "0" Then
            Milhao = Aux_Milhao & " E " & Unidade(ValorComoTexto, 10)
        Else
            Milhao = Aux_Milhao
        End If

    End Function
End Class
