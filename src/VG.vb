''' <summary>
''' Global values of the running program, read from My.Settings (app.config) at start.
''' </summary>
Public Module VG

    Public Id_do_Assinante As String = My.Settings.Id_do_Assinante
    Public Cod_Usuario As String = My.Settings.Cod_Usuario
    Public BancoDadosLocal As Boolean = My.Settings.BancoDadosLocal
    Public strConexaoCloud As String = My.Settings.strConexaoCloud
    Public strConexaoCEP As String = My.Settings.strConexaoCEP
    Public strConexaoLocal As String = My.Settings.strConexaoLocal
    Public LocalENomeBcoDados As String = My.Settings.LocalENomeBcoDados
    Public LocalPastaAnexos As String = My.Settings.LocalPastaAnexos
    ' Filled from the user's row in usuarios when the program starts.
    Public strUsuarioNivelAcesso As String = ""

End Module
