Imports System.Text

''' <summary>
''' Reads and writes rows of jalnenex.tbalcadasgrupo, each pairing a user group (idgrupousuario)
''' with a form (idformulario) plus six integer columns from acessar to outro. Buscar copies one
''' matching row into the private fields. Gravar, both Editar overloads and ExcluirReg build their
''' SQL from those same fields, so an instance is filled by Buscar or the setters before it is
''' saved. Pesquisar and PesquisarGridAlcadaGrupo return DataSets and leave the fields as they are.
''' Each method creates its own clsDados instance.
''' </summary>
Public Class clnAlcadasgrupo
#Region "Atributos"
    Private midalcadagrupo As Integer
    Private midgrupousuario As Integer
    Private midformulario As Integer
    Private macessar As Integer
    Private mincluir As Integer
    Private malterar As Integer
    Private mexcluir As Integer
    Private mimprimir As Integer
    Private moutro As Integer
    ''' <summary>
    ''' Set by Buscar to the number of rows matched; no other method of this class changes it.
    ''' </summary>
    Private mNumRegistros As Double
#End Region
#Region "Propriedades"
    Public Property idalcadagrupo() As Integer
        Get
            Return Me.midalcadagrupo
        End Get
        Set(ByVal Value As Integer)
            Me.midalcadagrupo = Value
        End Set
    End Property
    Public Property idgrupousuario() As Integer
        Get
            Return Me.midgrupousuario
        End Get
        Set(ByVal Value As Integer)
            Me.midgrupousuario = Value
        End Set
    End Property
    Public Property idformulario() As Integer
        Get
            Return Me.midformulario
        End Get
        Set(ByVal Value As Integer)
            Me.midformulario = Value
        End Set
    End Property
    Public Property acessar() As Integer
        Get
            Return Me.macessar
        End Get
        Set(ByVal Value As Integer)
            Me.macessar = Value
        End Set
    End Property
    Public Property incluir() As Integer
        Get
            Return Me.mincluir
        End Get
        Set(ByVal Value As Integer)
            Me.mincluir = Value
        End Set
    End Property
    Public Property alterar() As Integer
        Get
            Return Me.malterar
        End Get
        Set(ByVal Value As Integer)
            Me.malterar = Value
        End Set
    End Property
    Public Property excluir() As Integer
        Get
            Return Me.mexcluir
        End Get
        Set(ByVal Value As Integer)
            Me.mexcluir = Value
        End Set
    End Property
    Public Property imprimir() As Integer
        Get
            Return Me.mimprimir
        End Get
        Set(ByVal Value As Integer)
            Me.mimprimir = Value
        End Set
    End Property
    Public Property outro() As Integer
        Get
            Return Me.moutro
        End Get
        Set(ByVal Value As Integer)
            Me.moutro = Value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            Me.mNumRegistros = Value
        End Set
    End Property
#End Region

#Region "Buscar com Condição"
    ''' <summary>
    ''' Returns the largest idalcadagrupo in the table, not the next free one. With ids 3, 7 and 5,
    ''' the descending sort with limit 1 yields 7. When RetornarIdNumerico gives 0, as it may for an
    ''' empty table, the result is 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim pComando As String
        pComando = "select idalcadagrupo from jalnenex.tbalcadasgrupo order by idalcadagrupo desc limit 1"
        Dim pDados As New clsDados
        Dim pID As Integer
        pID = pDados.RetornarIdNumerico(pComando)
        If pID = 0 Then
            pID = 1
        End If
        Return pID
    End Function
    ''' <summary>
    ''' Only row 0 is copied, and a column is copied only when it is not DBNull. So fields keep
    ''' earlier values for NULL columns or when nothing matches; check NumRegistros to tell a hit
    ''' from a miss. ValorAProcurar must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdgrupo As String)
        Dim sql As String
        Dim Tipo As Type
        Tipo = ValorAProcurar.GetType
        Dim pDados As clsDados
        ' The type is compared by its full name. String and Char values go through @valor, while
        ' other values are written into the SQL as text: 12 with pIdgrupo "4" gives
        ' "idformulario=12 and idgrupousuario = 4". Campo and pIdgrupo are inserted as raw text,
        ' so they must already be a column name and a numeric literal.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            sql = "Select * From jalnenex.tbalcadasgrupo Where " & Campo & "=@valor and idgrupousuario = " & pIdgrupo & ""
        Else
            sql = "Select * From jalnenex.tbalcadasgrupo Where " & Campo & "=" & "" & ValorAProcurar & " and idgrupousuario = " & pIdgrupo & ""
        End If
        Dim RsAlcadasgrupo As DataSet
        pDados = New clsDados
        ' @valor is passed on both branches; the non-string SQL simply does not refer to it.
        RsAlcadasgrupo = pDados.RetornarDataSet(sql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = RsAlcadasgrupo.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("idalcadagrupo")) Then idalcadagrupo = RsAlcadasgrupo.Tables(0).Rows(0).Item("idalcadagrupo")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("idgrupousuario")) Then idgrupousuario = RsAlcadasgrupo.Tables(0).Rows(0).Item("idgrupousuario")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("idformulario")) Then idformulario = RsAlcadasgrupo.Tables(0).Rows(0).Item("idformulario")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("acessar")) Then acessar = RsAlcadasgrupo.Tables(0).Rows(0).Item("acessar")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("incluir")) Then incluir = RsAlcadasgrupo.Tables(0).Rows(0).Item("incluir")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("alterar")) Then alterar = RsAlcadasgrupo.Tables(0).Rows(0).Item("alterar")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("excluir")) Then excluir = RsAlcadasgrupo.Tables(0).Rows(0).Item("excluir")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("imprimir")) Then imprimir = RsAlcadasgrupo.Tables(0).Rows(0).Item("imprimir")
            If Not IsDBNull(RsAlcadasgrupo.Tables(0).Rows(0).Item("outro")) Then outro = RsAlcadasgrupo.Tables(0).Rows(0).Item("outro")
        End If
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Inserts a row from every field except midalcadagrupo; idalcadagrupo is not listed, so its
    ''' value is left to the table's definition. With group 2, form 15 and flags 1,1,0,0,1,0, the
    ''' statement ends "VALUES (2, 15, 1, 1, 0, 0, 1, 0);".
    ''' </summary>
    Public Sub Gravar()
        Dim pComando As New StringBuilder
        pComando.Append("insert into jalnenex.tbalcadasgrupo ")
        pComando.Append(" (")
        pComando.Append("idgrupousuario")
        pComando.Append(", ")
        pComando.Append("idformulario")
        pComando.Append(", ")
        pComando.Append("acessar")
        pComando.Append(", ")
        pComando.Append("incluir")
        pComando.Append(", ")
        pComando.Append("alterar")
        pComando.Append(", ")
        pComando.Append("excluir")
        pComando.Append(", ")
        pComando.Append("imprimir")
        pComando.Append(", ")
        pComando.Append("outro")
        pComando.Append(") ")
        pComando.Append(" VALUES (")
        ' Concatenating with "" turns each Integer into its decimal text, which needs no quotes.
        pComando.Append("" & midgrupousuario)
        pComando.Append(", ")
        pComando.Append("" & midformulario)
        pComando.Append(", ")
        pComando.Append("" & macessar)
        pComando.Append(", ")
        pComando.Append("" & mincluir)
        pComando.Append(", ")
        pComando.Append("" & malterar)
        pComando.Append(", ")
        pComando.Append("" & mexcluir)
        pComando.Append(", ")
        pComando.Append("" & mimprimir)
        pComando.Append(", ")
        pComando.Append("" & moutro)
        pComando.Append(");")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Rewrites every non-key column of the row whose idalcadagrupo equals midalcadagrupo, so that
    ''' field must hold the target id first, usually from Buscar. With its default of 0, only a row
    ''' with id 0 would match.
    ''' </summary>
    Public Sub Editar()
        Dim pComando As New StringBuilder
        pComando.Append("Update jalnenex.tbalcadasgrupo ")
        pComando.Append("set ")
        pComando.Append("idgrupousuario=")
        pComando.Append("" & midgrupousuario)
        pComando.Append(", ")
        pComando.Append("idformulario=")
        pComando.Append("" & midformulario)
        pComando.Append(", ")
        pComando.Append("acessar=")
        pComando.Append("" & macessar)
        pComando.Append(", ")
        pComando.Append("incluir=")
        pComando.Append("" & mincluir)
        pComando.Append(", ")
        pComando.Append("alterar=")
        pComando.Append("" & malterar)
        pComando.Append(", ")
        pComando.Append("excluir=")
        pComando.Append("" & mexcluir)
        pComando.Append(", ")
        pComando.Append("imprimir=")
        pComando.Append("" & mimprimir)
        pComando.Append(", ")
        pComando.Append("outro=")
        pComando.Append("" & moutro)
        pComando.Append(" where idalcadagrupo=")
        pComando.Append(midalcadagrupo & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub
    ''' <summary>
    ''' Updates only the six flag columns and takes the key from pAlcadaGrupo, not midalcadagrupo,
    ''' so idgrupousuario and idformulario of that row stay unchanged. pAlcadaGrupo is written
    ''' unquoted: "42" gives "where idalcadagrupo = 42;".
    ''' </summary>
    Public Sub Editar(ByVal pAlcadaGrupo As String)
        Dim pComando As New StringBuilder
        pComando.Append("Update jalnenex.tbalcadasgrupo ")
        pComando.Append("set ")
        pComando.Append("acessar=")
        pComando.Append("" & macessar)
        pComando.Append(", ")
        pComando.Append("incluir=")
        pComando.Append("" & mincluir)
        pComando.Append(", ")
        pComando.Append("alterar=")
        pComando.Append("" & malterar)
        pComando.Append(", ")
        pComando.Append("excluir=")
        pComando.Append("" & mexcluir)
        pComando.Append(", ")
        pComando.Append("imprimir=")
        pComando.Append("" & mimprimir)
        pComando.Append(", ")
        pComando.Append("outro=")
        pComando.Append("" & moutro)
        pComando.Append(" where idalcadagrupo = ")
        pComando.Append(pAlcadaGrupo & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose idalcadagrupo equals midalcadagrupo; only that field needs to be set.
    ''' </summary>
    Public Sub ExcluirReg()
        Dim pComando As New StringBuilder
        pComando.Append("Delete From jalnenex.tbalcadasgrupo ")
        pComando.Append(" where idalcadagrupo=")
        pComando.Append(midalcadagrupo & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pComando.ToString)
    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from raw text, so the caller supplies the operator and
    ''' a literal in SQL form, with quotes for text. Campo "idgrupousuario", Parametro "=" and Valor
    ''' "3" give "Select * From jalnenex.tbalcadasgrupo where idgrupousuario = 3".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append("Select * From jalnenex.tbalcadasgrupo ")
        pComando.Append("where " & Campo & " ")
        pComando.Append(Parametro & " ")
        pComando.Append(Valor)
        Dim pr As String = pComando.ToString
        Dim pDataSet As DataSet
        Dim pDados As New clsDados
        pDataSet = pDados.RetornarDataSet(pComando.ToString)
        Return pDataSet
    End Function

    ''' <summary>
    ''' Returns each row with the form's descricaoform and descricaooutro and the group's descricao,
    ''' sorted by descricaoform. Both joins are INNER, so rows without a matching form or group are
    ''' left out.
    ''' </summary>
    Public Function PesquisarGridAlcadaGrupo(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pComando As New StringBuilder
        pComando.Append(" SELECT tbalcadasgrupo.idalcadagrupo, tbalcadasgrupo.idgrupousuario, tbalcadasgrupo.idformulario, tbformularios.descricaoform, ")
        pComando.Append("        tbalcadasgrupo.acessar, tbalcadasgrupo.incluir, tbalcadasgrupo.alterar, tbalcadasgrupo.excluir, tbalcadasgrupo.imprimir, ")
        pComando.Append(" 	     tbalcadasgrupo.outro, tbformularios.descricaooutro, tbgrupousuarios.descricao ")
        pComando.Append(" FROM   jalnenex.tbalcadasgrupo tbalcadasgrupo ")
        pComando.Append("        INNER JOIN jalnenex.tbformularios tbformularios ON tbalcadasgrupo.idformulario=tbformularios.idformulario")
        pComando.Append("     	 INNER JOIN jalnenex.tbgrupousuarios tbgrupousuarios ON tbalcadasgrupo.idgrupousuario=tbgrupousuarios.idgrupousuario ")
        ' idgrupousuario and idformulario exist in two joined tables, so Campo must qualify them,
        ' e.g. "tbalcadasgrupo.idgrupousuario", or MySQL rejects the name as ambiguous.
        pComando.Append(" WHERE " & Campo & " ")
        pComando.Append(Parametro & " ")
        pComando.Append(Valor)
        ' ORDER BY follows Valor, so Valor must not end the statement or add its own ordering.
        pComando.Append(" ORDER BY tbformularios.descricaoform ")
        Dim pr As String = pComando.ToString
        Dim pDataSet As DataSet
        Dim pDados As New clsDados
        pDataSet = pDados.RetornarDataSet(pComando.ToString)
        Return pDataSet
    End Function

#End Region


End Class
