''' <summary>
''' Returns the first selected calendar day as short-date text in xData; the field stays empty after
''' Cancel or when the window is closed another way.
''' </summary>
Public Class FormRetornaData

    Public xData As String = ""

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        xData = MonthCalendar1.SelectionStart.ToShortDateString
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        xData = ""
        Me.Close()
    End Sub

End Class
