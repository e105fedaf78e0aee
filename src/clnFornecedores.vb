Imports System.Text
''' <summary>
''' Holds one row of the tbfornecedores table in private fields that are exposed through properties,
''' and moves that row to and from the database by building SQL text and passing it to clsDados.
''' buscar and BuscarPorCampo load the fields from the first row returned. gravar inserts a row and
''' editar updates one, both from the current field values, and excluir deletes by idfornecedor.
''' Callers must therefore set idfornecedor, plus every field they want written, before calling the
''' writing methods.
''' </summary>
Public Class clnFornecedores

#Region "Atributos"
    ''' <summary>
    ''' Key of the row. buscar, editar and excluir use it in their WHERE clause, and gravar inserts
    ''' it as the id only when vGerarCodigo is set.
    ''' </summary>
    Private midfornecedor As Integer
    ''' <summary>
    ''' editar and gravar write only the first character of this value. gravar also replaces a first
    ''' character that is not numeric with "1".
    ''' </summary>
    Private mnaturezajuridica As String
    Private mcnpj As String
    Private mcpf As String
    Private minscricaoestadual As String
    Private minscricaomunicipal As String
    Private mnomerazao As String
    Private mnomefantasia As String
    ''' <summary>
    ''' Reaches the SQL text as True or False, the Boolean-to-string conversion of the value.
    ''' </summary>
    Private mtransportadora As Boolean
    Private mcep As String
    Private mlogradouro As String
    Private mbairro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    Private mcidade As String
    Private mcaixapostal As String
    Private mtelefonegeral As String
    Private mtelefonefax As String
    Private mtelefonecelular As String
    Private mprazomedioentrega As Integer
    ''' <summary>
    ''' The three Decimal averages are written with ToString, and any comma is then replaced by a
    ''' dot. Under a comma-decimal culture, 2,5 therefore becomes 2.5 in the statement.
    ''' </summary>
    Private mcomissaomediaconsig As Decimal
    Private mmultamediaatraso As Decimal
    Private mjurosmedioatraso As Decimal
    Private midramoatuacao As Integer
    Private mcodtransportadorapref As Integer
    Private menderecoweb As String
    Private memailgeral As String
    Private mobservacoes As String
    Private mstatus As String
    Private mmotivobloqueio As String
    ''' <summary>
    ''' The four Date fields keep their previous value when the column is null on load. editar and
    ''' gravar always pass them to FormatoDataSql, even when a field still holds the default Date
    ''' value.
    ''' </summary>
    Private mdatabloqueio As Date
    Private mdataatucadastral As Date
    Private musuarioinclusao As Integer
    Private mdatainclusao As Date
    Private musuarioultimaalteracao As Integer
    Private mdataultimaalteracao As Date
    ''' <summary>
    ''' Escaped differently from most text fields: single quotes are removed, not doubled, and
    ''' backslashes are doubled.
    ''' </summary>
    Private msuframa As String
    Private mcodcondicoespgto As Integer
    Private mcodmunibge As String


    ''' <summary>
    ''' Row count of the last lookup made by buscar or BuscarPorCampo. The Integer property below
    ''' converts to and from this Double.
    ''' </summary>
    Private mNumRegistros As Double

#End Region 'Atributos

#Region "Construtores"
    ''' <summary>
    ''' Callers can test this for a value greater than zero to learn whether the last lookup found a
    ''' supplier. BuscarPorCampo leaves it unchanged when it exits early on an empty search value.
    ''' </summary>
    Public Property numregistros() As Integer
        Get
            numregistros = mNumRegistros
        End Get
        Set(ByVal value As Integer)
            mNumRegistros = value
        End Set
    End Property
#End Region 'Construtores

