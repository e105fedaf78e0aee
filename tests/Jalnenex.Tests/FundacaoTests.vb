Imports Jalnenex.EvalExpression

<Collection("Banco")>
Public Class FundacaoTests

    Public Sub New(banco As BancoDeTeste)
    End Sub

    <Fact>
    Public Sub ClsDadosGravaELeLinhas()
        Dim cDados As New clsDados
        ' Any row left by an aborted earlier run is removed first, so the insert below affects
        ' exactly one row and the single-row lookups that follow stay unambiguous.
        cDados.ExecutarComando("delete from jalnenex.tbsecoes where descricao = 'Teste clsDados'")
        Assert.Equal(1, cDados.ExecutarComando("insert into jalnenex.tbsecoes (descricao, codamb) values ('Teste clsDados', 'X1')"))
        Dim ds As DataSet = cDados.RetornarDataSet("select * from jalnenex.tbsecoes where descricao = 'Teste clsDados'")
        Assert.Equal("X1", ds.Tables(0).Rows(0)("codamb"))
        ' The newest idsecao must be the row just inserted. This holds because tests in the same
        ' xUnit collection run one at a time, so nothing else inserts into tbsecoes in between.
        Assert.Equal(CInt(ds.Tables(0).Rows(0)("idsecao")), cDados.RetornarIdNumerico("select idsecao from jalnenex.tbsecoes order by idsecao desc limit 1"))
        ' When the query matches no row, RetornarIdNumerico gives 0.
        Assert.Equal(0, cDados.RetornarIdNumerico("select idsecao from jalnenex.tbsecoes where idsecao < 0"))
    End Sub

    <Fact>
    Public Sub SecaoGravadaEditadaPesquisadaEExcluida()
        Dim secao As New clnSecoes With {.descricao = "Hematologia teste", .codamb = "H1"}
        secao.Gravar()
        Dim lida As New clnSecoes
        lida.Buscar("descricao", "Hematologia teste")
        ' NumRegistros is compared as a Double, so the expected count is written 1.0 rather than
        ' 1.
        Assert.Equal(1.0, lida.NumRegistros)
        Assert.Equal("H1", lida.codamb)

        lida.codamb = "H2"
        lida.Editar()
        ' Pesquisar takes a field, an operator, the value as text and a type name. Reading the row
        ' back by id confirms that Editar wrote the new codamb.
        Dim ds As DataSet = New clnSecoes().Pesquisar("idsecao", "=", lida.idsecao.ToString, "System.Int32")
        Assert.Equal("H2", ds.Tables(0).Rows(0)("codamb"))

        lida.Excluir()
        Dim apagada As New clnSecoes
        ' After Excluir, a lookup by the same id finds no record, so NumRegistros drops to 0.
        apagada.Buscar("idsecao", lida.idsecao)
        Assert.Equal(0.0, apagada.NumRegistros)
    End Sub

    <Fact>
    Public Sub AvaliadorCalculaComPrecedenciaERecusaVazia()
        Assert.Equal(14.0, Avaliador.avalia("2+3*4"))
        ' A potência vem antes do produto, salvo entre parênteses.
        Assert.Equal(18.0, Avaliador.avalia("2*3^2"))
        ' With parentheses the product comes first: 6^2 = 36. Without them, 2*3^2 = 2*9 = 18.
        Assert.Equal(36.0, Avaliador.avalia("(2*3)^2"))
        ' An empty expression raises a plain Exception, not a subclass, because Assert.Throws
        ' matches the exact type.
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() Avaliador.avalia(""))
        Assert.StartsWith("Expressão vazia", ex.Message)
    End Sub

    ''' <summary>Duas bibliotecas de funções, cada uma na sua pasta, carregadas pelo mesmo AssemblyLoader (um só domínio secundário).</summary>
    <Fact>
    Public Sub BibliotecasDeFuncoesDePastasDiferentesCarregam()
        Dim vLoader As New AssemblyLoader
        Try
            For Each v As Integer In {1, 2}
                ' Each library gets its own temp folder with a random six-character tail, so the
                ' two DLLs never share a directory and reruns never clash.
                Dim vPasta As String = IO.Path.Combine(IO.Path.GetTempPath, "funcoes" & v & Guid.NewGuid.ToString("N").Substring(0, 6))
                IO.Directory.CreateDirectory(vPasta)
                ' The compilation references the assembly that defines IExecutorDeDll and writes
                ' calcN.dll into that folder.
                Dim vOpcoes As New CodeDom.Compiler.CompilerParameters({GetType(IExecutorDeDll).Assembly.Location}, IO.Path.Combine(vPasta, "calc" & v & ".dll"))
                ' Calc1 returns 1 and Calc2 returns 2, so the number Execute returns shows which
                ' assembly was actually loaded.
                Dim vCompilada = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(vOpcoes, "public class Calc" & v & " : Jalnenex.EvalExpression.IExecutorDeDll { " &
                    "public double Execute(System.Collections.Generic.List<Jalnenex.EvalExpression.Expressao> l, System.AppDomain d) { return " & v & "; } }")
                Assert.False(vCompilada.Errors.HasErrors, String.Join(" | ", vCompilada.Errors.Cast(Of CodeDom.Compiler.CompilerError).Select(Function(e) e.ErrorText)))
                ' LoadAssembly receives the path without the .dll extension, plus the class name.
                ' Execute is called with an empty list and must return v.
                Assert.Equal(CDbl(v), vLoader.LoadAssembly(IO.Path.Combine(vPasta, "calc" & v), "Calc" & v).Execute(New List(Of Expressao)))
            Next
        Finally
            ' The loader is disposed in Finally, so it is released even when a compile or an
            ' assertion fails.
            vLoader.Dispose()
        End Try
    End Sub

End Class
