''' <summary>
''' Asks for a date range whose title comes from the caller. When Tempo is "Passado", the start
''' picker is moved Meses months back from today; both dates are returned as short-date text.
''' </summary>
Public Class FormRetornaPeriodo

    Sub New(ByVal Titulo As String, ByVal Meses As Integer, ByVal Tempo As String)
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        Me.Text = Titulo
        If Tempo = "Passado" Then DateTimePickerData1.Value = Today.AddMonths(-Meses)
    End Sub

    Public ReadOnly Property Data1 As String
        Get
            Return DateTimePickerData1.Value.ToShortDateString
        End Get
    End Property

    Public ReadOnly Property Data2 As String
        Get
            Return DateTimePickerData2.Value.ToShortDateString
        End Get
    End Property

End Class
