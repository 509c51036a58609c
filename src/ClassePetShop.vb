' Loads one pet-shop product of the current subscriber into public string fields from its item
' code. The constructor stores the code and calls CarregarVariaveis. That method selects the
' petshop row matching VG.Id_do_Assinante and that code, copies its ten columns by position and
' closes the connection in Finally.
#Region " Imports "

#End Region

#Region " Classe Pet Shop "


Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Drawing

Public Class ClassePetShop

    Public Codigo_Item As String
    Public produto As String
    Public codigodebarra As String
    Public data As String
    Public preco_compra As String
    Public codigo_fornecedor As String
    Public preco_venda As String
    Public estoque As String
    Public lucro As String
    Public calculo As String
    Public fornecedor As String

    Public Sub New(ByVal id As String)
        Me.Codigo_Item = id
        CarregarVariaveis()
    End Sub

    Private Sub CarregarVariaveis()
        ' define SQL

        Dim conn As New ClasseBancoDados("")
        conn.Abrir()
        Try
            ' The item code goes through Long.Parse with the invariant culture, so " 12 " becomes
            ' 12. A non-integer code throws out of the constructor after Fechar has run, because
            ' the string is built inside the Try.
            Dim strsql3 As String = "SELECT produto, codigodebarra, data, preco_compra, codigo_fornecedor, preco_venda," _
                & " estoque, lucro, calculo, fornecedor FROM petshop WHERE id_assinante = " _
                & VG.Id_do_Assinante & " AND Codigo_Item = " _
                & Long.Parse(Codigo_Item, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            conn.AtivaRdrRegistro(strsql3)

            ' No product with this code for the subscriber leaves the fields other than Codigo_Item as
            ' Nothing.
            If Not conn.rdrRegistro.Read() Then Return
            ' Ordinals 0 to 9 follow the SELECT list. A NULL price or stock column becomes an
            ' empty string, not zero.
            Me.produto = conn.rdrRegistro(0).ToString
            Me.codigodebarra = conn.rdrRegistro(1).ToString
            Me.data = conn.rdrRegistro(2).ToString
            Me.preco_compra = conn.rdrRegistro(3).ToString
            Me.codigo_fornecedor = conn.rdrRegistro(4).ToString
            Me.preco_venda = conn.rdrRegistro(5).ToString
            Me.estoque = conn.rdrRegistro(6).ToString
            Me.lucro = conn.rdrRegistro(7).ToString
            Me.calculo = conn.rdrRegistro(8).ToString
            Me.fornecedor = conn.rdrRegistro(9).ToString
        Finally
            conn.Fechar()
        End Try

    End Sub

End Class

#End Region
