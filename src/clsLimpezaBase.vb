''' <summary>
''' Classe responsável por consulta e limpeza de tabelas master temporais
''' </summary>
''' <remarks></remarks>
Public Class clsLimpezaBase


#Region "Métodos"

#Region "Paciente"

#Region "Consultar"

#Region "Paciente"
    ''' <summary>
    ''' Counts patients with no rows in either tbexame_paciente or tbatendimentos by fetching their
    ''' ids and counting the returned rows rather than asking the database for a count.
    ''' </summary>
    Public Function ExecutarScriptQuantidadePaciente() As Double
        Dim _Count As Double = 0
        Dim _SQLCount As New System.Text.StringBuilder
        _SQLCount.Append(" SELECT p.idpaciente from tbpaciente as p where not exists(select 1 from tbexame_paciente  as e where e.idpaciente = p.idpaciente) AND not exists(select 1 from tbatendimentos  as e where e.idpaciente = p.idpaciente); ")

        Dim _DadosCount As DataSet = New clsDados().RetornarDataSet(_SQLCount.ToString)

        _Count = _DadosCount.Tables(0).Rows.Count
        Return _Count
    End Function

    Public Sub ExecutarScriptPaciente()
        Dim _sql As New System.Text.StringBuilder

        ' Runs the LimparPaciente stored procedure through clsDados with no parameters and no
        ' result read back.
        _sql.Append(" call LimparPaciente(); ")

        Call New clsDados().ExecutarComando(_sql.ToString)
    End Sub
#End Region

#End Region

#End Region

#Region "Solicitação"

#Region "Consultar"

#Region "Solicitação"
    Public Function ExecutarScriptQuantidadeSolicitacao() As Double
        Dim _Count As Double = 0
        Dim _SQLCount As New System.Text.StringBuilder
        ' Counts tbexame_paciente rows whose idsolicita is absent from tbsolictransf; the single
        ' count cell is converted with CInt and then widened to Double.
        _SQLCount.Append("select count(*) from tbexame_paciente where idsolicita NOT in (SELECT idsolicita FROM tbsolictransf);")

        Dim _DadosCount As DataSet = New clsDados().RetornarDataSet(_SQLCount.ToString)

        _Count = CInt(_DadosCount.Tables(0).Rows(0).Item(0))
        Return _Count
    End Function

    Public Sub ExecutarScriptSolicitacao()
        Dim _sql As New System.Text.StringBuilder

        ' Runs the LimparSolicitacoes stored procedure with no parameters.
        _sql.Append(" CALL LimparSolicitacoes(); ")

        Call New clsDados().ExecutarComando(_sql.ToString)
    End Sub
#End Region

#End Region

#Region "Deletar"

    Public Sub ExecutarScriptDeleteSolicitacao()
        Dim _sql As New System.Text.StringBuilder

        ' Runs DeleteSolicitacoes, a different procedure from the LimparSolicitacoes call above.
        _sql.Append(" CALL DeleteSolicitacoes(); ")

        Call New clsDados().ExecutarComando(_sql.ToString)
    End Sub

#End Region

#End Region

#End Region

End Class
