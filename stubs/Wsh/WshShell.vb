' Stand-in for the Windows Script Host shell (IWshRuntimeLibrary.WshShell and IWshShortcut),
' which only Windows has. A shortcut's Save writes its fields to the shortcut's path as text.

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Property WindowStyle As Integer
        Property Description As String
        Sub Save()
    End Interface

    Public Class WshShell
        ''' <summary>
        ''' Properties start empty even when caminho already exists, unlike Windows Script Host,
        ''' which loads an existing shortcut's values.
        ''' </summary>
        Public Function CreateShortcut(caminho As String) As Object
            Return New WshShortcut(caminho)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly Caminho As String

        Public Sub New(caminho As String)
            Me.Caminho = caminho
        End Sub

        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory
        Public Property WindowStyle As Integer Implements IWshShortcut.WindowStyle
        Public Property Description As String Implements IWshShortcut.Description

        Public Sub Save() Implements IWshShortcut.Save
            File.WriteAllLines(Caminho, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory,
                                         "WindowStyle=" & WindowStyle, "Description=" & Description})
        End Sub
    End Class

End Namespace
