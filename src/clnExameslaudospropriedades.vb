' Carries the values of one row of tbexameslaudospropriedades as plain get/set properties. Each
' property is backed by a private field that keeps its type's default (0, 0.0 or Nothing) until it
' is assigned. No property validates its value or updates another, so keeping pairs consistent is
' left to the callers: menorlinha against maiorlinhaP, for example, or usaformula against formula.
' Three query methods read the same table through a new clsDados each time. BuscarCod looks up the
' largest idexamelaudopropriedade, and BuscarOrdem and BuscarLinha look up the largest
' ordemimpressao or linha within one idexamelaudo. None of these methods reads or writes the
' properties, so they can be called on any instance in any order.
Partial Public Class clnExameslaudospropriedades

    ''' <summary>
    ''' Key of the row. BuscarCod reads the largest stored value of this column from the table,
    ''' never this field, so setting it has no effect on that lookup.
    ''' </summary>
    Private midexamelaudopropriedade As Integer
    Public Property idexamelaudopropriedade() As Integer
        Get
            Return midexamelaudopropriedade
        End Get
        Set(ByVal value As Integer)
            midexamelaudopropriedade = value
        End Set
    End Property


    ''' <summary>
    ''' Groups property rows under their parent. BuscarOrdem and BuscarLinha take this kind of id as
    ''' a string argument rather than reading this field, so the caller must pass it in explicitly.
    ''' </summary>
    Private midexamelaudo As Integer
    Public Property idexamelaudo() As Integer
        Get
            Return midexamelaudo
        End Get
        Set(ByVal value As Integer)
            midexamelaudo = value
        End Set
    End Property


    ''' <summary>
    ''' A plain integer with no range check. BuscarOrdem returns the current maximum of this column
    ''' for one parent, so a caller placing an entry after the others has to do the increment
    ''' itself.
    ''' </summary>
    Private mordemimpressao As Integer
    Public Property ordemimpressao() As Integer
        Get
            Return mordemimpressao
        End Get
        Set(ByVal value As Integer)
            mordemimpressao = value
        End Set
    End Property

    ''' <summary>
    ''' A Double, unlike the Integer row fields, so a fractional position such as 2.5 is kept
    ''' exactly as assigned.
    ''' </summary>
    Private mcoluna As Double
    Public Property coluna() As Double
        Get
            Return mcoluna
        End Get
        Set(ByVal value As Double)
            mcoluna = value
        End Set
    End Property

    ''' <summary>
    ''' imprimir, editar, grafico and obrigatorio are Integer rather than Boolean, so any integer is
    ''' accepted, and the class itself never interprets them.
    ''' </summary>
    Private mimprimir As Integer
    Public Property imprimir() As Integer
        Get
            Return mimprimir
        End Get
        Set(ByVal value As Integer)
            mimprimir = value
        End Set
    End Property

    Private meditar As Integer
    Public Property editar() As Integer
        Get
            Return meditar
        End Get
        Set(ByVal value As Integer)
            meditar = value
        End Set
    End Property

    Private mgrafico As Integer
    Public Property grafico() As Integer
        Get
            Return mgrafico
        End Get
        Set(ByVal value As Integer)
            mgrafico = value
        End Set
    End Property

    Private mobrigatorio As Integer
    Public Property obrigatorio() As Integer
        Get
            Return mobrigatorio
        End Get
        Set(ByVal value As Integer)
            mobrigatorio = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until assigned. None of the string properties here is trimmed or checked for
    ''' empty text.
    ''' </summary>
    Private mdescricao As String
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property


    ''' <summary>
    ''' The descricao, dado, referencia and formula groups each have separate negrito, italico and
    ''' sublinhado integers plus an alinhamento value. All of them are independent of each other and
    ''' of the font name, color and size fields further down.
    ''' </summary>
    Private mfontedescricaonegrito As Integer
    Public Property fontedescricaonegrito() As Integer
        Get
            Return mfontedescricaonegrito
        End Get
        Set(ByVal value As Integer)
            mfontedescricaonegrito = value
        End Set
    End Property


    Private mfontedescricaoitalico As Integer
    Public Property fontedescricaoitalico() As Integer
        Get
            Return mfontedescricaoitalico
        End Get
        Set(ByVal value As Integer)
            mfontedescricaoitalico = value
        End Set
    End Property

    Private mfontedescricaosublinhado As Integer
    Public Property fontedescricaosublinhado() As Integer
        Get
            Return mfontedescricaosublinhado
        End Get
        Set(ByVal value As Integer)
            mfontedescricaosublinhado = value
        End Set
    End Property


    Private malinhamentodescricao As Integer
    Public Property alinhamentodescricao() As Integer
        Get
            Return malinhamentodescricao
        End Get
        Set(ByVal value As Integer)
            malinhamentodescricao = value
        End Set
    End Property

    ''' <summary>
    ''' tipo and tipodado are two separate integers, and no relation between them is checked.
    ''' </summary>
    Private mtipo As Integer
    Public Property tipo() As Integer
        Get
            Return mtipo
        End Get
        Set(ByVal value As Integer)
            mtipo = value
        End Set
    End Property

    Private mtipodado As Integer
    Public Property tipodado() As Integer
        Get
            Return mtipodado
        End Get
        Set(ByVal value As Integer)
            mtipodado = value
        End Set
    End Property

    ''' <summary>
    ''' A Double like coluna, so a fractional value is stored as given.
    ''' </summary>
    Private mtamanho As Double
    Public Property tamanho() As Double
        Get
            Return mtamanho
        End Get
        Set(ByVal value As Double)
            mtamanho = value
        End Set
    End Property

    ''' <summary>
    ''' Free text whose format is not parsed or validated here.
    ''' </summary>
    Private mopcoesedicao As String
    Public Property opcoesedicao() As String
        Get
            Return mopcoesedicao
        End Get
        Set(ByVal value As String)
            mopcoesedicao = value
        End Set
    End Property

    Private mdadopadrao As String
    Public Property dadopadrao() As String
        Get
            Return mdadopadrao
        End Get
        Set(ByVal value As String)
            mdadopadrao = value
        End Set
    End Property


    Private mabrev As String
    Public Property abrev() As String
        Get
            Return mabrev
        End Get
        Set(ByVal value As String)
            mabrev = value
        End Set
    End Property

    ''' <summary>
    ''' This is one of three unit ids, along with idunidade and idunidaderesultformula. Each is set
    ''' on its own, so they may hold different values.
    ''' </summary>
    Private midunidadedadopadrao As Integer
    Public Property idunidadedadopadrao() As Integer
        Get
            Return midunidadedadopadrao
        End Get
        Set(ByVal value As Integer)
            midunidadedadopadrao = value
        End Set
    End Property

    Private mresultadofolha As String
    Public Property resultadofolha() As String
        Get
            Return mresultadofolha
        End Get
        Set(ByVal value As String)
            mresultadofolha = value
        End Set
    End Property

    ''' <summary>
    ''' Kept beside resultadofolha as a separate string, and assigning one does not change the
    ''' other.
    ''' </summary>
    Private mresultadofolhartf As String
    Public Property resultadofolhartf() As String
        Get
            Return mresultadofolhartf
        End Get
        Set(ByVal value As String)
            mresultadofolhartf = value
        End Set
    End Property

    Private midunidade As Integer
    Public Property idunidade() As Integer
        Get
            Return midunidade
        End Get
        Set(ByVal value As Integer)
            midunidade = value
        End Set
    End Property


    Private mfontedadonegrito As Integer
    Public Property fontedadonegrito() As Integer
        Get
            Return mfontedadonegrito
        End Get
        Set(ByVal value As Integer)
            mfontedadonegrito = value
        End Set
    End Property

    Private mfontedadoitalico As Integer
    Public Property fontedadoitalico() As Integer
        Get
            Return mfontedadoitalico
        End Get
        Set(ByVal value As Integer)
            mfontedadoitalico = value
        End Set
    End Property

    Private mfontedadosublinhado As Integer
    Public Property fontedadosublinhado() As Integer
        Get
            Return mfontedadosublinhado
        End Get
        Set(ByVal value As Integer)
            mfontedadosublinhado = value
        End Set
    End Property

    Private mfontereferencianegrito As Integer
    Public Property fontereferencianegrito() As Integer
        Get
            Return mfontereferencianegrito
        End Get
        Set(ByVal value As Integer)
            mfontereferencianegrito = value
        End Set
    End Property

    Private mfontereferenciaitalico As Integer
    Public Property fontereferenciaitalico() As Integer
        Get
            Return mfontereferenciaitalico
        End Get
        Set(ByVal value As Integer)
            mfontereferenciaitalico = value
        End Set
    End Property

    Private mfontereferenciasublinhado As Integer
    Public Property fontereferenciasublinhado() As Integer
        Get
            Return mfontereferenciasublinhado
        End Get
        Set(ByVal value As Integer)
            mfontereferenciasublinhado = value
        End Set
    End Property


    Private malinhamentodado As Integer
    Public Property alinhamentodado() As Integer
        Get
            Return malinhamentodado
        End Get
        Set(ByVal value As Integer)
            malinhamentodado = value
        End Set
    End Property


    Private malinhamentoref As Integer
    Public Property alinhamentoref() As Integer
        Get
            Return malinhamentoref
        End Get
        Set(ByVal value As Integer)
            malinhamentoref = value
        End Set
    End Property

    ''' <summary>
    ''' Stored beside formula, but the class does not check that formula is filled when this is
    ''' nonzero, or empty when it is zero.
    ''' </summary>
    Private musaformula As Integer
    Public Property usaformula() As Integer
        Get
            Return musaformula
        End Get
        Set(ByVal value As Integer)
            musaformula = value
        End Set
    End Property

    Private mformula As String
    Public Property formula() As String
        Get
            Return mformula
        End Get
        Set(ByVal value As String)
            mformula = value
        End Set
    End Property

    Private mmostraredicao As Integer
    Public Property mostraredicao() As Integer
        Get
            Return mmostraredicao
        End Get
        Set(ByVal value As Integer)
            mmostraredicao = value
        End Set
    End Property

    Private mrotuloedicao As String
    Public Property rotuloedicao() As String
        Get
            Return mrotuloedicao
        End Get
        Set(ByVal value As String)
            mrotuloedicao = value
        End Set
    End Property

    Private midunidaderesultformula As Integer
    Public Property idunidaderesultformula() As Integer
        Get
            Return midunidaderesultformula
        End Get
        Set(ByVal value As Integer)
            midunidaderesultformula = value
        End Set
    End Property

    Private mfonteformulanegrito As Integer
    Public Property fonteformulanegrito() As Integer
        Get
            Return mfonteformulanegrito
        End Get
        Set(ByVal value As Integer)
            mfonteformulanegrito = value
        End Set
    End Property


    Private mfonteformulaitalico As Integer
    Public Property fonteformulaitalico() As Integer
        Get
            Return mfonteformulaitalico
        End Get
        Set(ByVal value As Integer)
            mfonteformulaitalico = value
        End Set
    End Property

    Private mfonteformulasublinhado As Integer
    Public Property fonteformulasublinhado() As Integer
        Get
            Return mfonteformulasublinhado
        End Get
        Set(ByVal value As Integer)
            mfonteformulasublinhado = value
        End Set
    End Property

    Private malinhamentoformula As Integer
    Public Property alinhamentoformula() As Integer
        Get
            Return malinhamentoformula
        End Get
        Set(ByVal value As Integer)
            malinhamentoformula = value
        End Set
    End Property

    ''' <summary>
    ''' This is the column that BuscarLinha takes the maximum of for one parent id.
    ''' </summary>
    Private mlinha As Integer
    Public Property linha() As Integer
        Get
            Return mlinha
        End Get
        Set(ByVal value As Integer)
            mlinha = value
        End Set
    End Property

    ''' <summary>
    ''' menorlinha and the value behind maiorlinhaP are never compared, so a lower value above the
    ''' upper one is accepted.
    ''' </summary>
    Private mmenorlinha As Integer
    Public Property menorlinha() As Integer
        Get
            Return mmenorlinha
        End Get
        Set(ByVal value As Integer)
            mmenorlinha = value
        End Set
    End Property


    Private mmaiorlinha As Integer
    ''' <summary>
    ''' The property name ends in P while its field is mmaiorlinha, so any code that binds by
    ''' property name has to use maiorlinhaP.
    ''' </summary>
    Public Property maiorlinhaP() As Integer
        Get
            Return mmaiorlinha
        End Get
        Set(ByVal value As Integer)
            mmaiorlinha = value
        End Set
    End Property


    ''' <summary>
    ''' Both message strings are only stored; nothing in this class raises or shows them.
    ''' </summary>
    Private mmsgerrodadoembranco As String
    Public Property msgerrodadoembranco() As String
        Get
            Return mmsgerrodadoembranco
        End Get
        Set(ByVal value As String)
            mmsgerrodadoembranco = value
        End Set
    End Property


    Private mmsgerroformatoerrado As String
    Public Property msgerroformatoerrado() As String
        Get
            Return mmsgerroformatoerrado
        End Get
        Set(ByVal value As String)
            mmsgerroformatoerrado = value
        End Set
    End Property

    ''' <summary>
    ''' Holds text rather than an Integer, so whatever string is assigned is kept verbatim.
    ''' </summary>
    Private mpermitetextocodificado As String
    Public Property permitetextocodificado() As String
        Get
            Return mpermitetextocodificado
        End Get
        Set(ByVal value As String)
            mpermitetextocodificado = value
        End Set
    End Property

    Private mfontedado As String
    Public Property fontedado() As String
        Get
            Return mfontedado
        End Get
        Set(ByVal value As String)
            mfontedado = value
        End Set
    End Property

    Private mfonteformula As String
    Public Property fonteformula() As String
        Get
            Return mfonteformula
        End Get
        Set(ByVal value As String)
            mfonteformula = value
        End Set
    End Property

    Private mfontedescricao As String
    Public Property fontedescricao() As String
        Get
            Return mfontedescricao
        End Get
        Set(ByVal value As String)
            mfontedescricao = value
        End Set
    End Property

    ''' <summary>
    ''' The color fields for dado, formula and descricao, along with fontereferenciacor, are strings
    ''' whose format is not checked here.
    ''' </summary>
    Private mfontedadocor As String
    Public Property fontedadocor() As String
        Get
            Return mfontedadocor
        End Get
        Set(ByVal value As String)
            mfontedadocor = value
        End Set
    End Property

    Private mfonteformulacor As String
    Public Property fonteformulacor() As String
        Get
            Return mfonteformulacor
        End Get
        Set(ByVal value As String)
            mfonteformulacor = value
        End Set
    End Property

    Private mfontedescricaocor As String
    Public Property fontedescricaocor() As String
        Get
            Return mfontedescricaocor
        End Get
        Set(ByVal value As String)
            mfontedescricaocor = value
        End Set
    End Property

    Private mcolunavlreferencia As Double
    Public Property colunavlreferencia() As Double
        Get
            Return mcolunavlreferencia
        End Get
        Set(ByVal value As Double)
            mcolunavlreferencia = value
        End Set
    End Property

    Private mfontereferencia As String
    Public Property fontereferencia() As String
        Get
            Return mfontereferencia
        End Get
        Set(ByVal value As String)
            mfontereferencia = value
        End Set
    End Property

    Private mfontereferenciacor As String
    Public Property fontereferenciacor() As String
        Get
            Return mfontereferenciacor
        End Get
        Set(ByVal value As String)
            mfontereferenciacor = value
        End Set
    End Property

    ''' <summary>
    ''' Font sizes are Integer, so no fractional size can be held.
    ''' </summary>
    Private mtamanhofontedado As Integer
    Public Property tamanhofontedado() As Integer
        Get
            Return mtamanhofontedado
        End Get
        Set(ByVal value As Integer)
            mtamanhofontedado = value
        End Set
    End Property

    Private mtamanhofontedescricao As Integer
    Public Property tamanhofontedescricao() As Integer
        Get
            Return mtamanhofontedescricao
        End Get
        Set(ByVal value As Integer)
            mtamanhofontedescricao = value
        End Set
    End Property

    Private mtamanhofonteref As Integer
    Public Property tamanhofonteref() As Integer
        Get
            Return mtamanhofonteref
        End Get
        Set(ByVal value As Integer)
            mtamanhofonteref = value
        End Set
    End Property

    ''' <summary>
    ''' Another independent id. This class does no lookup with it.
    ''' </summary>
    Private midintegracaoresultadopropriedade As Integer
    Public Property idintegracaoresultadopropriedade() As Integer
        Get
            Return midintegracaoresultadopropriedade
        End Get
        Set(ByVal value As Integer)
            midintegracaoresultadopropriedade = value
        End Set
    End Property

    ''' <summary>
    ''' A Double that no method here fills, because the query methods return their results instead
    ''' of storing them on the instance.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Asks a fresh clsDados for the largest idexamelaudopropriedade and returns that value itself,
    ''' not that value plus one.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sql As String
        Dim resultado As Integer
        ' Sorting in descending order with limit 1 selects the maximum without an aggregate. On an
        ' empty table the query yields no row at all.
        sql = "select idexamelaudopropriedade from tbexameslaudospropriedades order by idexamelaudopropriedade desc limit 1"
        ' A new clsDados is created on every call and is not kept on the instance, so no state
        ' carries over between calls.
        Dim objDados As New clsDados
        resultado = objDados.RetornarIdNumerico(sql)
        ' A result of zero is replaced by 1. As a result, an empty table and a table whose highest
        ' id is 1 both return 1, and the caller cannot tell the two cases apart from the return
        ' value.
        If resultado = 0 Then
            resultado = 1
        End If
        Return resultado
    End Function


    ''' <summary>
    ''' Returns the highest ordemimpressao stored for one parent id, which is passed as text. Unlike
    ''' BuscarCod, it passes the query result through without replacing zero.
    ''' </summary>
    Public Function BuscarOrdem(ByVal pidexamelaudo As String) As Integer
        Dim sql As String
        Dim resultado As Integer
        Dim idexame As Long
        ' If parsing fails, TryParse leaves idexame at 0, so input such as "abc" or "7.5" runs the
        ' query with idexamelaudo = 0, while "42" filters on 42. The Boolean that TryParse returns
        ' is ignored, so a bad argument does not raise an error.
        Long.TryParse(pidexamelaudo, idexame)
        ' The parsed Long is concatenated into the query, not the raw string, so only its digits
        ' and an optional minus sign enter the SQL text.
        sql = "select ordemimpressao from tbexameslaudospropriedades where idexamelaudo = " & idexame & " order by ordemimpressao desc limit 1"
        Dim objDados As New clsDados
        resultado = objDados.RetornarIdNumerico(sql)
        Return resultado
    End Function

    ''' <summary>
    ''' Follows the same steps as BuscarOrdem but on the linha column, returning the highest linha
    ''' among rows for the given parent. An unparsable argument falls back to idexamelaudo 0 in the
    ''' same way.
    ''' </summary>
    Public Function BuscarLinha(ByVal pidexamelaudo As String) As Integer
        Dim sql As String
        Dim resultado As Integer
        Dim idexame As Long
        Long.TryParse(pidexamelaudo, idexame)
        sql = "select linha from tbexameslaudospropriedades where idexamelaudo = " & idexame & " order by linha desc limit 1"
        Dim objDados As New clsDados
        ' The value is returned exactly as the query gives it, with no zero substitution. A caller
        ' working out a following line number has to add to it.
        resultado = objDados.RetornarIdNumerico(sql)
        Return resultado
    End Function

End Class
