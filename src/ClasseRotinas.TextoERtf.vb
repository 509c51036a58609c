' Shared text helpers on ClasseRotinas for forms and printed documents: padding, centring,
' capitalising and wrapping strings, reordering compact dates into day/month/year, shifting
' character codes each way, colouring and checking required input fields, and turning plain text
' into RTF or HTML. The RTF header is built in an off-screen RichTextBox: before each insert the
' code sets the selection font and alignment, then reads the whole box back as RTF. With Juntar
' set, both header builders cut the last three characters off their result. TamanhoFixo builds its
' padding with Replicar, and the field helpers read each control's Tag as its required-field flag.
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient


Partial Public Class ClasseRotinas


    ''' <summary>
    ''' Returns "" for Nothing, and returns the input unchanged when its third character is "/".
    ''' Otherwise it reads characters 1-4, 5-6 and 7-8 as year, month and day, so "12345678" becomes
    ''' "78/56/1234". If the input is too short, Substring throws, and the trimmed input is
    ''' returned.
    ''' </summary>
    Function DesinverteData(ByVal strData As String) As Object
        Dim nData As String = ""
        If Not IsNothing(strData) Then
            nData = strData
            Try
                If Mid(strData, 3, 1) <> "/" Then
                    Try
                        nData = strData.Trim
                        Dim nDia As String = strData.Substring(6, 2)
                        Dim nMes As String = strData.Substring(4, 2)
                        Dim nAno As String = strData.Substring(0, 4)
                        nData = nDia & "/" & nMes & "/" & nAno
                    Catch ex As Exception

                    End Try
                End If
            Catch ex As Exception

            End Try

        End If
        Return nData
    End Function

    ''' <summary>
    ''' A count of zero or less skips the loop and gives an empty string.
    ''' </summary>
    Function Replicar(ByVal NumRep As Integer, ByVal Str As String) As String
        Dim i As Integer
        Dim Resultado As System.Text.StringBuilder
        Resultado = New System.Text.StringBuilder
        For i = 1 To NumRep
            Resultado.Append(Str)
        Next
        Replicar = Resultado.ToString()
    End Function

    ''' <summary>
    ''' Pads Texto with Caractere up to Tamanho characters, or cuts it to Tamanho when it is longer.
    ''' Only the first letter of Posicao is read, in either case. Any other letter leaves the result
    ''' as Tamanho spaces.
    ''' </summary>
    Function TamanhoFixo(ByVal Texto As String, ByVal Caractere As String, ByVal Tamanho As Integer, ByVal Posicao As String) As String
        'tamanho = quantas vezes se repete
        'posicao: Esquerda, Direita, Central

        Dim TextoMontar As String
        ' An empty text becomes one space, so even a blank value fills its slot with the pad
        ' character.
        If Texto = "" Then Texto = " "
        TextoMontar = Replicar(Tamanho, " ")
        Try
            If Texto.Length > Tamanho Then
                TextoMontar = Left(Texto, Tamanho)
            Else
                Select Case Mid(Posicao, 1, 1).ToUpper
                    Case "E"
                        TextoMontar = Texto & Replicar(Tamanho - Texto.Length, Caractere)
                    Case "D"
                        TextoMontar = Replicar(Tamanho - Texto.Length, Caractere) & Texto
                    Case "C" : Dim Vezes, Vezes2 As Integer
                        ' Any odd leftover goes to the right: "ab" centred in 5 with "*" gives
                        ' Vezes 1 and Vezes2 2, so the result is "*ab**".
                        Vezes = Int((Tamanho - Texto.Length) / 2)
                        Vezes2 = Tamanho - Texto.Length - Vezes
                        TextoMontar = Replicar(Vezes, Caractere) & Texto & Replicar(Vezes2, Caractere)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, "TamanhoFixo")
        End Try
        Return TextoMontar

    End Function

    ''' <summary>
    ''' The value counts as an email only when its trimmed length is over four characters and it
    ''' holds an "@"; nothing else is checked.
    ''' </summary>
    Function TemEmail(ByRef email As String) As Boolean
        TemEmail = False
        If Len(Trim(email)) > 4 Then
            If InStr(1, Trim(email), "@") > 0 Then
                TemEmail = True
            End If

        End If

    End Function


    Sub ExecutarArquivo(ByRef Arquivo As String)

        Try
            ' Opens the file with its associated program. Every failure shows the already-open
            ' message with the error text. Mono's shell execute never reaches the desktop's opener,
            ' so there the file goes to xdg-open itself, with the path's backslashes as slashes.
            If Type.GetType("Mono.Runtime") Is Nothing Then
                Process.Start(Arquivo)
            Else
                Process.Start("xdg-open", """" & Arquivo.Replace("\", "/") & """")
            End If
        Catch ex As Exception
            MsgBox("Arquivo já aberto" & vbCrLf & Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' Uses late binding on the control's Tag: a Tag of False paints the field yellow on entry, and
    ''' any other value paints it aqua. ChecarObrigatorio treats a Tag of True as required, so
    ''' required fields show aqua. Any failure, such as a control that is neither box type, is
    ''' silently ignored.
    ''' </summary>
    Sub CorEntrada(ByVal Sender As Object)
        Try
            Dim campo As Object
            If TypeOf Sender Is TextBox Then
                campo = CType(Sender, TextBox)
            Else
                campo = CType(Sender, MaskedTextBox)
            End If
            If campo.Tag = False Then
                campo.BackColor = Color.Yellow
            Else
                campo.BackColor = Color.Aqua
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub CorSaida(ByVal sender As Object)
        Try
            Dim campo As Object
            If TypeOf sender Is TextBox Then
                campo = CType(sender, TextBox)
            Else
                campo = CType(sender, MaskedTextBox)
            End If
            If campo.Tag = False Then
                campo.BackColor = Color.Yellow
            End If
            ' This last assignment runs whatever Tag holds, so every field leaves white.
            campo.BackColor = Color.White
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only controls whose Tag is True are checked. Text that is blank after trimming, or that
    ''' equals one of the listed mask-only patterns, counts as empty. In that case the user is
    ''' warned, focus returns to the control, and the result is False. Every other case returns
    ''' True.
    ''' </summary>
    Function ChecarObrigatorio(ByVal Objeto As Object) As Boolean
        Dim Campo As String = Objeto.Text.ToString
        ChecarObrigatorio = True
        If Objeto.Tag = True Then    'campo Obrigatório
            If Trim(Campo) = "" Or Campo = "   .   .   -  " Or Campo = "  .   .   /   -  " Or Campo = "   .   .   .   " Or Campo = "     -   " Then
                MsgBox("É obrigatório o preenchimento desse campo!", MsgBoxStyle.Exclamation)
                ChecarObrigatorio = False
                Objeto.Focus()
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' True only when the direitos value of a new ClasseAssinantes is exactly "D".
    ''' </summary>
    Function EDemo() As Boolean
        Dim ClasseAssinante As New ClasseAssinantes
        EDemo = IIf(ClasseAssinante.direitos = "D", True, False)

    End Function

    ''' <summary>
    ''' Lowers every character code by 10, so "K" (75) becomes "A" (65). Decodifica adds the 10
    ''' back. Each step swaps one character for one, so the length never changes. Because of this,
    ''' the Case on Len(Texto) always matches the last position, and a one-character text is handled
    ''' by Case 1. The argument is ByRef, so the caller's variable is changed too.
    ''' </summary>
    Function Codifica(ByRef Texto As String) As String
        Dim Aux As Short
        Dim ilen As Short
        Dim c1 As String
        Dim c2 As String
        ilen = Len(Texto)
        For Aux = 1 To CShort(ilen)
            Select Case CShort(Aux)
                Case 1
                    c1 = Left(Texto, 1)
                    c2 = CStr(Chr(Asc(c1) - 10)) 'CODIFICAVER 
                    Texto = CStr(c2) & CStr(Right(Texto, Len(Texto) - 1))
                Case CShort(Len(Texto))
                    c1 = Right(Texto, 1)
                    c2 = CStr(Chr(Asc(c1) - 10)) 'CODIFICAVER 
                    Texto = CStr(Left(Texto, Len(Texto) - 1)) & CStr(c2)
                Case Else
                    c1 = Mid(Texto, Aux, 1)
                    c2 = CStr(Chr(Asc(c1) - 10)) 'CODIFICAVER 
                    Texto = CStr(Left(Texto, Aux - 1)) & CStr(c2) & CStr(Right(Texto, Len(Texto) - Aux))
            End Select

        Next
        Codifica = Texto

    End Function

    ''' <summary>
    ''' Mirror of Codifica, with the same position handling and ByRef effect. Any error is shown in
    ''' a message box, and the text is returned as far as it was converted.
    ''' </summary>
    Function Decodifica(ByRef Texto As String) As String
        Try
            Dim Aux As Short
            Dim ilen As Short
            Dim c1 As String
            Dim c2 As String
            ilen = Len(Texto)
            For Aux = 1 To CShort(ilen)
                Select Case CShort(Aux)
                    Case 1
                        c1 = Left(Texto, 1)
                        c2 = CStr(Chr(Asc(c1) + 10)) 'DECODIFICA
                        Texto = CStr(c2) & CStr(Right(Texto, Len(Texto) - 1))
                    Case CShort(Len(Texto))
                        c1 = Right(Texto, 1)
                        c2 = CStr(Chr(Asc(c1) + 10)) 'DECODIFICA
                        Texto = CStr(Left(Texto, Len(Texto) - 1)) & CStr(c2)
                    Case Else
                        c1 = Mid(Texto, Aux, 1)
                        c2 = CStr(Chr(Asc(c1) + 10)) 'DECODIFICA
                        Texto = CStr(Left(Texto, Aux - 1)) & CStr(c2) & CStr(Right(Texto, Len(Texto) - Aux))
                End Select

            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Decodifica = Texto
    End Function

    ''' <summary>
    ''' Each insert through SelectedText takes the font and alignment that were set just before it,
    ''' so the order of the settings decides how each line looks. The logo is pasted through the
    ''' clipboard, which replaces whatever the clipboard held. A missing logo file is skipped
    ''' quietly.
    ''' </summary>
    Function CabecalhoRtfIndividualizado(ByVal Vet As Boolean, ByVal Logotipo As Boolean, ByVal Juntar As Boolean) As String
        '-----aqui o cabeçalho 
        Dim Clinica As New ClasseAssinantes

        Dim Consulta As New ClasseUsuarios(VG.Cod_Usuario)
        Dim Texto As String = ""


        'Cabeçalho
        Dim rtb As New RichTextBox

        If Logotipo Then
            rtb.SelectionAlignment = HorizontalAlignment.Center
            Try
                Using arquivo = Image.FromFile(My.Application.Info.DirectoryPath & "\ARQUIVOS\BMP\LOGOTIPO.BMP")
                    Clipboard.SetImage(arquivo)
                    rtb.Paste()
                End Using
                rtb.SelectedText = Texto & vbCr
            Catch ex As Exception
            End Try

        End If

        rtb.SelectionAlignment = HorizontalAlignment.Center
        rtb.SelectionFont = New Font("Courier New", 14, FontStyle.Bold)

        Try
            Texto = Clinica.clinica
            If Texto.Length > 0 Then
                rtb.SelectedText = vbCr & Texto
            End If

        Catch ex As Exception
        End Try
        If Vet Then
            rtb.SelectionFont = New Font("Courier New", 14, FontStyle.Bold)
            Try
                ' The Like match depends on the file's Option Compare setting. When the logged-in
                ' user's profissao matches, that user's name and CRMV are printed. Otherwise the
                ' clinic's vet1 and crmv1 are printed.
                If Consulta.profissao Like "*Vet*" Then
                    Texto = Consulta.usuario
                    rtb.SelectedText = vbCr & Texto
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    Texto = Consulta.CRMV
                    rtb.SelectedText = vbCr & Texto

                Else

                    Texto = Clinica.vet1
                    rtb.SelectedText = vbCr & Texto
                    rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                    Texto = Clinica.crmv1
                    rtb.SelectedText = vbCr & Texto
                End If

            Catch ex As Exception
            End Try

        End If
        Texto = Replicar(50, "_")
        rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
        rtb.SelectedText = vbCr & Texto

        Try
            If Clinica.aviso.Length > 0 Then
                Texto = Clinica.aviso
                rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtb.SelectedText = vbCr & Texto
            End If

        Catch ex As Exception
        End Try

        ' If building the address throws, Texto keeps its previous value: the aviso text or the
        ' underscore rule.
        Try
            If Len(Trim(Clinica.fone)) > 0 Then
                Texto = Clinica.endereco & " " & Clinica.bairro & " " & Clinica.cidade & "-" & Clinica.estado & " " & Clinica.cep & " Fone:" & Clinica.fone
            Else
                Texto = Clinica.endereco & " " & Clinica.bairro & " " & Clinica.cidade & "-" & Clinica.estado & " " & Clinica.cep

            End If
        Catch ex As Exception
        End Try
        rtb.SelectionAlignment = HorizontalAlignment.Center
        rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
        rtb.SelectedText = vbCr & Texto
        Texto = " "
        rtb.SelectionAlignment = HorizontalAlignment.Center
        rtb.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
        rtb.SelectedText = vbCr & Texto & vbCrLf & vbCrLf & vbCrLf

        rtb.SelectAll()
        CabecalhoRtfIndividualizado = rtb.SelectedRtf
        rtb.Dispose()
        ' Mid keeps all but the last three characters of the RTF, the same cut CabecalhoVazioRTF
        ' makes with its Juntar flag.
        If Juntar Then CabecalhoRtfIndividualizado = Mid(CabecalhoRtfIndividualizado, 1, CabecalhoRtfIndividualizado.Length - 3)
    End Function

    Function CabecalhoVazioRTF(ByVal Juntar As Boolean) As String
        Dim Texto As String = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1046{\fonttbl{\f0\fnil\fcharset0 Calibri;}} {\*\generator Riched20 10.0.19041}\viewkind4\uc1 \pard\sa200\sl276\slmult1\f0\fs22\par\par\par\par\par\ }"
        ' The literal ends in backslash, space and closing brace, so with Juntar the text stops
        ' after the last \par, and its outer group is left open.
        If Juntar Then Texto = Mid(Texto, 1, Texto.Length - 3)
        Return Texto
    End Function

    ''' <summary>
    ''' Wraps plain text in RTF using 10-point Courier New. On any failure, the input text is
    ''' returned as it was.
    ''' </summary>
    Function TransformaRtf2(ByVal texto As String) As String
        Dim rtb As New RichTextBox
        Try
            rtb.Clear()
            rtb.SelectionFont = New Font("Courier New", 10, FontStyle.Regular)
            rtb.SelectedText = texto
            texto = rtb.Rtf
        Catch ex As Exception
        End Try
        Return texto
    End Function
    Function LeLinhas(ByVal texto) As String()
        Dim vetor(100) As String
        Dim i As Integer = 1
        For c = 1 To texto.Length
            Dim a = Mid(texto, c, 1)
            If a = vbLf Then
                If c > 1 AndAlso Mid(texto, c - 1, 1) = vbCr Then
                    MsgBox(Mid(texto, i, c - i - 1))
                    i = c
                End If
            End If
        Next
        Return vetor

    End Function

    ''' <summary>
    ''' First swaps each listed accented letter for its RTF hex escape and "|" for a backslash,
    ''' matching case exactly. Then it turns each CR LF pair into "\par ". The argument is ByRef, so
    ''' the caller's string changes too.
    ''' </summary>
    Function TransformaRtf(ByRef Texto As String) As String
        Dim trocar(25) As String
        Dim por(25) As String
        trocar = {"à", "À", "á", "Á", "ã", "Ã", "â", "Â", "é", "É", "í", "Í", "ó", "Ó", "ô", "Ô", "ú", "Ú", "ç", "Ç", "õ", "Õ", "Ê", "ê", "|"}
        por = {"\'e0", "\'c0", "\'e1", "\'c1", "\'e3", "\'c3", "\'e2", "\'c2", "\'e9", "\'c9", "\'ed", "\'cd", "\'f3", "\'d3", "\'f4", "\'d4", "\'fa", "\'da", "\'e7", "\'c7", "\'f5", "\'d5", "\'ca", "\'ea", "\"}
        Dim pos As Integer

        Dim pos2 As Integer
        pos = 1
        pos2 = 0
        For pos2 = 0 To 24
            ' Each pass finds the first match and splices in the escape. The escapes are plain
            ' ASCII, so they never create a new match, and the loop ends once no match is left.
            Do While pos > 0
                pos = InStr(1, Texto, trocar(pos2), CompareMethod.Binary)
                If pos > 0 Then
                    Select Case pos
                        Case 1
                            Texto = por(pos2) & Right(Texto, Len(Texto) - 1)
                        Case Len(Texto)
                            Texto = Left(Texto, Len(Texto) - 1) & por(pos2)
                        Case Else
                            Texto = Left(Texto, pos - 1) & por(pos2) & Right(Texto, Len(Texto) - pos)
                    End Select
                Else
                    Exit Do
                End If
            Loop
            ' Resetting pos lets the Do While run for the next letter, because the previous
            ' letter's loop left pos at zero.
            pos = 1
        Next
        Dim leitura As Integer = 1
        ' Texto grows with each "\par ", so its length is read again on every pass.
        Do While leitura <= Texto.Length
            Dim c As String = Mid(Texto, leitura, 1)
            If c = vbLf Then
                If leitura > 1 AndAlso Mid(Texto, leitura - 1, 1) = vbCr Then
                    ' For "a" CR LF "b", the CR is at 2 and the LF at 3, so the text becomes
                    ' "a\par b". The inserted text has no LF, so scanning on from there cannot
                    ' split it again.
                    Texto = Mid(Texto, 1, leitura - 2) & "\par " & Mid(Texto, leitura + 1, Texto.Length - leitura)
                    leitura = leitura + 1
                End If
            End If
            leitura = leitura + 1

        Loop

        Return Texto

    End Function
    ''' <summary>
    ''' Replaces the 24 listed letters with HTML entities, matching case exactly, and then turns
    ''' each CR into "&lt;p&gt;"; LF characters stay. The argument is ByRef, so the caller's string
    ''' changes too.
    ''' </summary>
    Function TransformaHtml(ByRef Texto As String) As String
        Dim achei As Integer
        Dim trocar(24) As String
        Dim por(24) As String
        trocar = {"á", "Á", "à", "À", "ã", "Ã", "â", "Â", "é", "É", "ê", "Ê", "í", "Í", "ó", "Ó", "ô", "Ô", "õ", "Õ", "ú", "Ú", "ç", "Ç"}
        por = {"&aacute;", "&Aacute;", "&agrave;", "&Agrave;", "&atilde;", "&Atilde;", "&acirc;", "&Acirc;", "&eacute;", "&Eacute;", "&ecirc;", "&Ecirc;", "&iacute;", "&Iacute;", "&oacute;", "&Oacute;", "&ocirc;", "&Ocirc;", "&otilde;", "&Otilde;", "&uacute;", "&Uacute;", "&ccedil;", "&Ccedil;"}
        For achei = 0 To trocar.Length - 1
            Texto = Replace(Texto, trocar(achei), por(achei), 1, -1, CompareMethod.Binary)
        Next
        Texto = Replace(Texto, vbCr, "<p>", 1, -1, CompareMethod.Binary)
        Return Texto
    End Function
    Function CabecalhoEvveNex() As Boolean
        'Verificar se já está cabeçalhado
        Dim Texto As String = ""
        Try
            ' The file is read with the system's default ANSI encoding. If the file is missing or
            ' cannot be read, Texto stays empty and the function returns False.
            Dim x As New StreamReader(My.Application.Info.DirectoryPath & "\Arquivos\Impressos\cabecalho.rtf", System.Text.Encoding.Default)
            Texto = x.ReadToEnd
            x.Close()
        Catch ex As Exception
        End Try
        '-----aqui o cabeçalho 
        If InStr(1, Texto, "Galdafen", CompareMethod.Binary) > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Pads the text on the left to centre it on a page measured in letter widths. With a paper
    ''' width of "800", a letter width of 10 and 20 characters, the page holds 80 letters, and the
    ''' text gets 30 spaces. Text wider than the page gets no padding. A non-numeric width, or a
    ''' letter width of zero, makes a conversion throw, and the text comes back unpadded.
    ''' </summary>
    Function CentraCourier(ByVal LarguraDaLetra As Integer, ByVal LarguraDoPapel As String, ByVal Texto As String) As String
        'Calcula o número de espaços para centrar um texto
        Dim Saida As String = Texto
        Try
            Dim tamanho As Integer = Texto.Length
            Dim paginaMaior As Integer = LarguraDoPapel / LarguraDaLetra
            Dim Div As Integer = (paginaMaior - tamanho) / 2
            Saida = Replicar(Div, " ") & Texto
        Catch ex As Exception
        End Try
        Return Saida
    End Function
    Function PMaiusculo(ByVal Texto) As String
        Dim I As Integer
        Try
            ' Lowers everything after the first letter, so "CASA DA PRAIA" becomes "Casa da
            ' praia". The loop below then raises each letter after a space, giving "Casa Da
            ' Praia". Finally the listed connectors go back to lower case, giving "Casa da Praia".
            ' An empty text makes Right throw, and the input is returned as it was.
            Texto = UCase(Left(Texto, 1)) & LCase(Right(Texto, (Len(Texto) - 1)))

            For I = 2 To Len(Texto) - 1
                If Mid(Texto, I, 1) = " " Then
                    Texto = Left(Texto, I) & UCase(Mid(Texto, I + 1, 1)) & Right(Texto, Len(Texto) - (I + 1))
                End If
            Next I
            Texto = LocalizarSubstituir(Texto, " De ", " de ")
            Texto = LocalizarSubstituir(Texto, " Da ", " da ")
            Texto = LocalizarSubstituir(Texto, " Dos ", " dos ")
            Texto = LocalizarSubstituir(Texto, " E ", " e ")


        Catch ex As Exception
        End Try
        Return Texto
    End Function

    ''' <summary>
    ''' Breaks the text into lines of about LarguraFolha / (0.9 × TamanhoFonte) characters, rounded
    ''' down. A width of 500 with a 12-point font allows 46 characters. Anterior marks where the
    ''' current line began, and any CR or LF resets it.
    ''' </summary>
    Function Formatar(ByRef TextoParaFormatar As String, ByVal LarguraFolha As Integer, ByVal TamanhoFonte As Integer)
        'Função p/Retornar textos de acordo com o tamnnho da pagina
        'como a fonte é proporcional, o problema fica bem dificultado, porém, quer nos enganar com textos sempre formatados
        'a formula utiliza pelo comando a qual disponibilzei no programa para interação Leiame.txt  AdStr=str(msgform(Txt,500,12))

        Dim formatado As String = TextoParaFormatar
        Dim cont As Integer = 1
        Dim Anterior As Integer = 0
        Dim LarguraCaracteres As Integer = Int(LarguraFolha / (0.9 * TamanhoFonte))
        Dim tamanho As Integer = TextoParaFormatar.Length
        Try
            Do While cont < tamanho
                If cont - Anterior > LarguraCaracteres Then
                    If Asc(Mid(formatado, cont + 1, 1)) <> 10 Then
                        If Asc(Mid(formatado, cont + 1, 1)) <> 13 Then
                            'AQUI somente quando a linha termina sem retorno
                            Do While Mid(formatado, cont, 1) <> " "
                                cont = cont - 1
                            Loop

                            formatado = Left(formatado, cont) & vbCrLf & Right(formatado, tamanho - cont)
                            tamanho = Len(formatado)
                            Anterior = cont + 3
                        End If
                    End If
                End If


                If Asc(Mid(formatado, cont, 1)) = 10 Or Asc(Mid(formatado, cont, 1)) = 13 Then
                    Anterior = cont 'atribuo ao anterior
                End If
                cont = cont + 1
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
            formatado = TextoParaFormatar
        End Try

        Return formatado

    End Function
End Class
