''' <summary>
''' Records one vaccine application for an animal in the vacinasaplicadas table. It either inserts a
''' new row or updates the row whose key is in id. On load it fills the vaccine list from the
''' subscriber's vaccines, and when editing, PreencherCampos reads the stored row back. Both the
''' Save button and the closing handler save through SalvarAlteracoes, which validates the fields
''' and then runs an INSERT or an UPDATE. After a successful insert it keeps the new key and
''' switches Operacao to EDITAR, so later saves update that same row. The close buttons set Acao
''' before closing, and FormClosing reads it to decide whether to ask, save silently or discard; it
''' cancels the close when a save fails.
''' </summary>
Public Class FormCadastroVacAplic

    Private id As String = "0"
    Private id_Animal As String = "0"
    Private Operacao As String = "ADICIONAR"
    Private Vacina As String = ""
    ''' <summary>
    ''' Takes "Pergunta", "SalvarESair" or "NaoGravar"; only the two buttons change it, so closing
    ''' the window any other way keeps "Pergunta" and asks.
    ''' </summary>
    Private Acao As String = "Pergunta"
    Dim r As New ClasseRotinas

    Sub New(ByVal xId As String, ByVal xId_Animal As String, ByVal xOperacao As String, ByVal xVacina As String)
        ' This call is required by the designer.
        InitializeComponent()
        id = xId
        id_Animal = xId_Animal
        Operacao = xOperacao
        Vacina = xVacina
    End Sub

    Private Sub FormCadastroVacAplic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VacinaComboBox.DisplayMember = "Vacina"
        VacinaComboBox.DataSource = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT Vacina FROM vacinas WHERE id_assinante = @id_assinante ORDER BY Vacina")
        ' Clears the selection that binding the data source makes on its own, so the combo shows
        ' only the vaccine name given by the caller.
        VacinaComboBox.SelectedIndex = -1
        DataTextBox.Text = Today.ToShortDateString
        VacinaComboBox.Text = Vacina
        ' When editing, the stored date and vaccine replace today's date and the caller's vaccine
        ' set just above.
        If Operacao = "EDITAR" Then PreencherCampos()
    End Sub

    Private Sub PreencherCampos()
        Dim registro As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT Data, VacinaAplicada, Codigo_Animal FROM vacinasaplicadas WHERE id_assinante = @id_assinante AND Codigo_VacinaAplicada = @id", "@id", id)
        If registro.Rows.Count > 0 Then
            ' The stored date goes through r.DesinverteData before display, while saving stores it
            ' through r.DataInvertida.
            DataTextBox.Text = r.DesinverteData(registro.Rows(0)(0).ToString)
            VacinaComboBox.Text = registro.Rows(0)(1).ToString
            ' Taken from the row, but the UPDATE never changes Codigo_Animal, so editing keeps the
            ' record on its original animal.
            id_Animal = registro.Rows(0)(2).ToString
        End If
    End Sub

    Private Function SalvarAlteracoes(aviso As Boolean) As Boolean
        'aviso quando verdadeiro mostra avisos de sucesso no salvamento
        If VacinaComboBox.Text.Trim.Length = 0 Then
            MsgBox("Selecione a vacina aplicada.", , "Vacinas Aplicadas - Cadastro")
            Return False
        End If
        If Not IsDate(DataTextBox.Text) Then
            MsgBox("A data não é válida", , "Vacinas Aplicadas - Cadastro")
            Return False
        End If

        Dim salvou As Boolean = False
        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        If Operacao = "EDITAR" Then
            BD.ComandoSQL = "UPDATE vacinasaplicadas SET Data = @Data, VacinaAplicada = @VacinaAplicada WHERE id_assinante = @id_assinante AND Codigo_VacinaAplicada = @id"
        Else
            BD.ComandoSQL = "INSERT INTO vacinasaplicadas (id_assinante, Codigo_Animal, Data, VacinaAplicada) VALUES (@id_assinante, @Codigo_Animal, @Data, @VacinaAplicada)"
        End If
        BD.CriaComandoSQL()
        ' All five parameters are added for either statement: the INSERT leaves @id unused and the
        ' UPDATE leaves @Codigo_Animal unused.
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Animal", id_Animal)
        BD.AdicionaParametros("@Data", r.DataInvertida(CDate(DataTextBox.Text), False))
        BD.AdicionaParametros("@VacinaAplicada", VacinaComboBox.Text)
        BD.AdicionaParametros("@id", id)
        If BD.ExecutaSQL() Then
            If Operacao = "ADICIONAR" Then
                'Pegar codigo gerado para que um novo salvamento edite o mesmo registro
                id = BD.UltimoId()
                Operacao = "EDITAR"
            End If
            If aviso Then MsgBox("Registro salvo com sucesso", , "Vacinas Aplicadas - Cadastro")
            salvou = True
        Else
            MsgBox("Falha ao executar comando.")
        End If
        BD.Fechar()

        Return salvou
    End Function

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        SalvarAlteracoes(True)
    End Sub

    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Acao = "SalvarESair"
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Acao = "NaoGravar"
        Me.Close()
    End Sub

    Private Sub FormCadastroVacAplic_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Perguntar se houve alteração
        If Acao = "Pergunta" Then
            ' Answering No lets the window close without saving; a failed save keeps it open.
            If vbYes = MsgBox("Salvar alterações?", vbYesNo, "Vacinas Aplicadas - Cadastro") Then
                If Not SalvarAlteracoes(True) Then
                    e.Cancel = True
                End If
            End If
            'Salvar sem questionar
        ElseIf Acao = "SalvarESair" Then
            ' Saves without the success message; a failed validation or command still shows its
            ' message and cancels the close.
            If Not SalvarAlteracoes(False) Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DataTextBox_DoubleClick(sender As Object, e As EventArgs) Handles DataTextBox.DoubleClick
        DataTextBox.Text = Today.ToShortDateString
    End Sub

    Private Sub DataTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataTextBox.KeyPress
        'Aceitar numeros e barra.
        e.KeyChar = Chr(r.NumeroEBarra(e))
    End Sub

End Class
