''' <summary>
''' Maps one row of the jalnenex.tbexamesapoio table onto private fields exposed as read-write
''' properties, and runs every read and write through clsDados. The three Buscar methods fill the
''' properties from the first row that matches a column condition and record how many rows matched
''' in NumRegistros. Gravar inserts the current property values, while Editar and Excluir update or
''' delete the row whose key is idexamesapoio. Gravar does not store the new key, so a caller that
''' wants to edit or delete a newly inserted row must first copy Gravar's return value into
''' idexamesapoio. Pesquisar and PesquisarLinhas return DataSets and leave the properties untouched.
''' </summary>
Public Class clnExamesapoio
    ''' <summary>
    ''' Key of the row that Editar and Excluir target. Only the Buscar methods or a caller set it;
    ''' Gravar leaves it as it was.
    ''' </summary>
    Private midexamesapoio As Integer
    Private midexame As Integer
    Private midlaboratorioapoio As Integer
    Private midexamelaudo As Integer
    ''' <summary>
    ''' Text columns. Gravar and Editar double the backslashes in these values and strip their
    ''' single quotes before writing them.
    ''' </summary>
    Private mcodigoapoio As String
    Private mmaterialapoio As String
    ''' <summary>
    ''' Flags that Gravar writes as the text of the Boolean and Editar writes through
    ''' formatoBoleano. The Buscar methods read them back from the row's columns of the same names.
    ''' </summary>
    Private msexoobrigatorio As Boolean
    Private mcpfobrigatorio As Boolean
    Private mpesoobrigatorio As Boolean
    Private malturaobrigatoria As Boolean
    Private mvolumeamostraobrigatorio As Boolean
    Private mareacoletaobrigatoria As Boolean
    Private mhematocritoobrigatorio As Boolean
    Private mdumobrigatorio As Boolean
    Private mexamecomposto As Boolean
    Private mexamedescritivo As Boolean
    Private mexamecurva As Boolean
    ''' <summary>
    ''' Row count from the most recent Buscar, Buscar2 or BuscarLabApoio call. It is 0 until one of
    ''' them runs, and a 0 after a call means the property values were not refreshed.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idexamesapoio() As Integer
        Get
            Return midexamesapoio
        End Get
        Set(ByVal Value As Integer)
            midexamesapoio = Value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal Value As Integer)
            midexame = Value
        End Set
    End Property
    Public Property idlaboratorioapoio() As Integer
        Get
            Return midlaboratorioapoio
        End Get
        Set(ByVal Value As Integer)
            midlaboratorioapoio = Value
        End Set
    End Property
    Public Property idexamelaudo() As Integer
        Get
            Return midexamelaudo
        End Get
        Set(ByVal Value As Integer)
            midexamelaudo = Value
        End Set
    End Property
    Public Property codigoapoio() As String
        Get
            Return mcodigoapoio
        End Get
        Set(ByVal Value As String)
            mcodigoapoio = Value
        End Set
    End Property
    Public Property materialapoio() As String
        Get
            Return mmaterialapoio
        End Get
        Set(ByVal Value As String)
            mmaterialapoio = Value
        End Set
    End Property
    Public Property sexoobrigatorio() As Boolean
        Get
            Return msexoobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            msexoobrigatorio = Value
        End Set
    End Property
    Public Property cpfobrigatorio() As Boolean
        Get
            Return mcpfobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            mcpfobrigatorio = Value
        End Set
    End Property
    Public Property pesoobrigatorio() As Boolean
        Get
            Return mpesoobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            mpesoobrigatorio = Value
        End Set
    End Property
    Public Property alturaobrigatoria() As Boolean
        Get
            Return malturaobrigatoria
        End Get
        Set(ByVal Value As Boolean)
            malturaobrigatoria = Value
        End Set
    End Property
    Public Property volumeamostraobrigatorio() As Boolean
        Get
            Return mvolumeamostraobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            mvolumeamostraobrigatorio = Value
        End Set
    End Property
    Public Property areacoletaobrigatoria() As Boolean
        Get
            Return mareacoletaobrigatoria
        End Get
        Set(ByVal Value As Boolean)
            mareacoletaobrigatoria = Value
        End Set
    End Property
    Public Property hematocritoobrigatorio() As Boolean
        Get
            Return mhematocritoobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            mhematocritoobrigatorio = Value
        End Set
    End Property
    Public Property dumobrigatorio() As Boolean
        Get
            Return mdumobrigatorio
        End Get
        Set(ByVal Value As Boolean)
            mdumobrigatorio = Value
        End Set
    End Property
    Public Property examecomposto() As Boolean
        Get
            Return mexamecomposto
        End Get
        Set(ByVal Value As Boolean)
            mexamecomposto = Value
        End Set
    End Property
    Public Property examedescritivo() As Boolean
        Get
            Return mexamedescritivo
        End Get
        Set(ByVal Value As Boolean)
            mexamedescritivo = Value
        End Set
    End Property
    Public Property examecurva() As Boolean
        Get
            Return mexamecurva
        End Get
        Set(ByVal Value As Boolean)
            mexamecurva = Value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the largest idexamesapoio in the table by ordering descending and keeping one row.
    ''' clsDados.RetornarIdNumerico supplies the value.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim StrSql As String = "Select idexamesapoio From jalnenex.tbexamesapoio " & _
        "order by " & _
        "idexamesapoio " & _
        "desc " & _
        "limit 1"
        Dim local As Integer
        Dim x As New clsDados
        local = x.RetornarIdNumerico(StrSql)
        ' Whenever RetornarIdNumerico gives 0, the function returns 1 instead, so callers never
        ' receive 0.
        If local = 0 Then
            local = 1
        End If
        Return local
    End Function
    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar into the properties. Campo goes
    ''' into the SQL text exactly as written, so it must be a column name of the table.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String _
                , ByVal ValorAProcurar As Object)
        Dim strSql As String
        ' The runtime type decides how the value reaches SQL. A Nothing ValorAProcurar throws
        ' here, because GetType needs an instance.
        Dim local As System.Type = ValorAProcurar.GetType
        ' String and Char values go through the @valor parameter. Any other type is concatenated
        ' as text; for example, Campo idexame with the Integer 42 gives Where idexame=42.
        If local.ToString = "System.String" Or local.ToString = "System.Char" Then
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=@valor"
        Else
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim ds As DataSet
        Dim x As New clsDados
        ' The @valor parameter is built from ValorAProcurar.ToString and passed on every call,
        ' even when the query text does not reference it.
        ds = x.RetornarDataSet(strSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        ' Set before the check so callers can test NumRegistros afterwards. When it is 0, every
        ' property keeps its previous value.
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only row 0 is read, even when several rows match. A DBNull column is skipped and leaves
        ' its property as it was rather than resetting it, so values from an earlier search can
        ' remain.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamesapoio")) Then
                ' The Object taken from the DataRow is converted implicitly to the property's
                ' type, which requires Option Strict Off. A column value that cannot convert
                ' raises an exception.
                idexamesapoio = ds.Tables(0).Rows(0)("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexame")) Then
                idexame = ds.Tables(0).Rows(0)("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then
                idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamelaudo")) Then
                idexamelaudo = ds.Tables(0).Rows(0)("idexamelaudo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("codigoapoio")) Then
                codigoapoio = ds.Tables(0).Rows(0)("codigoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("materialapoio")) Then
                materialapoio = ds.Tables(0).Rows(0)("materialapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("sexoobrigatorio")) Then
                sexoobrigatorio = ds.Tables(0).Rows(0)("sexoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("cpfobrigatorio")) Then
                cpfobrigatorio = ds.Tables(0).Rows(0)("cpfobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("pesoobrigatorio")) Then
                pesoobrigatorio = ds.Tables(0).Rows(0)("pesoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("alturaobrigatoria")) Then
                alturaobrigatoria = ds.Tables(0).Rows(0)("alturaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("volumeamostraobrigatorio")) Then
                volumeamostraobrigatorio = ds.Tables(0).Rows(0)("volumeamostraobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("areacoletaobrigatoria")) Then
                areacoletaobrigatoria = ds.Tables(0).Rows(0)("areacoletaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("hematocritoobrigatorio")) Then
                hematocritoobrigatorio = ds.Tables(0).Rows(0)("hematocritoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dumobrigatorio")) Then
                dumobrigatorio = ds.Tables(0).Rows(0)("dumobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecomposto")) Then
                examecomposto = ds.Tables(0).Rows(0)("examecomposto")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examedescritivo")) Then
                examedescritivo = ds.Tables(0).Rows(0)("examedescritivo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecurva")) Then
                examecurva = ds.Tables(0).Rows(0)("examecurva")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as Buscar, with an extra condition that idexamelaudo equals pIdexamelaudo. That
    ''' String argument is concatenated directly, so it must hold a numeric literal; for example,
    ''' "7" gives and idexamelaudo = 7.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String _
                , ByVal ValorAProcurar As Object, ByVal pIdexamelaudo As String)
        Dim strSql As String
        Dim local As System.Type = ValorAProcurar.GetType
        ' Both branches append the idexamelaudo filter. Only the comparison on Campo differs by
        ' type, exactly as in Buscar.
        If local.ToString = "System.String" Or local.ToString = "System.Char" Then
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=@valor and idexamelaudo = " & pIdexamelaudo & " "
        Else
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=" & ValorAProcurar & "  and idexamelaudo = " & pIdexamelaudo & " "
        End If

        Dim ds As DataSet
        Dim x As New clsDados
        ' As in Buscar, @valor is always supplied, whichever query text was built.
        ds = x.RetornarDataSet(strSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only the first row is copied, and DBNull columns leave their properties untouched. A row
        ' matching on Campo but with another idexamelaudo is never loaded.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamesapoio")) Then
                idexamesapoio = ds.Tables(0).Rows(0)("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexame")) Then
                idexame = ds.Tables(0).Rows(0)("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then
                idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamelaudo")) Then
                idexamelaudo = ds.Tables(0).Rows(0)("idexamelaudo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("codigoapoio")) Then
                codigoapoio = ds.Tables(0).Rows(0)("codigoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("materialapoio")) Then
                materialapoio = ds.Tables(0).Rows(0)("materialapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("sexoobrigatorio")) Then
                sexoobrigatorio = ds.Tables(0).Rows(0)("sexoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("cpfobrigatorio")) Then
                cpfobrigatorio = ds.Tables(0).Rows(0)("cpfobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("pesoobrigatorio")) Then
                pesoobrigatorio = ds.Tables(0).Rows(0)("pesoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("alturaobrigatoria")) Then
                alturaobrigatoria = ds.Tables(0).Rows(0)("alturaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("volumeamostraobrigatorio")) Then
                volumeamostraobrigatorio = ds.Tables(0).Rows(0)("volumeamostraobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("areacoletaobrigatoria")) Then
                areacoletaobrigatoria = ds.Tables(0).Rows(0)("areacoletaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("hematocritoobrigatorio")) Then
                hematocritoobrigatorio = ds.Tables(0).Rows(0)("hematocritoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dumobrigatorio")) Then
                dumobrigatorio = ds.Tables(0).Rows(0)("dumobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecomposto")) Then
                examecomposto = ds.Tables(0).Rows(0)("examecomposto")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examedescritivo")) Then
                examedescritivo = ds.Tables(0).Rows(0)("examedescritivo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecurva")) Then
                examecurva = ds.Tables(0).Rows(0)("examecurva")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as Buscar2, but filtered by idlaboratorioapoio instead of idexamelaudo.
    ''' pIdlaboratorioapoio is likewise inserted into the SQL as text, so "3" gives and
    ''' idlaboratorioapoio = 3.
    ''' </summary>
    Public Sub BuscarLabApoio(ByVal Campo As String _
                , ByVal ValorAProcurar As Object, ByVal pIdlaboratorioapoio As String)
        Dim strSql As String
        Dim local As System.Type = ValorAProcurar.GetType
        If local.ToString = "System.String" Or local.ToString = "System.Char" Then
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=@valor and idlaboratorioapoio = " & pIdlaboratorioapoio & " "
        Else
            strSql = "Select * From jalnenex.tbexamesapoio " & _
            "Where " & Campo & "=" & ValorAProcurar & "  and idlaboratorioapoio = " & pIdlaboratorioapoio & " "
        End If

        Dim ds As DataSet
        Dim x As New clsDados
        ds = x.RetornarDataSet(strSql, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' The property-copy rules match Buscar: first row only, and DBNull columns are skipped.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamesapoio")) Then
                idexamesapoio = ds.Tables(0).Rows(0)("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexame")) Then
                idexame = ds.Tables(0).Rows(0)("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then
                idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("idexamelaudo")) Then
                idexamelaudo = ds.Tables(0).Rows(0)("idexamelaudo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("codigoapoio")) Then
                codigoapoio = ds.Tables(0).Rows(0)("codigoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("materialapoio")) Then
                materialapoio = ds.Tables(0).Rows(0)("materialapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("sexoobrigatorio")) Then
                sexoobrigatorio = ds.Tables(0).Rows(0)("sexoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("cpfobrigatorio")) Then
                cpfobrigatorio = ds.Tables(0).Rows(0)("cpfobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("pesoobrigatorio")) Then
                pesoobrigatorio = ds.Tables(0).Rows(0)("pesoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("alturaobrigatoria")) Then
                alturaobrigatoria = ds.Tables(0).Rows(0)("alturaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("volumeamostraobrigatorio")) Then
                volumeamostraobrigatorio = ds.Tables(0).Rows(0)("volumeamostraobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("areacoletaobrigatoria")) Then
                areacoletaobrigatoria = ds.Tables(0).Rows(0)("areacoletaobrigatoria")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("hematocritoobrigatorio")) Then
                hematocritoobrigatorio = ds.Tables(0).Rows(0)("hematocritoobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("dumobrigatorio")) Then
                dumobrigatorio = ds.Tables(0).Rows(0)("dumobrigatorio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecomposto")) Then
                examecomposto = ds.Tables(0).Rows(0)("examecomposto")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examedescritivo")) Then
                examedescritivo = ds.Tables(0).Rows(0)("examedescritivo")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("examecurva")) Then
                examecurva = ds.Tables(0).Rows(0)("examecurva")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current property values as a new row and returns BuscarCod's result, which is
    ''' the largest idexamesapoio after the insert (or 1 if that lookup gives 0). idexamesapoio is
    ''' not in the column list, so this statement does not supply its value, and midexamesapoio
    ''' stays unchanged.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim stb As New System.Text.StringBuilder
        stb.Append("insert into jalnenex.tbexamesapoio ")
        stb.Append(" (")
        stb.Append("idexame")
        stb.Append(", ")
        stb.Append("idlaboratorioapoio")
        stb.Append(", ")
        stb.Append("idexamelaudo")
        stb.Append(", ")
        stb.Append("codigoapoio")
        stb.Append(", ")
        stb.Append("materialapoio")
        stb.Append(", ")
        stb.Append("sexoobrigatorio")
        stb.Append(", ")
        stb.Append("cpfobrigatorio")
        stb.Append(", ")
        stb.Append("pesoobrigatorio")
        stb.Append(", ")
        stb.Append("alturaobrigatoria")
        stb.Append(", ")
        stb.Append("volumeamostraobrigatorio")
        stb.Append(", ")
        stb.Append("areacoletaobrigatoria")
        stb.Append(", ")
        stb.Append("hematocritoobrigatorio")
        stb.Append(", ")
        stb.Append("dumobrigatorio")
        stb.Append(", ")
        stb.Append("examecomposto")
        stb.Append(", ")
        stb.Append("examedescritivo")
        stb.Append(", ")
        stb.Append("examecurva")
        stb.Append(") ")
        ' The VALUES list must follow the same order as the column list above. A new column has to
        ' be added at the same position in both lists.
        stb.Append(" VALUES (")
        ' Integers are written unquoted; & "" turns each one into its decimal text.
        stb.Append(midexame & "")
        stb.Append(", ")
        stb.Append(midlaboratorioapoio & "")
        stb.Append(", ")
        stb.Append(midexamelaudo & "")
        stb.Append(", ")
        ' Backslashes are doubled and single quotes are removed before the value is quoted. For
        ' example, a code of A'B\C is written as 'AB\\C', which MySQL reads back as AB\C.
        stb.Append("'" & Replace(Replace(mcodigoapoio, "\", "\\"), "'", "") & "'")
        stb.Append(", ")
        stb.Append("'" & Replace(Replace(mmaterialapoio, "\", "\\"), "'", "") & "'")
        stb.Append(", ")
        ' Each Boolean is concatenated as the VB text True or False, which MySQL takes as the
        ' keywords TRUE and FALSE.
        stb.Append(msexoobrigatorio & "")
        stb.Append(", ")
        stb.Append(mcpfobrigatorio & "")
        stb.Append(", ")
        stb.Append(mpesoobrigatorio & "")
        stb.Append(", ")
        stb.Append(malturaobrigatoria & "")
        stb.Append(", ")
        stb.Append(mvolumeamostraobrigatorio & "")
        stb.Append(", ")
        stb.Append(mareacoletaobrigatoria & "")
        stb.Append(", ")
        stb.Append(mhematocritoobrigatorio & "")
        stb.Append(", ")
        stb.Append(mdumobrigatorio & "")
        stb.Append(", ")
        stb.Append(mexamecomposto & "")
        stb.Append(", ")
        stb.Append(mexamedescritivo & "")
        stb.Append(", ")
        stb.Append(mexamecurva & "")
        stb.Append(");")
        Dim x As New clsDados
        x.ExecutarComando(stb.ToString)
        ' BuscarCod runs as a separate query after the insert. Its value must be copied into
        ' idexamesapoio before Editar or Excluir can address the new row.
        Return BuscarCod()
    End Function
    ''' <summary>
    ''' Overwrites every column of the row whose idexamesapoio equals midexamesapoio with the
    ''' current property values. If no row has that key, the UPDATE changes nothing. Loading the row
    ''' with a Buscar method first preserves the columns the caller did not mean to change.
    ''' </summary>
    Public Sub Editar()
        Dim stb As New System.Text.StringBuilder
        stb.Append("Update jalnenex.tbexamesapoio ")
        stb.Append("set ")
        stb.Append("idexame=")
        stb.Append(midexame & "")
        stb.Append(", ")
        stb.Append("idlaboratorioapoio=")
        stb.Append(midlaboratorioapoio & "")
        stb.Append(", ")
        stb.Append("idexamelaudo=")
        stb.Append(midexamelaudo & "")
        stb.Append(", ")
        stb.Append("codigoapoio=")
        ' Uses the same backslash and quote handling as Gravar, so a value read back later may
        ' lack single quotes it had when set.
        stb.Append("'" & Replace(Replace(mcodigoapoio, "\", "\\"), "'", "") & "'")
        stb.Append(", ")
        stb.Append("materialapoio=")
        stb.Append("'" & Replace(Replace(mmaterialapoio, "\", "\\"), "'", "") & "'")
        stb.Append(", ")
        stb.Append("sexoobrigatorio=")
        ' Booleans here go through formatoBoleano, not the plain text conversion Gravar uses.
        stb.Append(formatoBoleano(msexoobrigatorio))
        stb.Append(", ")
        stb.Append("cpfobrigatorio=")
        stb.Append(formatoBoleano(mcpfobrigatorio))
        stb.Append(", ")
        stb.Append("pesoobrigatorio=")
        stb.Append(formatoBoleano(mpesoobrigatorio))
        stb.Append(", ")
        stb.Append("alturaobrigatoria=")
        stb.Append(formatoBoleano(malturaobrigatoria))
        stb.Append(", ")
        stb.Append("volumeamostraobrigatorio=")
        stb.Append(formatoBoleano(mvolumeamostraobrigatorio))
        stb.Append(", ")
        stb.Append("areacoletaobrigatoria=")
        stb.Append(formatoBoleano(mareacoletaobrigatoria))
        stb.Append(", ")
        stb.Append("hematocritoobrigatorio=")
        stb.Append(formatoBoleano(mhematocritoobrigatorio))
        stb.Append(", ")
        stb.Append("dumobrigatorio=")
        stb.Append(formatoBoleano(mdumobrigatorio))
        stb.Append(", ")
        stb.Append("examecomposto=")
        stb.Append(formatoBoleano(mexamecomposto))
        stb.Append(", ")
        stb.Append("examedescritivo=")
        stb.Append(formatoBoleano(mexamedescritivo))
        stb.Append(", ")
        stb.Append("examecurva=")
        stb.Append(formatoBoleano(mexamecurva))
        ' The key is the only filter, so it must hold the intended row's id before the call. A 0
        ' left from a fresh object matches no row unless a row has that id.
        stb.Append(" where idexamesapoio=")
        stb.Append(midexamesapoio & ";")
        Dim x As New clsDados
        x.ExecutarComando(stb.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row keyed by midexamesapoio. The properties keep their values afterwards, so a
    ''' later Gravar would write them again as a new row.
    ''' </summary>
    Public Sub Excluir()
        Dim stb As New System.Text.StringBuilder
        stb.Append("Delete From jalnenex.tbexamesapoio ")
        stb.Append(" where idexamesapoio=")
        stb.Append(midexamesapoio & ";")
        Dim x As New clsDados
        x.ExecutarComando(stb.ToString)
    End Sub
    ''' <summary>
    ''' Returns every row that satisfies Campo, Parametro and Valor joined with spaces. For example,
    ''' codigoapoio, like and 'AB%' give where codigoapoio like 'AB%'. Valor goes in as written, so
    ''' text values must carry their own quotes, and the properties are not changed.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String _
                ,                         ByVal Parametro As String _
                ,                         ByVal Valor As String _
                ,                         ByVal tipo As String _
                                          ) As DataSet
        Dim stb As New System.Text.StringBuilder
        Dim strSql As String
        stb.Append("Select * From jalnenex.tbexamesapoio ")
        stb.Append("where " & Campo & " ")
        stb.Append(Parametro & " ")
        stb.Append(Valor)

        strSql = stb.ToString

        Dim ds As DataSet

        Dim x As New clsDados
        ' The DataSet comes from clsDados and is returned to the caller without further
        ' processing.
        ds = x.RetornarDataSet(strSql)
        Return ds

    End Function
    ''' <summary>
    ''' Works like Pesquisar but appends a row cap; for example, pLinhas 10 adds limit 10. Without
    ''' an ORDER BY, the query does not fix which matching rows come back.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String _
                ,                         ByVal Parametro As String _
                ,                         ByVal Valor As String _
                ,                         ByVal tipo As String _
                ,                         ByVal pLinhas As Integer _
                                          ) As DataSet
        Dim stb As New System.Text.StringBuilder
        Dim strSql As String
        stb.Append("Select * From jalnenex.tbexamesapoio ")
        stb.Append("where " & Campo & " ")
        stb.Append(Parametro & " ")
        stb.Append(Valor)
        ' The limit clause follows Valor directly, so Valor must not end with a limit or any
        ' clause that cannot precede one.
        stb.Append(" limit " & pLinhas & " ")

        strSql = stb.ToString

        Dim ds As DataSet

        Dim x As New clsDados
        ds = x.RetornarDataSet(strSql)
        Return ds

    End Function
End Class
