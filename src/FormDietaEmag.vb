''' <summary>
''' Loads the whole alimentos table, sorted by Alimento, into the grid; unlike the other listings,
''' the query has no subscriber filter.
''' </summary>
Public Class FormDietaEmag

    Private Sub FormDietaEmag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim banco = New ClasseBancoDados("")
        alimentosDataGridView.DataSource = banco.RetornaTable("SELECT Alimento, MatSeca, ProtBruta, ProtDigest, Fibra, NDT, Tipo, LMax, PMax FROM alimentos ORDER BY Alimento")
    End Sub

End Class
