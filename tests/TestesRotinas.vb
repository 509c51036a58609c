Public Class TestesRotinas

    Private ReadOnly r As New ClasseRotinas

    Public Sub New()
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub DatasSaoInvertidasEDesinvertidas()
        Assert.Equal("20240307", r.DataInvertida(New Date(2024, 3, 7), False))
        Assert.Equal("2024-03-07", r.DataInvertida(New Date(2024, 3, 7), True))
        Assert.Equal("07/03/2024", r.DesinverteData("20240307"))
        Assert.Equal("07/03/2024", r.DesinverteData("07/03/2024"))
        Assert.Equal("", r.DesinverteData(Nothing))
    End Sub

    <Fact>
    Public Sub TamanhoFixoCentraAlinhaECorta()
        Assert.Equal("***abc****", r.TamanhoFixo("abc", "*", 10, "C"))
        Assert.Equal("00abc", r.TamanhoFixo("abc", "0", 5, "D"))
        Assert.Equal("abc  ", r.TamanhoFixo("abc", " ", 5, "E"))
        Assert.Equal("abc", r.TamanhoFixo("abcdef", "0", 3, "E"))
    End Sub

    <Fact>
    Public Sub LocalizarSubstituirTrocaNoInicioMeioEFim()
        Assert.Equal("/a/b/", r.LocalizarSubstituir("-a-b-", "-", "/"))
        Assert.Equal("xxcxx", r.LocalizarSubstituir("xxabxx", "ab", "c"))
        Assert.Equal("abab", r.LocalizarSubstituir("abab", "ab", "ab"))
    End Sub

    <Fact>
    Public Sub ExtensoEscreveValoresPorClasse()
        Assert.Equal("( UM REAL   E ZERO CENTAVOS )", r.Extenso(1))
        Assert.Equal("( CENTO E UM REAIS  E CINCO CENTAVOS )", r.Extenso(101.05))
        Assert.Equal("( UM MIL E DUZENTOS E TRINTA E QUATRO REAIS  E CINQUENTA CENTAVOS )", r.Extenso(1234.5))
        Assert.Equal("( VINTE E UM MIL REAIS  E ZERO CENTAVOS )", r.Extenso(21000))
        Assert.Equal("( UM MILHAO E QUINHENTOS MIL REAIS  E NOVENTA E NOVE CENTAVOS )", r.Extenso(1500000.99))
        Assert.Equal("( DOIS MILHOES REAIS  E ZERO CENTAVOS )", r.Extenso(2000000))
    End Sub

    <Fact>
    Public Sub SuperficieCorporeaPorEspecie()
        Assert.Equal(0.4685, CDbl(r.SuperficeCorporea("CANINA", 10)), 4)
        Assert.Equal(0.0, CDbl(r.SuperficeCorporea("AVE", 1)))
    End Sub

    <Fact>
    Public Sub BancoDeDadosGravaComParametrosELe()
        Dim bd As New ClasseBancoDados
        bd.Abrir()
        bd.ComandoSQL = "INSERT INTO tosadores (id_assinante, Tosador) VALUES (@id, @nome)"
        bd.CriaComandoSQL()
        bd.AdicionaParametros("@id", VG.Id_do_Assinante)
        bd.AdicionaParametros("@nome", "O'Hara")
        Assert.True(bd.ExecutaSQL())
        Dim id As String = bd.UltimoId()
        Dim t As DataTable = bd.RetornaTable("SELECT Tosador FROM tosadores WHERE Codigo_Tosador = " & id)
        Assert.Equal("O'Hara", t.Rows(0)(0))
        Assert.Equal(1, bd.NumeroDeRegistros("SELECT * FROM tosadores WHERE Codigo_Tosador = " & id))
        bd.ComandoSQL = "INSERT INTO tabela_que_nao_existe VALUES (1)"
        bd.CriaComandoSQL()
        Assert.False(bd.ExecutaSQL())
        Assert.Null(bd.RetornaTable("SELECT * FROM tabela_que_nao_existe"))
        bd.Fechar()
    End Sub

End Class
