' Stand-in for the desktop's file and URL opener (xdg-open), which this machine lacks. Mono's
' Process.Start hands a file or URL to xdg-open; this one appends what it was asked to open, one
' line each, to the file named by XDG_OPEN_LOG (xdg-open.log in the temporary folder by default).

Module Program
    Function Main(args As String()) As Integer
        Dim registro As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        If String.IsNullOrEmpty(registro) Then registro = Path.Combine(Path.GetTempPath(), "xdg-open.log")
        File.AppendAllText(registro, String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function
End Module
