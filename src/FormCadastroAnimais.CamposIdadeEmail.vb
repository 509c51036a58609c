' Fills report templates with clinic, user, client and animal data, keeps the animal's age and
' birth date in step, filters keystrokes, opens helper forms and mails a notice of upcoming
' vaccines. PreencheCamposPasta swaps placeholder tokens for subscriber values and for database
' fields looked up by Me.id_Cliente or Me.id_Animal. The age box, the unit combo and the birth
' day, month and year boxes feed each other: PreencherDiaMesAno turns an age into a date, and
' writing the year fires CalcularIdade, which turns that date back into an age. EmailVacinas
' builds an HTML table of the next vaccines, saves it to a file and sends it over SMTP with the
' subscriber's stored credentials.
Imports System.IO
Imports System.Net.Mail

Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Texto with every known placeholder replaced. Subscriber and user tokens go first,
    ''' then the three caller values, then one database lookup per field token that the text
    ''' actually contains. Pasta names the table: "CLIENTES", in any case, selects client fields
    ''' keyed by Me.id_Cliente, and any other value selects animal fields keyed by Me.id_Animal.
    ''' </summary>
    Private Function PreencheCamposPasta(Texto As String, Pasta As String,
                                    Maiusculas As Boolean,
                                    xVar1 As String, xVar2 As String, xVar3 As String) As String
        Dim a As New ClasseAssinantes,
            u As New ClasseUsuarios(VG.Cod_Usuario)
        'pessoa da veterinária
        Texto = r.LocalizarSubstituir(Texto, "Vdados22", r.TransformaRtf(a.proprietario))
        Texto = r.LocalizarSubstituir(Texto, "Vdados18", a.crmv3)
        Texto = r.LocalizarSubstituir(Texto, "Vdados17", r.TransformaRtf(a.vet3))
        Texto = r.LocalizarSubstituir(Texto, "Vdados16", r.TransformaRtf(a.aviso))
        Texto = r.LocalizarSubstituir(Texto, "Vdados14", a.crmv2)
        Texto = r.LocalizarSubstituir(Texto, "Vdados13", r.TransformaRtf(a.vet2))

        'dados da veterinária
        Texto = r.LocalizarSubstituir(Texto, "Vdados12", a.id_cidade)
        Texto = r.LocalizarSubstituir(Texto, "Vdados11", a.cnpj)
        Texto = r.LocalizarSubstituir(Texto, "Vdados10", a.cpf)

        Texto = r.LocalizarSubstituir(Texto, "Vdados8", r.TransformaRtf(a.clinica))
        Texto = r.LocalizarSubstituir(Texto, "Vdados7", a.fone)
        Texto = r.LocalizarSubstituir(Texto, "Vdados6", a.cep)
        Texto = r.LocalizarSubstituir(Texto, "Vdados5", a.estado)
        Texto = r.LocalizarSubstituir(Texto, "Vdados4", r.TransformaRtf(a.cidade))
        Texto = r.LocalizarSubstituir(Texto, "Vdados3", r.TransformaRtf(a.bairro))
        Texto = r.LocalizarSubstituir(Texto, "Vdados2", r.TransformaRtf(a.endereco))

        ' When the logged-in user's profession matches the pattern *Vet*, the user's own CRMV and
        ' name fill the first vet slots. Otherwise the subscriber's first vet is used. These run
        ' after Vdados10 to Vdados18 for the same prefix reason as above.
        If u.profissao Like "*Vet*" Then
            Texto = r.LocalizarSubstituir(Texto, "Vdados9", u.CRMV)
            Texto = r.LocalizarSubstituir(Texto, "Vdados1", r.TransformaRtf(u.usuario))
        Else
            Texto = r.LocalizarSubstituir(Texto, "Vdados9", a.crmv1)
            Texto = r.LocalizarSubstituir(Texto, "Vdados1", r.TransformaRtf(a.vet1))
        End If

        a = Nothing

        ' Free values supplied by the caller go in before the field loop.
        Texto = r.LocalizarSubstituir(Texto, "XVARIAVEL1", xVar1)
        Texto = r.LocalizarSubstituir(Texto, "XVARIAVEL2", xVar2)
        Texto = r.LocalizarSubstituir(Texto, "XVARIAVEL3", xVar3)

        Dim i As Integer
        Dim sCampos() As String
        ' Animal-table columns whose names, uppercased and prefixed with "X", form the template
        ' tokens, for example NOMEANIMAL gives XNOMEANIMAL.
        Dim sPesquisaAnimal() As String =
             {"Codigo_Proprietario",
              "NOMECOMPLETO",
              "NOMEANIMAL",
              "SEXO",
              "NASCDIA",
              "NASCMES",
              "NASCANO",
              "ESPECIE",
              "RACA",
              "PESO",
              "PELAGEM",
              "IDENTIFICACAO",
              "DataAlteracao",
              "RelatorioClinico",
              "DataRetorno",
              "RETORNOPARA",
              "UltimaVacina1",
              "ProximaVacina1",
              "DataDaUltimaVacina1",
              "DataDaProximaVacina1",
              "UltimaVacina2",
              "ProximaVacina2",
              "DataDaUltimaVacina2",
              "DataDaProximaVacina2",
              "RelatorioDeVacinas", "VacinaAplicadaDomicilio", "OBITO",
              "FotoAnimal"}

        ' Client-table columns used the same way when Pasta is CLIENTES.
        Dim sPesquisaProp() As String =
             {
              "NOMECOMPLETO",
              "CATEGORIA",
              "DataAlteracao",
              "CPF",
              "CIDADE",
              "ESTADO",
              "ENDERECO",
              "ENDCOMERCIAL",
              "BAIRRO",
              "CEP",
              "FONE",
              "Email",
              "VETERINARIO",
              "CREDITO",
              "FORMAPAG",
              "RelatFinanceiro",
              "Devedor",
              "ClienteBanhoTosa",
              "DATADIVIDA",
              "SaldoDevedor",
              "LEMBRETE",
              "CONVENIO"}

        '###################################################################################
        '###################################################################################
        If Pasta.ToUpper = "CLIENTES" Then
            ' sCampos only points at one of the two arrays; the loop below reads it and does not
            ' change it.
            sCampos = sPesquisaProp
        Else
            sCampos = sPesquisaAnimal
        End If
        Dim resultado As String = ""
        Dim PesquisaA As String = ""
        Dim resultadoM As String = ""
        '###################################################################################
        For i = 0 To sCampos.Count - 1
            ' The search is binary, so a token is matched only when written in uppercase in the
            ' template. Fields whose token is absent cause no query at all.
            If InStr(Texto, "X" & Microsoft.VisualBasic.UCase(sCampos(i)), CompareMethod.Binary) > 0 Then
                If Pasta.ToUpper = "CLIENTES" Then
                    ' The column name and the table name go straight into the SQL text, so Pasta
                    ' must be a real table name holding these columns.
                    PesquisaA = r.RetornaConteudoCampo("SELECT " & sCampos(i) &
                                                " FROM " & Pasta & " WHERE Codigo_Proprietario = " & Me.id_Cliente)
                Else
                    PesquisaA = r.RetornaConteudoCampo("SELECT " & sCampos(i) &
                                                " FROM " & Pasta & " WHERE Codigo_Animal = " & Me.id_Animal)
                End If
                ' Each field is formatted by type: date columns are converted back with
                ' DesinverteData, the vaccine history is built from its own table, CPF has commas
                ' turned into dots, and the rest pass through TransformaRtf.
                Select Case sCampos(i).ToUpper
                    Case "RELATORIOCLINICO", "RelatFinanceiro"
                        resultadoM = r.TransformaRtf(PesquisaA)
                    Case "RELATORIODEVACINAS"
                        Try
                            ' The vaccine history comes from vacinasaplicadas, ordered by date,
                            ' rendered as a table string and followed by an RTF paragraph break.
                            ' Any error leaves the token replaced by an empty string.
                            Dim sqlvac As String = "SELECT v.Data, v.VacinaAplicada " &
                             "FROM vacinasaplicadas AS v " &
             "WHERE v.Codigo_Animal = " & Me.id_Animal & " ORDER BY v.Data"
                            resultadoM = r.TransformaRtf(r.Tabela_str(sqlvac)) & "\par "
                        Catch ex As Exception
                            'não mostra nada
                            resultadoM = ""
                        End Try
                    Case "DATARETORNO", "DATADAULTIMAVACINA1",
                        "DATADAPROXIMAVACINA1", "DATADAULTIMAVACINA2",
                        "DATADAPROXIMAVACINA2", "DATAALTERACAO", "DATADIVIDA"
                        resultadoM = r.DesinverteData(PesquisaA)
                    Case "CPF"
                        ' Example: a stored "123,456,789-00" is written as "123.456.789-00".
                        resultadoM = Replace(PesquisaA, ",", ".")
                    Case Else
                        resultadoM = r.TransformaRtf(PesquisaA)
                End Select
                ' The token is replaced by the formatted value, even when that value is empty.
                Texto = r.LocalizarSubstituir(
                            Texto, "X" & Microsoft.VisualBasic.UCase(sCampos(i)),
                    resultadoM)
            End If
        Next

        Return Texto
    End Function


    Private Sub PesoTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PesoTextBox.KeyPress
        ' The key pressed is swapped for the character whose code r.NumeroEVirgula returns for
        ' this event.
        e.KeyChar = Chr(r.NumeroEVirgula(e))
    End Sub

    ''' <summary>
    ''' Returns True when neither last-vaccine date is today. When one of them is today, it returns
    ''' True only if vacinasaplicadas already has a row for this animal dated today, so False means
    ''' a vaccine given today has not been recorded yet.
    ''' </summary>
    Private Function JaGravadaAplicVac() As Boolean
        If DataDaUltimaVacina1TextBox.Text = Today.ToShortDateString Or
           DataDaUltimaVacina2TextBox.Text = Today.ToShortDateString Then

            Dim Bd As New ClasseBancoDados("")
            Bd.Abrir()
            ' Today's date is passed through r.DataInvertida before it is compared with the stored
            ' data column.
            Dim nReg As Integer = Bd.NumeroDeRegistros("SELECT Codigo_Animal FROM vacinasaplicadas WHERE Codigo_Animal = " &
                                                     id_Animal & " AND data = '" &
                                                     r.DataInvertida(Today.ToShortDateString, False) & "'")
            Bd.Fechar()

            Return IIf(nReg > 0,
                    True, False)
        Else
            Return True
        End If
    End Function


    Private Sub txtIdade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdade.KeyPress
        ' Backspace (8), comma (44), digits 48 to 57 and delete (127) pass through unchanged.
        ' Enter turns the age into a birth date. Every other key has its character replaced.
        Select Case Asc(e.KeyChar.ToString)
            Case 8, 44, 48 To 57, 127
                Exit Sub
            Case Keys.Enter
                PreencherDiaMesAno(True)
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' Turns the typed age and unit into a birth date counted back from today. pergunta decides
    ''' what happens when a birth year is already filled: with False it leaves the date alone, and
    ''' with True it asks the user to confirm the change.
    ''' </summary>
    Private Sub PreencherDiaMesAno(pergunta As Boolean)
        ' Setting SelectedIndex here fires cmbAnos_SelectedIndexChanged, which runs CalcularIdade
        ' before the typed age is read.
        If cmbAnos.SelectedIndex = -1 Then
            cmbAnos.SelectedIndex = 0
        End If

        Dim dias As Integer
        If txtIdade.Text.Length > 0 Then
            If NascAnoTextBox.Text <> "" Then
                If pergunta = False Then Exit Sub
                If MsgBox("Confirma alteração?", MsgBoxStyle.YesNo,
                          "Data de Nascimento") = MsgBoxResult.No Then Exit Sub
            End If

            ' A comma is turned into a dot because Val only reads a dot as the decimal separator,
            ' so "2,5" gives 2.5.
            Dim idade As Double = Val(Replace(txtIdade.Text, ",", "."))
            ' The lengths are fixed at 365 days per year and 30 per month, and Int cuts off the
            ' fraction. Example: 2.5 anos gives Int(912.5) = 912 days. For any other unit text,
            ' dias stays 0 and the date becomes today.
            Select Case cmbAnos.Text
                Case "anos"
                    dias = Int(idade * 365)
                Case "meses"
                    dias = Int(idade * 30)
                Case "dias"
                    dias = Int(idade)
            End Select

            Try
                Dim d As Date = Today.AddDays(-dias)

                ' Day and month are written before the year because the year's TextChanged runs
                ' CalcularIdade, which must already see the new day and month.
                NascDiaTextBox.Text = d.Day
                NascMesTextBox.Text = d.Month
                NascAnoTextBox.Text = d.Year
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills txtIdade from the birth boxes in the unit shown by cmbAnos, which defaults to "anos".
    ''' A year shorter than two characters clears the age. A missing day or month counts as 1.
    ''' </summary>
    Private Sub CalcularIdade()
        If cmbAnos.Text.Length = 0 Then
            cmbAnos.Text = "anos"
        End If
        If NascAnoTextBox.Text.Length < 2 Then
            txtIdade.Text = ""
        Else

            Dim DiaNasc As String
            If NascDiaTextBox.Text.Length = 0 Then
                DiaNasc = "1"
            Else
                DiaNasc = NascDiaTextBox.Text
            End If

            Dim MesNasc As String
            If NascMesTextBox.Text.Length = 0 Then
                MesNasc = "1"
            Else
                MesNasc = NascMesTextBox.Text
            End If

            Dim DataNasc As Date
            ' The date is built as day/month/year text, so IsDate and the conversion that follows
            ' both depend on the current culture reading that order.
            If IsDate(DiaNasc & "/" & MesNasc & "/" &
                      NascAnoTextBox.Text) Then
                DataNasc = DiaNasc & "/" & MesNasc & "/" &
                           NascAnoTextBox.Text
            Else
                MsgBox("A data de nascimento não é valida")
                NascDiaTextBox.Text = ""
                NascMesTextBox.Text = ""
                ' Clearing the year fires NascAnoTextBox_TextChanged, which runs this method again
                ' and, with an empty year, only clears txtIdade.
                NascAnoTextBox.Text = ""
                txtIdade.Text = ""
                Exit Sub
            End If

            ' Example: 400 days shows as 1.1 in anos (400/365), 13.3 in meses (400/30) and 400 in
            ' dias, using the same 365 and 30 that PreencherDiaMesAno uses.
            Dim dias As Integer = DateDiff("d", DataNasc, Today)
            With txtIdade
                Select Case cmbAnos.Text
                    Case "anos"
                        .Text = FormatNumber(dias / 365, 1)
                    Case "meses"
                        .Text = FormatNumber(dias / 30, 1)
                    Case "dias"
                        .Text = dias
                End Select
            End With
        End If

    End Sub

    ''' <summary>
    ''' Switching the unit shows the same birth date's age again in the new unit.
    ''' </summary>
    Private Sub cmbAnos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnos.SelectedIndexChanged
        CalcularIdade()
    End Sub

    Private Sub NascAnoTextBox_TextChanged(sender As Object, e As EventArgs) Handles NascAnoTextBox.TextChanged
        CalcularIdade()
    End Sub

    ''' <summary>
    ''' Apostrophes and double quotes typed at form level are replaced, so they never reach the
    ''' text.
    ''' </summary>
    Private Sub FormCadanimais2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case "'", """"
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' The clinical report box drops the same two quote characters.
    ''' </summary>
    Private Sub RelatorioClinicoTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RelatorioClinicoTextBox.KeyPress
        Select Case e.KeyChar
            Case "'", """"
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub btnmedicamentos_Click(sender As Object, e As EventArgs) Handles btnmedicamentos.Click
        FormListagemMedicamentos.Show()
    End Sub

    Private Sub btnDoses_Click(sender As Object, e As EventArgs) Handles btnDoses.Click
        FormCalcDose.Show()
    End Sub

    Private Sub btnEstudos_Click(sender As Object, e As EventArgs) Handles btnEstudos.Click
        FormListagemEstudos.Show()

    End Sub

    Private Sub btnDieta_Click(sender As Object, e As EventArgs) Handles btnDieta.Click
        FormDietaEmag.Show()

    End Sub

    Private Sub btnTabHonor_Click(sender As Object, e As EventArgs) Handles btnTabHonor.Click
        ' A new listing form is created on each click, while the other buttons show the default
        ' form instance.
        Dim TabelaHonor As New FormListagemHonorarios
        TabelaHonor.Show()
    End Sub

    ''' <summary>
    ''' Sends the client a table of the animal's next vaccines. It stops with a message when the
    ''' client has no email, when both next-vaccine boxes are empty, or when the user declines. On
    ''' success it adds a dated line to the clinical report text, which is not saved here.
    ''' </summary>
    Private Sub EmailVacinas()
        Dim c As New ClasseClientes(Me.id_Cliente)
        If c.email.Length = 0 Then
            MsgBox("O campo Email está vazio", MsgBoxStyle.Exclamation,
                            "Preencha o campo Email")
        Else
            If ProximaVacina1ComboBox.Text.Length = 0 And
                 ProximaVacina2ComboBox.Text.Length = 0 Then
                MsgBox("Não há vacinas para avisar vencimento")
            Else
                If MsgBoxResult.No = MsgBox("Enviar e-mail para " &
                           c.nomecompleto, MsgBoxStyle.YesNo,
                   "Aviso venc. de vacinas") Then
                    Exit Sub
                End If
                Dim a As New ClasseAssinantes
                ' When the sender credentials are blank, the user is told. The method stops and
                ' opens FormSistema only when r.PodeEntrar(6, False) allows it.
                If a.gmail_email.Length = 0 Or a.gmail_senha.Length = 0 Then
                    MsgBox("Você ainda não cadastrou sua senha do Gmail")
                    If r.PodeEntrar(6, False) Then
                        FormSistema.Show()
                        Exit Sub
                    End If
                End If

                'variáveis de trabalho
                Dim v1 As String = c.nomecompleto
                Dim v2 As String = Me.NomeAnimalTextBox.Text
                Dim v3 As String = Me.DataDaUltimaVacina1TextBox.Text
                Dim v4 As String = Me.DataDaProximaVacina1TextBox.Text
                Dim v5 As String = Me.DataDaUltimaVacina2TextBox.Text
                Dim v6 As String = Me.DataDaProximaVacina2TextBox.Text
                Dim v7 As String = Me.UltimaVacina1ComboBox.Text
                Dim v8 As String = Me.ProximaVacina1ComboBox.Text
                Dim v9 As String = Me.UltimaVacina2ComboBox.Text
                Dim v10 As String = Me.ProximaVacina2ComboBox.Text


                Dim Corpo As String
                '################################################################
                '################################################################
                Corpo = "<!DOCTYPE HTML PUBLIC  -//W3C//DTD HTML 4.0 Transitional//EN >"
                Corpo += "<HTML><HEAD>"
                Corpo += "<META http-equiv=3DContent-Type content=3D text/html; ="
                Corpo += "charset=3Diso-8859-1 >"
                Corpo += "<META content=3D3D iso-8859-1 =3D 3D  html=3D charset  text Content-Type ="
                Corpo += "equiv=3D 3D  -=20"
                'FRUTO DE UM ERRO PARA ABAIXO
                'NÃO TIRAR
                Corpo += "http>"
                Corpo += "<META content=3D3D name=3D3DGENERATOR 6.00.2600.0 MSHTML>"
                Corpo += "<STYLE></STYLE>"
                Corpo = Corpo & ""
                Corpo += "<META content=3D MSHTML 6.00.2600.0  name=3DGENERATOR></HEAD>"

                Corpo += "<BODY>"
                Corpo += "<DIV><FONT face=3D3D size=3D3 Arial>"

                Corpo += "<table border= '1' bgcolor= '#FFFF80'>"
                Corpo += "    <tr>"
                Corpo += "        <td bgcolor= '#00FFFF'><strong>Animal</td>"
                Corpo += "        <td bgcolor= '#00FFFF'><strong>Data</td>"
                Corpo += "        <td bgcolor= '#00FFFF'><strong>Vacina Aplicada</td>"
                Corpo += "        <td bgcolor= '#00FFFF'><strong>Retorno</td>"
                Corpo += "        <td bgcolor= '#00FFFF'><strong>Vacina a Aplicar</td>"
                Corpo += "    </tr>"
                ' A row is added only for a vaccine slot whose next vaccine is filled in, so the
                ' table can hold one or two rows.
                If v8.Length > 0 Then
                    Corpo += "    <tr>"
                    Corpo += "        <td><strong>" & v2 & " </td>"
                    Corpo += "        <td><strong>" & v3 & " </td>"
                    Corpo += "        <td><strong>" & v7 & " </td>"
                    Corpo += "        <td><strong>" & v4 & " </td>"
                    Corpo += "        <td><strong>" & v8 & " </td>"
                    Corpo += "    </tr>"
                End If
                If v10.Length > 0 Then
                    Corpo += "    <tr>"
                    Corpo += "        <td><strong>" & v2 & " </td>"
                    Corpo += "        <td><strong>" & v5 & " </td>"
                    Corpo += "        <td><strong>" & v9 & " </td>"
                    Corpo += "        <td><strong>" & v6 & " </td>"
                    Corpo += "        <td><strong>" & v10 & " </td>"
                    Corpo += "    </tr>"
                End If
                Corpo += "</table>"


                Corpo += "<font face= 'Courier New'></font><font size= '2'><strong>"
                ' The signature uses the subscriber's first vet and the clinic's address and
                ' phone.
                Corpo += "<p> <br> " & a.vet1 & " - Médico Veterinário </br>"

                Corpo += "<br>" & a.endereco & "</br>"

                Corpo += "<br>" & a.cidade & "/" & a.estado & " </br>"

                Corpo += "<br> Fone: " & a.fone & " </strong></font></br>"
                Corpo += "</body>"
                Corpo += "</html>"
                '#######################################################
                '#######################################################
                Dim writer As New StreamWriter(My.Application.Info.DirectoryPath &
                                    "\Arquivos\Impressos\email.html",
                                    False,
                                    System.Text.Encoding.Default)
                'grava o body no arquivo no formato Default(ANSI)
                writer.Write(Corpo)
                ' The body is also written to Arquivos\Impressos\email.html under the program
                ' folder, replacing that file on each send, in the system's default ANSI encoding.
                writer.Close()

                '====================================================

                '====== VARIÁVEIS ============================
                Dim outlook As New System.Net.Mail.MailMessage()
                ' The SMTP server uses port 587 with SSL, and logs in with the subscriber's stored
                ' address and password.
                Dim smtp As New SmtpClient
                'cria o objeto   CredentialsByHost
                smtp.Credentials = New Net.NetworkCredential(a.gmail_email, a.gmail_senha)

                'INFORMA PORTA
                smtp.Port = 587
                'INFORMA ENDEREÇOO
                Try
                    Dim endereco As String = ""
                    Dim p As Integer = 0
                    ' The host is "smtp." followed by everything after the first "@" in the sender
                    ' address. With no "@", InStr gives 0 and the whole address is used as the
                    ' domain.
                    p = InStr(1, a.gmail_email, "@", CompareMethod.Text)
                    endereco = Mid(a.gmail_email, p + 1)
                    smtp.Host = "smtp." & endereco
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    Exit Sub
                End Try

                'INFORMA SE USA SSL COMO CONEXÃO
                smtp.EnableSsl = True

                ' The MailMessage created above is replaced here by a new empty one before it is
                ' filled in.
                outlook = New MailMessage

                '====== Aqui começa a brincadeira. Prepara o email para ser enviado

                'lê os endereços de email
                Dim lista() As String = c.email.Split(",")

                Try
                    ' The sender shows the clinic name next to the subscriber's address, with the
                    ' display name encoded as UTF-8.
                    outlook.From =
                       New System.Net.Mail.MailAddress(a.gmail_email, a.clinica,
                        System.Text.Encoding.UTF8)

                    ' The client's email field may hold several addresses separated by commas, and
                    ' each one becomes a recipient.
                    For t As Byte = 0 To lista.Length - 1
                        'MULTIPLOS ENDEREÇOS
                        outlook.To.Add(lista(t))
                    Next

                    'assunto
                    outlook.Subject = "AVISO DE VENCIMENTO DE vacinas - " & Me.NomeAnimalTextBox.Text
                    outlook.Body = Corpo
                    outlook.IsBodyHtml = True

                    'notifica se houver falha
                    outlook.DeliveryNotificationOptions =
                         System.Net.Mail.DeliveryNotificationOptions.OnFailure

                    ' The reply-to is the clinic's address, so the client's replies reach the clinic.
                    outlook.ReplyToList.Add(a.gmail_email)

                    ' Any failure while building or sending the message lands in the Catch, which
                    ' shows a checklist of connection and account causes instead of the exception
                    ' text.
                    smtp.Send(outlook)

                    MsgBox("E-mail enviado com sucesso")
                    ' The dated note is appended to the clinical report box so the notice appears
                    ' in the animal's history.
                    Me.RelatorioClinicoTextBox.Text += vbCrLf & Today.ToShortDateString & ". ENVIADO E-MAIL DE AVISO DE VENCIMENTO DE vacinas DE " &
                                Me.NomeAnimalTextBox.Text

                Catch ex As Exception

                    MsgBox("Verifique: " & vbCrLf &
                           "a) Conexão com a internet" & vbCrLf &
                           "b) Se o seu email do Gmail está correto" & vbCrLf &
                           "c) Se a sua senha do Gmail está correta" & vbCrLf &
                           "d) Se há bloqueio do Gmail para utilização de aplicativos menos seguros", MsgBoxStyle.Exclamation, "Erro ao enviar e-mail")
                End Try
                a = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the age box always asks before replacing an existing birth date. After that, the
    ''' box's text is passed to SanitizarString and r.CorSaida is applied to the box.
    ''' </summary>
    Private Sub txtIdade_Leave(sender As System.Object, e As System.EventArgs) Handles txtIdade.Leave
        PreencherDiaMesAno(True)
        SanitizarString(sender.Text, sender)
        r.CorSaida(sender)
    End Sub

End Class
