Public Class FormImprimeReceita
    Private Texto As String
    Private Id_Animal As String

    Public Sub New(ByVal xTexto As String, ByVal xId_Animal As String)

        ' This call is required by the designer.
        InitializeComponent()
        Texto = xTexto
        Id_Animal = xId_Animal
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FormImprimeReceita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReceitaTextBox.Text = Texto
    End Sub

    ''' <summary>
    ''' Writes the clinic's header, chosen by the user's Cabecalho and Cab_Ind as in
    ''' ClasseVisualizarImpPadrao.MontarArqImp, and the text of the box into Receita.rtf, then
    ''' opens it.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Dim r As New ClasseRotinas
        Dim UsuarioClasse As New ClasseUsuarios(VG.Cod_Usuario)
        Dim Cabecalho As String
        Dim Receita As String = ReceitaTextBox.Text
        Dim Pasta As String = My.Application.Info.DirectoryPath & "\Arquivos\Impressos\"

        If UsuarioClasse.Cabecalho = "N" Then
            Cabecalho = r.CabecalhoVazioRTF(True)
        ElseIf UsuarioClasse.Cab_Ind = "S" Then
            Cabecalho = r.CabecalhoRtfIndividualizado(True, UsuarioClasse.Logotipo = "S", True)
        Else
            Cabecalho = r.RetornaTextoCabecalho.Trim
            Cabecalho = Mid(Cabecalho, 1, Cabecalho.Length - 1)
        End If
        If System.IO.Directory.Exists(Pasta) = False Then MkDir(Pasta)
        Try
            System.IO.File.WriteAllText(Pasta & "Receita.rtf", Cabecalho & r.TransformaRtf(Receita) & "}")
        Catch ex As Exception
            MsgBox("Arquivo já aberto em outro processo.")
            Exit Sub
        End Try
        r.ExecutarArquivo(Pasta & "Receita.rtf")
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