#Region "Propriedades"


    ''' <summary>
    ''' buscar loads this field but BuscarPorCampo does not. gravar strips its single quotes, while
    ''' editar doubles them through TratarTexto.
    ''' </summary>
    Public Property codmunibge() As String
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As String)
            mcodmunibge = value
        End Set
    End Property

    Public Property suframa() As String
        Get
            Return msuframa
        End Get
        Set(ByVal value As String)
            msuframa = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before buscar, editar or excluir, since each uses it alone to pick the row.
    ''' </summary>
    Public Property idfornecedor() As Integer
        Get
            Return midfornecedor
        End Get
        Set(ByVal value As Integer)
            midfornecedor = value
        End Set
    End Property

    Public Property naturezajuridica() As String
        Get
            Return mnaturezajuridica
        End Get
        Set(ByVal value As String)
            mnaturezajuridica = value
        End Set
    End Property

    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(ByVal value As String)
            mcnpj = value
        End Set
    End Property
    Public Property cpf() As String
        Get
            Return mcpf
        End Get
        Set(ByVal value As String)
            mcpf = value
        End Set
    End Property

    Public Property inscricaoestadual() As String
        Get
            Return minscricaoestadual
        End Get
        Set(ByVal value As String)
            minscricaoestadual = value
        End Set
    End Property

    Public Property inscricaomunicipal() As String
        Get
            Return minscricaomunicipal
        End Get
        Set(ByVal value As String)
            minscricaomunicipal = value
        End Set
    End Property

    Public Property nomerazao() As String
        Get
            Return mnomerazao
        End Get
        Set(ByVal value As String)
            mnomerazao = value
        End Set
    End Property

    Public Property nomefantasia() As String
        Get
            Return mnomefantasia
        End Get
        Set(ByVal value As String)
            mnomefantasia = value
        End Set
    End Property

    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property

    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property

    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property

    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property

    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property

    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property

    Public Property cidade() As String
        Get
            Return mcidade
        End Get
        Set(ByVal value As String)
            mcidade = value
        End Set
    End Property

    Public Property caixapostal() As String
        Get
            Return mcaixapostal
        End Get
        Set(ByVal value As String)
            mcaixapostal = value
        End Set
    End Property

    Public Property telefonegeral() As String
        Get
            Return mtelefonegeral
        End Get
        Set(ByVal value As String)
            mtelefonegeral = value
        End Set
    End Property

    Public Property telefonefax() As String
        Get
            Return mtelefonefax
        End Get
        Set(ByVal value As String)
            mtelefonefax = value
        End Set
    End Property

    Public Property telefonecelular() As String
        Get
            Return mtelefonecelular
        End Get
        Set(ByVal value As String)
            mtelefonecelular = value
        End Set
    End Property

    Public Property prazomedioentrega() As Integer
        Get
            Return mprazomedioentrega
        End Get
        Set(ByVal value As Integer)
            mprazomedioentrega = value
        End Set
    End Property

    Public Property comissaomediaconsig() As Decimal
        Get
            Return mcomissaomediaconsig
        End Get
        Set(ByVal value As Decimal)
            mcomissaomediaconsig = value
        End Set
    End Property

    Public Property multamediaatraso() As Decimal
        Get
            Return mmultamediaatraso
        End Get
        Set(ByVal value As Decimal)
            mmultamediaatraso = value
        End Set
    End Property

    Public Property jurosmedioatraso() As Decimal
        Get
            Return mjurosmedioatraso
        End Get
        Set(ByVal value As Decimal)
            mjurosmedioatraso = value
        End Set
    End Property

    Public Property idramoatuacao() As Integer
        Get
            Return midramoatuacao
        End Get
        Set(ByVal value As Integer)
            midramoatuacao = value
        End Set
    End Property

    Public Property codtransportadorapref() As Integer
        Get
            Return mcodtransportadorapref
        End Get
        Set(ByVal value As Integer)
            mcodtransportadorapref = value
        End Set
    End Property

    Public Property enderecoweb() As String
        Get
            Return menderecoweb
        End Get
        Set(ByVal value As String)
            menderecoweb = value
        End Set
    End Property

    Public Property emailgeral() As String
        Get
            Return memailgeral
        End Get
        Set(ByVal value As String)
            memailgeral = value
        End Set
    End Property

    Public Property observacoes() As String
        Get
            Return mobservacoes
        End Get
        Set(ByVal value As String)
            mobservacoes = value
        End Set
    End Property

    Public Property [status]() As String
        Get
            Return mstatus
        End Get
        Set(ByVal value As String)
            mstatus = value
        End Set
    End Property

    Public Property motivobloqueio() As String
        Get
            Return mmotivobloqueio
        End Get
        Set(ByVal value As String)
            mmotivobloqueio = value
        End Set
    End Property

    Public Property databloqueio() As Date
        Get
            Return mdatabloqueio
        End Get
        Set(ByVal value As Date)
            mdatabloqueio = value
        End Set
    End Property

    Public Property dataatucadastral() As Date
        Get
            Return mdataatucadastral
        End Get
        Set(ByVal value As Date)
            mdataatucadastral = value
        End Set
    End Property

    Public Property usuarioinclusao() As Integer
        Get
            Return musuarioinclusao
        End Get
        Set(ByVal value As Integer)
            musuarioinclusao = value
        End Set
    End Property
    Public Property datainclusao() As Date
        Get
            Return mdatainclusao
        End Get
        Set(ByVal value As Date)
            mdatainclusao = value
        End Set
    End Property
    ''' <summary>
    ''' Loaded with CBool from the column and written back as True or False.
    ''' </summary>
    Public Property transportadora() As Boolean
        Get
            Return mtransportadora
        End Get
        Set(ByVal value As Boolean)
            mtransportadora = value
        End Set
    End Property
    Public Property usuarioultimaalteracao() As Integer
        Get
            Return musuarioultimaalteracao
        End Get
        Set(ByVal value As Integer)
            musuarioultimaalteracao = value
        End Set
    End Property

    Public Property dataultimaalteracao() As Date
        Get
            Return mdataultimaalteracao
        End Get
        Set(ByVal value As Date)
            mdataultimaalteracao = value
        End Set
    End Property

    Public Property codcondicoespgto() As Integer
        Get
            Return mcodcondicoespgto
        End Get
        Set(ByVal value As Integer)
            mcodcondicoespgto = value
        End Set
    End Property

#End Region 'Propriedades

