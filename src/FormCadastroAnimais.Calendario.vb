' Shows a date dialog modally and puts its non-empty result, passed through Feriado, into the
' second next-vaccine date box.
Partial Public Class FormCadastroAnimais
    Inherits System.Windows.Forms.Form

    Private Sub BtnCalendario2_Click(sender As Object, e As EventArgs) Handles BtnCalendario2.Click

        Dim sDataFeriado As String
        Dim FormDtRetorno As FormRetornaData
        FormDtRetorno = New FormRetornaData
        FormDtRetorno.ShowDialog()
        ' Read before Dispose below releases the dialog.
        sDataFeriado = FormDtRetorno.xData
        FormDtRetorno.Dispose()
        ' An empty result leaves the text box unchanged.
        If sDataFeriado.Length > 0 Then
            DataDaProximaVacina2TextBox.Text = Feriado(sDataFeriado)
        End If

    End Sub

End Class
