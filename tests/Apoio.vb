<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test database: made anew once a run from db/ (name in VELNEZA_BD_TESTE, velneza_teste by
''' default), with the program's connection pointed at it.
''' </summary>
Public Module Banco

    Public ReadOnly Raiz As String = AcharRaiz()
    Private Preparado As Boolean

    Private Function AcharRaiz() As String
        Dim d As String = Path.GetDirectoryName(GetType(Banco).Assembly.Location)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d, "db", "schema.sql"))
            d = Path.GetDirectoryName(d)
        End While
        Return d
    End Function

    Public Sub Preparar()
        If Preparado Then Return
        Dim nome As String = If(Environment.GetEnvironmentVariable("VELNEZA_BD_TESTE"), "velneza_teste")
        Dim servidor As String = "server=127.0.0.1;port=3306;uid=velneza;pwd=velneza;SslMode=None;CharSet=utf8;AllowUserVariables=true"
        Using c As New MySqlConnection(servidor)
            c.Open()
            Dim script As String = "DROP DATABASE IF EXISTS " & nome & "; CREATE DATABASE " & nome & " CHARACTER SET utf8; USE " & nome & ";" &
                File.ReadAllText(Path.Combine(Raiz, "db", "schema.sql")) & File.ReadAllText(Path.Combine(Raiz, "db", "dados.sql"))
            Call New MySqlScript(c, script).Execute()
        End Using
        VG.strConexaoCloud = servidor & ";database=" & nome
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Path.Combine(Path.GetTempPath(), nome & "_xdg-open.log"))
        File.Delete(Environment.GetEnvironmentVariable("XDG_OPEN_LOG"))
        Preparado = True
    End Sub

    Public Function Executar(sql As String, ParamArray valores() As Object) As Long
        Return Rodar(sql, valores, Function(cmd)
                                       cmd.ExecuteNonQuery()
                                       Return cmd.LastInsertedId
                                   End Function)
    End Function

    Public Function Valor(sql As String, ParamArray valores() As Object) As Object
        Return Rodar(sql, valores, Function(cmd) cmd.ExecuteScalar())
    End Function

    Private Function Rodar(Of T)(sql As String, valores() As Object, acao As Func(Of MySqlCommand, T)) As T
        Using c As New MySqlConnection(VG.strConexaoCloud)
            c.Open()
            Dim cmd As New MySqlCommand(sql, c)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return acao(cmd)
        End Using
    End Function

    ''' <summary>
    ''' What the program handed to the opener (the xdg-open stand-in, a process of its own) so far,
    ''' once it holds trecho (waiting up to 10 s), or after a short wait when none is given.
    ''' </summary>
    Public Function Abertos(Optional trecho As String = Nothing) As String
        Dim registro As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        Dim texto As String = ""
        For i As Integer = 1 To If(trecho Is Nothing, 1, 100)
            Threading.Thread.Sleep(If(trecho Is Nothing, 1500, 100))
            texto = If(File.Exists(registro), File.ReadAllText(registro), "")
            If trecho IsNot Nothing AndAlso texto.Contains(trecho) Then Exit For
        Next
        Return texto
    End Function

End Module

''' <summary>
''' Runs an action that opens modal windows (MsgBox or forms shown with ShowDialog) and answers
''' them: each modal window is handed in turn to the next step; a message box with no step left
''' is answered OK. The texts of the message boxes are returned.
''' </summary>
Public Class Modais

    Public ReadOnly Textos As New List(Of String)
    Private ReadOnly Passos As Queue(Of Action(Of Form))
    Private ReadOnly Vistos As New HashSet(Of Form)

    Private Sub New(passos() As Action(Of Form))
        Me.Passos = New Queue(Of Action(Of Form))(passos)
    End Sub

    Public Shared Function Executar(acao As Action, ParamArray passos() As Action(Of Form)) As List(Of String)
        Dim m As New Modais(passos)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf m.Verificar
        t.Start()
        Try
            acao()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return m.Textos
    End Function

    ''' <summary>A step that answers a message box with the given button.</summary>
    Public Shared Function Responder(resposta As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = resposta
    End Function

    Public Shared Function TextoDaMensagem(f As Form) As String
        Dim campo As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(campo Is Nothing, f.Text, f.Text & ": " & CStr(campo.GetValue(f)))
    End Function

    Private Sub Verificar(sender As Object, e As EventArgs)
        Dim modal As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Vistos.Contains(f))
        If modal Is Nothing Then Return
        Vistos.Add(modal)
        Dim mensagem As Boolean = modal.GetType.Name = "MessageBoxForm"
        If mensagem Then Textos.Add(TextoDaMensagem(modal))
        Dim passo As Action(Of Form) = If(Passos.Count > 0, Passos.Dequeue(), If(mensagem, Responder(DialogResult.OK), Nothing))
        If passo IsNot Nothing Then modal.BeginInvoke(passo, modal)
    End Sub

End Class