#Region "Métodos Públicos"

    'Busca dados do fornecedor
    Public Sub buscar()
        ' buscar loads the supplier whose id is in midfornecedor, overwriting the fields only for
        ' columns that are not null.
        Dim vSql As String
        Dim vDs As DataSet
        Dim Classe As New clsDados

        ' The numeric id is concatenated directly, without quotes, after the schema prefix held in
        ' vNomeEsquema.
        vSql = "select * from " & vNomeEsquema & "tbfornecedores where idfornecedor=" & midfornecedor & ""

        vDs = Classe.RetornarDataSet(vSql)
        ' The count is stored before the row check, so a lookup that finds nothing leaves
        ' numregistros at 0. In that case every other field keeps its previous value.
        numregistros = vDs.Tables(0).Rows.Count
        If vDs.Tables(0).Rows.Count > 0 Then
            ' Each column is copied only when it is not DBNull, so a null column leaves the
            ' earlier value in place. Reusing one instance for several suppliers can therefore
            ' carry old values into the next one.
            If Not IsDBNull(vDs.Tables(0).Rows(0)("idfornecedor")) Then
                idfornecedor = CInt(vDs.Tables(0).Rows(0)("idfornecedor"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("naturezajuridica")) Then
                naturezajuridica = CStr(vDs.Tables(0).Rows(0)("naturezajuridica"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cnpj")) Then
                cnpj = CStr(vDs.Tables(0).Rows(0)("cnpj"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cpf")) Then
                cpf = CStr(vDs.Tables(0).Rows(0)("cpf"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("inscricaoestadual")) Then
                inscricaoestadual = CStr(vDs.Tables(0).Rows(0)("inscricaoestadual"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("inscricaomunicipal")) Then
                inscricaomunicipal = CStr(vDs.Tables(0).Rows(0)("inscricaomunicipal"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("nomerazao")) Then
                nomerazao = CStr(vDs.Tables(0).Rows(0)("nomerazao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("nomefantasia")) Then
                nomefantasia = CStr(vDs.Tables(0).Rows(0)("nomefantasia"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cep")) Then
                cep = CStr(vDs.Tables(0).Rows(0)("cep"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("logradouro")) Then
                logradouro = CStr(vDs.Tables(0).Rows(0)("logradouro"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("bairro")) Then
                bairro = CStr(vDs.Tables(0).Rows(0)("bairro"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("numero")) Then
                numero = CStr(vDs.Tables(0).Rows(0)("numero"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("complemento")) Then
                complemento = CStr(vDs.Tables(0).Rows(0)("complemento"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("uf")) Then
                uf = CStr(vDs.Tables(0).Rows(0)("uf"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cidade")) Then
                cidade = CStr(vDs.Tables(0).Rows(0)("cidade"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("caixapostal")) Then
                caixapostal = CStr(vDs.Tables(0).Rows(0)("caixapostal"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonegeral")) Then
                telefonegeral = CStr(vDs.Tables(0).Rows(0)("telefonegeral"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonefax")) Then
                telefonefax = CStr(vDs.Tables(0).Rows(0)("telefonefax"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonecelular")) Then
                telefonecelular = CStr(vDs.Tables(0).Rows(0)("telefonecelular"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("prazomedioentrega")) Then
                prazomedioentrega = CInt(vDs.Tables(0).Rows(0)("prazomedioentrega"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("comissaomediaconsig")) Then
                comissaomediaconsig = CDec(vDs.Tables(0).Rows(0)("comissaomediaconsig"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("multamediaatraso")) Then
                multamediaatraso = CDec(vDs.Tables(0).Rows(0)("multamediaatraso"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("jurosmedioatraso")) Then
                jurosmedioatraso = CDec(vDs.Tables(0).Rows(0)("jurosmedioatraso"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("idramoatuacao")) Then
                idramoatuacao = CInt(vDs.Tables(0).Rows(0)("idramoatuacao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("codtransportadorapref")) Then
                codtransportadorapref = CInt(vDs.Tables(0).Rows(0)("codtransportadorapref"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("enderecoweb")) Then
                enderecoweb = CStr(vDs.Tables(0).Rows(0)("enderecoweb"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("emailgeral")) Then
                emailgeral = CStr(vDs.Tables(0).Rows(0)("emailgeral"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("observacoes")) Then
                observacoes = CStr(vDs.Tables(0).Rows(0)("observacoes"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("status")) Then
                [status] = CStr(vDs.Tables(0).Rows(0)("status"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("motivobloqueio")) Then
                motivobloqueio = CStr(vDs.Tables(0).Rows(0)("motivobloqueio"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("codcondicoespgto")) Then
                codcondicoespgto = CInt(vDs.Tables(0).Rows(0)("codcondicoespgto"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("transportadora")) Then
                transportadora = CBool(vDs.Tables(0).Rows(0)("transportadora"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("usuarioinclusao")) Then
                usuarioinclusao = CInt(vDs.Tables(0).Rows(0)("usuarioinclusao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("codmunibge")) Then
                codmunibge = CStr(vDs.Tables(0).Rows(0)("codmunibge"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("usuarioultimaalteracao")) Then
                usuarioultimaalteracao = CInt(vDs.Tables(0).Rows(0)("usuarioultimaalteracao"))
            End If
            ' Dates are tested with ToString <> "" rather than IsDBNull. DBNull.ToString returns
            ' an empty string, so null dates are skipped the same way as the other null columns.
            If vDs.Tables(0).Rows(0)("databloqueio").ToString <> "" Then
                databloqueio = CDate(vDs.Tables(0).Rows(0)("databloqueio"))
            End If
            If vDs.Tables(0).Rows(0)("dataatucadastral").ToString <> "" Then
                dataatucadastral = CDate(vDs.Tables(0).Rows(0)("dataatucadastral"))
            End If
            If vDs.Tables(0).Rows(0)("datainclusao").ToString <> "" Then
                datainclusao = CDate(vDs.Tables(0).Rows(0)("datainclusao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("suframa")) Then
                suframa = CStr(vDs.Tables(0).Rows(0)("suframa"))
            End If
            If vDs.Tables(0).Rows(0)("dataultimaalteracao").ToString <> "" Then
                dataultimaalteracao = CDate(vDs.Tables(0).Rows(0)("dataultimaalteracao"))
            End If
            ' Assigns the same count already stored before the row check.
            numregistros = vDs.Tables(0).Rows.Count
        End If
    End Sub

    'Retorna o maior codigo de fornecedor cadastrado (1 se nao houver)
    Public Function buscarcod() As Integer
        Dim vSql As String
        Dim vId As Integer
        Dim Classe As New clsDados

        ' Sorting descending with limit 1 returns the highest idfornecedor. This query uses a
        ' fixed schema prefix instead of vNomeEsquema.
        vSql = "Select idfornecedor From jalnenex.tbfornecedores order by idfornecedor desc limit 1"

        vId = Classe.RetornarIdNumerico(vSql)
        ' A result of 0 becomes 1. With ids 3, 7 and 12 in the table the function returns 12, and
        ' with 0 it returns 1.
        If vId = 0 Then
            vId = 1
        End If
        Return vId
    End Function

    'Edição do fornecedor
    Public Sub editar()
        Dim vSql As New StringBuilder
        ' Decimal.ToString uses the current culture, so the decimal separator may be a comma at
        ' this point.
        Dim vMedcomissao As String = mcomissaomediaconsig.ToString
        Dim vMedMulta As String = mmultamediaatraso.ToString
        Dim vMedJuros As String = mjurosmedioatraso.ToString

        'Replace virgulas para pontos
        vMedcomissao = Replace(vMedcomissao, ",", ".")
        ' Only the comma is replaced, so a value such as 1.234,5 from a culture that uses dot
        ' grouping would become 1.234.5.
        vMedMulta = Replace(vMedMulta, ",", ".")
        vMedJuros = Replace(vMedJuros, ",", ".")

        vSql.Append("update " & vNomeEsquema & "tbfornecedores ")
        vSql.Append("set ")
        vSql.Append(" naturezajuridica='")
        ' Mid keeps only the first character, so "2 - Pessoa Juridica" is stored as "2". Unlike
        ' gravar, no numeric check is made here.
        vSql.Append(TratarTexto(Mid(mnaturezajuridica, 1, 1)))
        vSql.Append("', cnpj='")
        vSql.Append(TratarTexto(mcnpj))
        vSql.Append("', cpf='")
        vSql.Append(TratarTexto(mcpf))
        vSql.Append("', inscricaoestadual='")
        vSql.Append(TratarTexto(minscricaoestadual))
        vSql.Append("', inscricaomunicipal='")
        vSql.Append(TratarTexto(minscricaomunicipal))
        vSql.Append("', nomerazao='")
        vSql.Append(TratarTexto(mnomerazao))
        vSql.Append("', nomefantasia='")
        vSql.Append(TratarTexto(mnomefantasia))
        vSql.Append("', cep='")
        vSql.Append(TratarTexto(mcep))
        vSql.Append("', logradouro='")
        vSql.Append(TratarTexto(mlogradouro))
        vSql.Append("', bairro='")
        vSql.Append(TratarTexto(mbairro))
        vSql.Append("', numero='")
        vSql.Append(TratarTexto(mnumero))
        vSql.Append("', complemento='")
        vSql.Append(TratarTexto(mcomplemento))
        vSql.Append("', uf='")
        vSql.Append(TratarTexto(muf))
        vSql.Append("', cidade='")
        vSql.Append(TratarTexto(mcidade))
        vSql.Append("', caixapostal='")
        vSql.Append(TratarTexto(mcaixapostal))
        vSql.Append("', telefonegeral='")
        vSql.Append(TratarTexto(mtelefonegeral))
        vSql.Append("', telefonefax='")
        vSql.Append(TratarTexto(mtelefonefax))
        vSql.Append("', telefonecelular='")
        vSql.Append(TratarTexto(mtelefonecelular))
        vSql.Append("', codmunibge='")
        vSql.Append(TratarTexto(mcodmunibge))
        vSql.Append("', prazomedioentrega=")
        ' Integer and Decimal values are written without quotes, straight into the SET list.
        vSql.Append(mprazomedioentrega)
        vSql.Append(", comissaomediaconsig=")
        vSql.Append(vMedcomissao)
        vSql.Append(", multamediaatraso=")
        vSql.Append(vMedMulta)
        vSql.Append(", jurosmedioatraso=")
        vSql.Append(vMedJuros)
        vSql.Append(", idramoatuacao=")
        vSql.Append(midramoatuacao)
        vSql.Append(", codtransportadorapref=")
        vSql.Append(mcodtransportadorapref)
        vSql.Append(", codcondicoespgto=")
        vSql.Append(mcodcondicoespgto)
        vSql.Append(", enderecoweb='")
        vSql.Append(TratarTexto(menderecoweb))
        vSql.Append("', emailgeral='")
        vSql.Append(TratarTexto(memailgeral))
        vSql.Append("', observacoes='")
        vSql.Append(TratarTexto(mobservacoes))
        vSql.Append("', status='")
        vSql.Append(TratarTexto(mstatus))
        vSql.Append("', motivobloqueio='")
        vSql.Append(TratarTexto(mmotivobloqueio))
        vSql.Append("', databloqueio=")
        ' The text returned by FormatoDataSql is appended as is, with no quotes added here.
        vSql.Append(FormatoDataSql(mdatabloqueio))
        vSql.Append(", dataatucadastral=")
        vSql.Append(FormatoDataSql(mdataatucadastral))
        vSql.Append(", usuarioinclusao=")
        vSql.Append(musuarioinclusao)
        vSql.Append(", datainclusao=")
        vSql.Append(FormatoDataSql(mdatainclusao))
        vSql.Append(", usuarioultimaalteracao=")
        vSql.Append(musuarioultimaalteracao)
        vSql.Append(", transportadora=")
        ' StringBuilder.Append(Boolean) writes the text True or False.
        vSql.Append(mtransportadora)
        vSql.Append(", ")
        vSql.Append("suframa='")
        ' suframa loses its single quotes instead of having them doubled, so 12'34 is stored as
        ' 1234.
        vSql.Append(Replace(Replace(msuframa, "\", "\\"), "'", ""))
        vSql.Append("', dataultimaalteracao=")
        vSql.Append(FormatoDataSql(mdataultimaalteracao))
        vSql.Append("")
        vSql.Append(" where idfornecedor = ")
        ' Every column is overwritten, including datainclusao and usuarioinclusao. The instance
        ' must therefore hold the stored values, for example from a prior buscar, or those columns
        ' receive whatever the fields contain.
        vSql.Append(midfornecedor & ";")

        Dim Classe As New clsDados

        Classe.ExecutarComando(vSql.ToString)
    End Sub

    'Exclui um fornecedor
    Public Sub excluir()
        Dim vSql As New StringBuilder

        ' excluir deletes every row whose idfornecedor matches midfornecedor. If the id was never
        ' set, 0 is used.
        vSql.Append("delete from " & vNomeEsquema & "tbfornecedores ")
        vSql.Append("where idfornecedor=")
        vSql.Append(midfornecedor)

        Dim Classe As New clsDados

        Classe.ExecutarComando(vSql.ToString)
    End Sub

    'Grava um novo fornecedor
    Public Sub gravar()
        Dim vSql As New StringBuilder
        Dim vMedcomissao As String = mcomissaomediaconsig.ToString
        Dim vMedMulta As String = mmultamediaatraso.ToString
        Dim vMedJuros As String = mjurosmedioatraso.ToString
        ' If() turns Nothing into an empty string, so a supplier with only a CPF or only a CNPJ
        ' still produces '' for the other column.
        Dim vCPF As String = If(mcpf, "")
        Dim vCNPJ As String = If(mcnpj, "")
        Dim vNaturezaJur As String = If(mnaturezajuridica, "")

        'Replace virgulas para pontos
        vMedcomissao = Replace(vMedcomissao, ",", ".")
        vMedMulta = Replace(vMedMulta, ",", ".")
        vMedJuros = Replace(vMedJuros, ",", ".")
        ' Trace: "2 - Juridica" becomes "2" and is kept. "F" is not numeric and becomes "1".
        ' Nothing becomes "" and, since IsNumeric("") is False, also becomes "1".
        vNaturezaJur = Mid(vNaturezaJur, 1, 1)
        If Not IsNumeric(vNaturezaJur) Then
            vNaturezaJur = "1"
        End If
        vSql.Append("insert into " & vNomeEsquema & "tbfornecedores ")
        vSql.Append(" (")
        ' The id column is listed only when vGerarCodigo is set. The matching value is added under
        ' the same condition in the VALUES list, and the two must stay in step or the column and
        ' value counts differ.
        If vGerarCodigo Then vSql.Append("idfornecedor, ")
        vSql.Append("naturezajuridica, ")
        vSql.Append("cnpj, ")
        vSql.Append("cpf, ")
        vSql.Append("inscricaoestadual, ")
        vSql.Append("inscricaomunicipal, ")
        vSql.Append("nomerazao, ")
        vSql.Append("nomefantasia, ")
        vSql.Append("cep, ")
        vSql.Append("logradouro, ")
        vSql.Append("bairro, ")
        vSql.Append("numero, ")
        vSql.Append("complemento, ")
        vSql.Append("uf, ")
        vSql.Append("cidade, ")
        vSql.Append("caixapostal, ")
        vSql.Append("telefonegeral, ")
        vSql.Append("telefonefax, ")
        vSql.Append("telefonecelular, ")
        vSql.Append("codmunibge, ")
        vSql.Append("prazomedioentrega, ")
        vSql.Append("comissaomediaconsig, ")
        vSql.Append("multamediaatraso, ")
        vSql.Append("jurosmedioatraso, ")
        vSql.Append("idramoatuacao, ")
        vSql.Append("codtransportadorapref, ")
        vSql.Append("codcondicoespgto, ")
        vSql.Append("enderecoweb, ")
        vSql.Append("emailgeral, ")
        vSql.Append("observacoes, ")
        vSql.Append("status, ")
        vSql.Append("motivobloqueio, ")
        vSql.Append("databloqueio, ")
        vSql.Append("dataatucadastral, ")
        vSql.Append("usuarioinclusao, ")
        vSql.Append("transportadora, ")
        vSql.Append("datainclusao, ")
        vSql.Append("usuarioultimaalteracao, ")
        vSql.Append("suframa, ")
        vSql.Append("dataultimaalteracao")

        vSql.Append(") ")
        vSql.Append(" values (")
        ' Pairs with the conditional id column above. When the flag is off, the id is left for the
        ' database to supply.
        If vGerarCodigo Then vSql.Append(midfornecedor & ",")
        ' vNaturezaJur already has one character, which the check above makes numeric, so it is
        ' quoted without TratarTexto.
        vSql.Append(" '" & vNaturezaJur & "'")
        vSql.Append(", '" & TratarTexto(vCNPJ) & "'")
        vSql.Append(", '" & TratarTexto(vCPF) & "'")
        vSql.Append(", '" & TratarTexto(minscricaoestadual) & "'")
        vSql.Append(", '" & TratarTexto(minscricaomunicipal) & "'")
        vSql.Append(", '" & TratarTexto(mnomerazao) & "'")
        vSql.Append(", '" & TratarTexto(mnomefantasia) & "'")
        vSql.Append(", '" & TratarTexto(mcep) & "'")
        vSql.Append(", '" & TratarTexto(mlogradouro) & "'")
        vSql.Append(", '" & TratarTexto(mbairro) & "'")
        vSql.Append(", '" & TratarTexto(mnumero) & "'")
        vSql.Append(", '" & TratarTexto(mcomplemento) & "'")
        vSql.Append(", '" & TratarTexto(muf) & "'")
        vSql.Append(", '" & TratarTexto(mcidade) & "'")
        vSql.Append(", '" & TratarTexto(mcaixapostal) & "'")
        vSql.Append(", '" & TratarTexto(mtelefonegeral) & "'")
        vSql.Append(", '" & TratarTexto(mtelefonefax) & "'")
        vSql.Append(", '" & TratarTexto(mtelefonecelular) & "'")
        vSql.Append(", ")
        ' codmunibge loses its single quotes here. editar instead doubles them through
        ' TratarTexto.
        vSql.Append("'" & Replace(Replace(mcodmunibge, "\", "\\"), "'", "") & "'")
        vSql.Append(", " & mprazomedioentrega & "")
        vSql.Append(", " & vMedcomissao & "")
        vSql.Append(", " & vMedMulta & "")
        vSql.Append(", " & vMedJuros & "")
        vSql.Append(", " & midramoatuacao & "")
        vSql.Append(", " & mcodtransportadorapref & "")
        vSql.Append(", " & mcodcondicoespgto & "")
        vSql.Append(", '" & TratarTexto(menderecoweb) & "'")
        vSql.Append(", '" & TratarTexto(memailgeral) & "'")
        vSql.Append(", '" & TratarTexto(mobservacoes) & "'")
        vSql.Append(", '" & TratarTexto(mstatus) & "'")
        vSql.Append(", '" & TratarTexto(mmotivobloqueio) & "'")
        vSql.Append(", " & FormatoDataSql(mdatabloqueio) & "")
        vSql.Append(", " & FormatoDataSql(mdataatucadastral) & "")
        vSql.Append(", " & musuarioinclusao & "")
        ' Concatenating a Boolean gives True or False in the statement.
        vSql.Append(", " & mtransportadora & "")
        vSql.Append(", " & FormatoDataSql(mdatainclusao) & "")
        vSql.Append(", " & musuarioultimaalteracao & "")
        vSql.Append(", ")
        vSql.Append("'" & Replace(Replace(msuframa, "\", "\\"), "'", "") & "'")
        vSql.Append(", " & FormatoDataSql(mdataultimaalteracao) & "")
        ' The statement ends with a semicolon and is run through clsDados.ExecutarComando; nothing
        ' is returned to the caller.
        vSql.Append(");")
        Dim Classe As New clsDados

        Classe.ExecutarComando(vSql.ToString)
    End Sub

    'Pesquisa dados do fornecedor
    Public Function pesquisar(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim vSql As New StringBuilder

        ' campo, parametro and valor are inserted verbatim, so valor must carry its own quotes.
        ' For example, campo "nomerazao", parametro "like" and valor "'%abc%'" produce the clause
        ' where nomerazao like '%abc%'. The WHERE is always emitted, so campo must not be empty.
        vSql.Append("select * from " & vNomeEsquema & "tbfornecedores ")
        vSql.Append("where " & campo & " ")
        vSql.Append(parametro & " ")
        vSql.Append(valor)

        Dim sql As String = vSql.ToString

        'Processando a consulta
        Dim vDs As DataSet
        Dim Classe As New clsDados
        vDs = Classe.RetornarDataSet(vSql.ToString)
        Return vDs
    End Function

    ''Pesquisa dados do fornecedor
    Public Function pesquisarGrid(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim vSql As New StringBuilder

        ' Returns only the four columns needed for a list. When campo is blank the WHERE clause is
        ' left out and every supplier is returned.
        vSql.Append("select idfornecedor, NomeRazao, CPF, CNPJ from " & vNomeEsquema & "tbfornecedores ")
        ' campo must not be Nothing, since Trim is called on it before any check.
        If campo.Trim <> "" Then
            vSql.Append("where " & campo & " ")
            vSql.Append(parametro & " ")
            vSql.Append(valor)
        End If
        Dim sql As String = vSql.ToString

        'Processando a consulta
        Dim vDs As DataSet
        Dim Classe As New clsDados
        vDs = Classe.RetornarDataSet(vSql.ToString)
        Return vDs
    End Function
    ''Pesquisa dados do fornecedor
    Public Function pesquisarGridPg(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As DataSet
        Dim vSql As New StringBuilder
        Dim vPosicao As Integer = 0
        Dim vPgAnt As Integer = 0

        'Monta paginadao e campos
        If pPagina = 1 Then
            vPgAnt = 0
        Else
            vPgAnt = pPagina - 1
        End If
        vPosicao = vPgAnt * pRegistrosPorPagina

        ' Adds an empty nomeresponsavel column so the result carries that column as well.
        vSql.Append("select idfornecedor, NomeRazao, CPF, CNPJ, '' as nomeresponsavel from " & vNomeEsquema & "tbfornecedores ")
        If campo.Trim <> "" Then
            vSql.Append("where " & campo & " ")
            vSql.Append(parametro & " ")
            vSql.Append(valor)
        End If
        ' Page 0 gives vPgAnt = -1 and a negative offset, which is clamped to 0. Page 0 therefore
        ' returns the same rows as page 1.
        If vPosicao < 0 Then vPosicao = 0
        ' Uses the LIMIT offset, count form, so page 3 of 20 becomes limit 40, 20.
        vSql.Append(" limit  " & vPosicao & ", " & pRegistrosPorPagina & "; ")
        Dim sql As String = vSql.ToString

        'Processando a consulta
        Dim vDs As DataSet
        Dim Classe As New clsDados


        vDs = Classe.RetornarDataSet(vSql.ToString)
        Return vDs
    End Function

    ''Pesquisa dados do fornecedor
    Public Function pesquisarGridPgNumRegistros(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String, ByVal pRegistrosPorPagina As Integer, ByVal pPagina As Integer) As Integer
        Dim vSql As New StringBuilder
        Dim vPosicao As Integer = 0

        'Monta paginadao e campos
        vSql.Append("select count(idfornecedor) as qtdregistros from " & vNomeEsquema & "tbfornecedores ")
        If campo.Trim <> "" Then
            vSql.Append("where " & campo & " ")
            vSql.Append(parametro & " ")
            vSql.Append(valor)
        End If

        Dim sql As String = vSql.ToString

        'Processando a consulta
        Dim vDs As DataSet
        Dim Classe As New clsDados
        vDs = Classe.RetornarDataSet(vSql.ToString)
        If vDs.Tables(0).Rows.Count > 0 Then
            ' Reads the single count value from the first cell. vPosicao is reused as the count
            ' and stays 0 if no row comes back.
            vPosicao = CInt(vDs.Tables(0).Rows(0)(0))
        End If

        Return vPosicao
    End Function

#End Region 'Métodos Públicos
    'Busca fornecedor por qualquer campo
    Public Sub BuscarPorCampo(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vSql As String
        ' A Nothing or empty search value ends the method before any query. numregistros and all
        ' fields then keep their previous values.
        If ValorAProcurar Is Nothing OrElse ValorAProcurar.ToString = "" Then Exit Sub
        Dim TipoDado As Type = ValorAProcurar.GetType
        'Montando o select
        If TipoDado.ToString = "System.String" Or TipoDado.ToString = "System.Char" Then
            ' The value is wrapped in quotes and any doubled quotes are collapsed, then the outer
            ' pair is removed. So abc stays abc, 'x' becomes x, and O''Brien becomes O'Brien
            ' before TratarTexto doubles its quotes again. A lone ' collapses to '' and ends as an
            ' empty string.
            Dim vValor As String = Replace("'" & CStr(ValorAProcurar) & "'", "''", "'")
            If vValor.Length >= 2 AndAlso vValor.StartsWith("'") AndAlso vValor.EndsWith("'") Then
                vValor = vValor.Substring(1, vValor.Length - 2)
            End If
            ' Campo is inserted verbatim as a column name. This query and the one below use a
            ' fixed schema prefix instead of vNomeEsquema.
            vSql = "Select * From jalnenex.tbfornecedores Where " & Campo & "='" & TratarTexto(vValor) & "'"
        Else
            ' Non-string values are concatenated with VB's default string conversion and no
            ' quotes, so numeric ids such as 42 give =42.
            vSql = "Select * From jalnenex.tbfornecedores Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim vDs As DataSet
        Dim Classe As New clsDados
        vDs = Classe.RetornarDataSet(vSql)
        ' Unlike buscar, the count is stored only once, before the row check; zero rows leave the
        ' fields untouched.
        numregistros = vDs.Tables(0).Rows.Count
        If numregistros > 0 Then
            ' Uses the same null-skipping copy as buscar, except that codmunibge and suframa are
            ' not read here. Those two keep whatever value the instance already had.
            If Not IsDBNull(vDs.Tables(0).Rows(0)("idfornecedor")) Then
                idfornecedor = CInt(vDs.Tables(0).Rows(0)("idfornecedor"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("naturezajuridica")) Then
                naturezajuridica = CStr(vDs.Tables(0).Rows(0)("naturezajuridica"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cnpj")) Then
                cnpj = CStr(vDs.Tables(0).Rows(0)("cnpj"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cpf")) Then
                cpf = CStr(vDs.Tables(0).Rows(0)("cpf"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("inscricaoestadual")) Then
                inscricaoestadual = CStr(vDs.Tables(0).Rows(0)("inscricaoestadual"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("inscricaomunicipal")) Then
                inscricaomunicipal = CStr(vDs.Tables(0).Rows(0)("inscricaomunicipal"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("nomerazao")) Then
                nomerazao = CStr(vDs.Tables(0).Rows(0)("nomerazao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("nomefantasia")) Then
                nomefantasia = CStr(vDs.Tables(0).Rows(0)("nomefantasia"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cep")) Then
                cep = CStr(vDs.Tables(0).Rows(0)("cep"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("logradouro")) Then
                logradouro = CStr(vDs.Tables(0).Rows(0)("logradouro"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("bairro")) Then
                bairro = CStr(vDs.Tables(0).Rows(0)("bairro"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("numero")) Then
                numero = CStr(vDs.Tables(0).Rows(0)("numero"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("complemento")) Then
                complemento = CStr(vDs.Tables(0).Rows(0)("complemento"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("uf")) Then
                uf = CStr(vDs.Tables(0).Rows(0)("uf"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("cidade")) Then
                cidade = CStr(vDs.Tables(0).Rows(0)("cidade"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("caixapostal")) Then
                caixapostal = CStr(vDs.Tables(0).Rows(0)("caixapostal"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonegeral")) Then
                telefonegeral = CStr(vDs.Tables(0).Rows(0)("telefonegeral"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonefax")) Then
                telefonefax = CStr(vDs.Tables(0).Rows(0)("telefonefax"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("telefonecelular")) Then
                telefonecelular = CStr(vDs.Tables(0).Rows(0)("telefonecelular"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("prazomedioentrega")) Then
                prazomedioentrega = CInt(vDs.Tables(0).Rows(0)("prazomedioentrega"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("comissaomediaconsig")) Then
                comissaomediaconsig = CDec(vDs.Tables(0).Rows(0)("comissaomediaconsig"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("multamediaatraso")) Then
                multamediaatraso = CDec(vDs.Tables(0).Rows(0)("multamediaatraso"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("jurosmedioatraso")) Then
                jurosmedioatraso = CDec(vDs.Tables(0).Rows(0)("jurosmedioatraso"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("idramoatuacao")) Then
                idramoatuacao = CInt(vDs.Tables(0).Rows(0)("idramoatuacao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("codtransportadorapref")) Then
                codtransportadorapref = CInt(vDs.Tables(0).Rows(0)("codtransportadorapref"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("enderecoweb")) Then
                enderecoweb = CStr(vDs.Tables(0).Rows(0)("enderecoweb"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("emailgeral")) Then
                emailgeral = CStr(vDs.Tables(0).Rows(0)("emailgeral"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("observacoes")) Then
                observacoes = CStr(vDs.Tables(0).Rows(0)("observacoes"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("status")) Then
                [status] = CStr(vDs.Tables(0).Rows(0)("status"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("motivobloqueio")) Then
                motivobloqueio = CStr(vDs.Tables(0).Rows(0)("motivobloqueio"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("codcondicoespgto")) Then
                codcondicoespgto = CInt(vDs.Tables(0).Rows(0)("codcondicoespgto"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("transportadora")) Then
                transportadora = CBool(vDs.Tables(0).Rows(0)("transportadora"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("usuarioinclusao")) Then
                usuarioinclusao = CInt(vDs.Tables(0).Rows(0)("usuarioinclusao"))
            End If
            If Not IsDBNull(vDs.Tables(0).Rows(0)("usuarioultimaalteracao")) Then
                usuarioultimaalteracao = CInt(vDs.Tables(0).Rows(0)("usuarioultimaalteracao"))
            End If
            ' Null dates are skipped because DBNull.ToString returns an empty string.
            If vDs.Tables(0).Rows(0)("databloqueio").ToString <> "" Then
                databloqueio = CDate(vDs.Tables(0).Rows(0)("databloqueio"))
            End If
            If vDs.Tables(0).Rows(0)("dataatucadastral").ToString <> "" Then
                dataatucadastral = CDate(vDs.Tables(0).Rows(0)("dataatucadastral"))
            End If
            If vDs.Tables(0).Rows(0)("datainclusao").ToString <> "" Then
                datainclusao = CDate(vDs.Tables(0).Rows(0)("datainclusao"))
            End If
            If vDs.Tables(0).Rows(0)("dataultimaalteracao").ToString <> "" Then
                dataultimaalteracao = CDate(vDs.Tables(0).Rows(0)("dataultimaalteracao"))
            End If
        End If
    End Sub

    'Escapa barras e aspas simples de um texto para uso em comandos SQL
    Private Function TratarTexto(ByVal pTexto As String) As String
        ' Backslashes are doubled and single quotes are doubled. For example, O'Brien becomes
        ' O''Brien and a\b becomes a\\b. The two replacements act on different characters, so
        ' neither undoes the other.
        Return Replace(Replace(pTexto, "\", "\\"), "'", "''")
    End Function

End Class
