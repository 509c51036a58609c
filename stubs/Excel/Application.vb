' Stand-in for Microsoft Excel's automation object (Microsoft.Office.Interop.Excel.Application),
' a host program that cannot run here. It keeps the cells it is given and, when made visible,
' writes them as a CSV file (Pasta1.csv in the temporary folder) where a reader can see them.

Namespace Microsoft.Office.Interop.Excel

    Public Class Application

        Private ReadOnly Celulas As New Dictionary(Of Integer, Dictionary(Of Integer, Object))

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks = New Workbooks

        Public ReadOnly Property Columns As Columns = New Columns

        ''' <summary>Path of the CSV file that Visible = True writes.</summary>
        Public Shared ReadOnly Property Arquivo As String = Path.Combine(Path.GetTempPath(), "Pasta1.csv")

        ''' <summary>
        ''' Holds plain values keyed by row and column, and an unset cell reads as Nothing; in
        ''' Excel, Cells(row, column) gives a Range object instead.
        ''' </summary>
        Public Property Cells(linha As Integer, coluna As Integer) As Object
            Get
                If Celulas.ContainsKey(linha) AndAlso Celulas(linha).ContainsKey(coluna) Then Return Celulas(linha)(coluna)
                Return Nothing
            End Get
            Set(value As Object)
                If Not Celulas.ContainsKey(linha) Then Celulas(linha) = New Dictionary(Of Integer, Object)
                Celulas(linha)(coluna) = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                ' Making it visible writes the cells to a file here instead of showing an Excel
                ' window.
                If value Then Gravar()
            End Set
        End Property
        Private _Visible As Boolean

        Public Sub Quit()
            Celulas.Clear()
        End Sub

        Private Sub Gravar()
            Dim texto As New StringBuilder
            If Celulas.Count > 0 Then
                Dim ultimaLinha As Integer = 0, ultimaColuna As Integer = 0
                For Each l In Celulas
                    ultimaLinha = Math.Max(ultimaLinha, l.Key)
                    For Each c In l.Value.Keys
                        ultimaColuna = Math.Max(ultimaColuna, c)
                    Next
                Next
                For i As Integer = 1 To ultimaLinha
                    Dim campos As New List(Of String)
                    For j As Integer = 1 To ultimaColuna
                        campos.Add("""" & Convert.ToString(Cells(i, j)).Replace("""", """""") & """")
                    Next
                    texto.AppendLine(String.Join(";", campos))
                Next
            End If
            File.WriteAllText(Arquivo, texto.ToString, Encoding.UTF8)
        End Sub

    End Class

    Public Class Workbooks
        Public Function Add() As Object
            ' Returns this collection itself, not a new Workbook as Excel does.
            Return Me
        End Function
    End Class

    Public Class Columns
        Public Function AutoFit() As Object
            ' Does nothing here, whereas Excel resizes the columns to fit their contents.
            Return Nothing
        End Function
    End Class

End Namespace
