' Plain stand-in for Microsoft.Reporting.WinForms (the report viewer) and for
' PrintReportSample.ReportPrintDocument. The .rdlc renderer is not rebuilt: the viewer keeps what
' frmImp hands it (report path, data sources, parameters) and shows the first data source in a grid;
' the print document prints that table as text lines; Render has no renderer and throws.
' Before that it does what the real viewer does before rendering: it reads the .rdlc named by
' ReportPath and refuses, with the real viewer's messages, a missing file, a parameter the file does
' not declare and a data set without a data source of its name (or a data source of a name it does
' not declare); a subreport in a table gets SubreportProcessing for each row of the table, and the
' same checks.
' Written from the callers in frmImp (members called only).
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local
        Remote
    End Enum

    Public Class Warning
    End Class

    ' The real viewer's error for what its local processing refuses; the cause is the inner exception.
    Public Class LocalProcessingException
        Inherits Exception

        Public Sub New(ByVal causa As String, Optional ByVal interna As Exception = Nothing)
            MyBase.New("An error occurred during local report processing.", New ApplicationException(causa, interna))
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportDataSource
            Get
                Return Me.FirstOrDefault(Function(d) String.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)
        Public Property Visible As Boolean

        Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
            Me.Name = name
            Me.Values.Add(value)
            Me.Visible = visible
        End Sub
    End Class

    Public Class ReportParameterCollection
        Inherits Collection(Of ReportParameter)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportParameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
        Public ReadOnly Property Parameters As New ReportParameterCollection
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)

    Public Class LocalReport
        Public Property ReportPath As String
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New ReportDataSourceCollection
        Public ReadOnly Property Parameters As New ReportParameterCollection

        ' Raised for each subreport while the report is processed (Processa).
        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Public Sub SetParameters(ByVal parameter As ReportParameter)
            Declarado(Definicao(ReportPath), parameter.Name)
            Dim anterior As ReportParameter = Parameters(parameter.Name)
            If anterior IsNot Nothing Then Parameters.Remove(anterior)
            Parameters.Add(parameter)
        End Sub

        Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Processa()
            Throw New NotSupportedException("O visualizador de relatórios desta instalação não gera " & format & ".")
        End Function

        ' The checks of the real processing, on the report and on each of its subreports (read from the
        ' report's folder, ReportName.rdlc), whose parameters come from the row (=Fields!x.Value) or as written.
        Friend Sub Processa()
            Dim relatorio As XDocument = Definicao(ReportPath)
            Confere(relatorio, DataSources)
            For Each subrelatorio As XElement In Elementos(relatorio, "Subreport")
                Dim caminho As String = Left(ReportPath, ReportPath.Length - IO.Path.GetFileName(Replace(ReportPath, "\", "/")).Length) &
                    Elementos(subrelatorio, "ReportName").First.Value & ".rdlc"
                Dim tabela As XElement = subrelatorio.Ancestors.First(Function(x) x.Name.LocalName = "Tablix")
                For Each linha As DataRow In CType(DataSources(Elementos(tabela, "DataSetName").First.Value).Value, DataTable).Rows
                    Dim e As New SubreportProcessingEventArgs
                    For Each p As XElement In Elementos(subrelatorio, "Parameter")
                        Dim campo As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(p.Value, "^=Fields!(\w+)\.Value$")
                        e.Parameters.Add(New ReportParameter(p.@Name, If(campo.Success, linha(campo.Groups(1).Value).ToString, p.Value), True))
                    Next
                    RaiseEvent SubreportProcessing(Me, e)
                    Dim definicaoSub As XDocument = Definicao(caminho)
                    For Each p As ReportParameter In e.Parameters
                        Declarado(definicaoSub, p.Name)
                    Next
                    Confere(definicaoSub, e.DataSources)
                Next
            Next
        End Sub

        Private Shared Function Definicao(ByVal caminho As String) As XDocument
            Try
                Using arquivo As IO.Stream = IO.File.OpenRead(caminho)
                    Return XDocument.Load(arquivo)
                End Using
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ArgumentException
                Throw New LocalProcessingException("The report definition for report '" & IO.Path.GetFileNameWithoutExtension(Replace(caminho & "", "\", "/")) & "' has not been specified", ex)
            End Try
        End Function

        Private Shared Function Elementos(ByVal pai As XContainer, ByVal nome As String) As IEnumerable(Of XElement)
            Return pai.Descendants.Where(Function(x) x.Name.LocalName = nome)
        End Function

        Private Shared Sub Declarado(ByVal definicao As XDocument, ByVal parametro As String)
            If Not Elementos(definicao, "ReportParameter").Any(Function(x) x.@Name = parametro) Then
                Throw New LocalProcessingException("An attempt was made to set a report parameter '" & parametro & "' that is not defined in this report.")
            End If
        End Sub

        ' A data source of a name the report does not declare is left unused by the real viewer, which
        ' then refuses the data set it was meant for; this stand-in names it.
        Private Shared Sub Confere(ByVal definicao As XDocument, ByVal fontes As ReportDataSourceCollection)
            Dim conjuntos As List(Of String) = Elementos(definicao, "DataSet").Select(Function(x) x.@Name).ToList
            Dim semFonte As String = conjuntos.FirstOrDefault(Function(n) fontes(n) Is Nothing)
            If semFonte IsNot Nothing Then Throw New LocalProcessingException("A data source instance has not been supplied for the data source """ & semFonte & """.")
            Dim alheia As ReportDataSource = fontes.FirstOrDefault(Function(f) Not conjuntos.Contains(f.Name, StringComparer.OrdinalIgnoreCase))
            If alheia IsNot Nothing Then Throw New LocalProcessingException("The data source """ & alheia.Name & """ is not a data set of this report.")
        End Sub
    End Class

    Public Class ServerReport
        Public Property BearerToken As String
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly lblRelatorio As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly grdDados As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public Property ProcessingMode As ProcessingMode
        Public Property DocumentMapCollapsed As Boolean
        Public Property LocalReport As New LocalReport
        Public ReadOnly Property ServerReport As New ServerReport
        Public Property PrinterSettings As New PrinterSettings

        Public Sub New()
            Controls.Add(grdDados)
            Controls.Add(lblRelatorio)
        End Sub

        Public Overloads Sub Reset()
            LocalReport = New LocalReport
            Clear()
        End Sub

        Public Sub Clear()
            lblRelatorio.Text = ""
            grdDados.DataSource = Nothing
        End Sub

        Public Sub ResetPageSettings()
            PrinterSettings = New PrinterSettings
        End Sub

        ' Shows the report file, its parameters and the rows of its first data source; what the
        ' processing refuses is shown in their place, as the real viewer shows it.
        Public Sub RefreshReport()
            Try
                LocalReport.Processa()
                lblRelatorio.Text = IO.Path.GetFileName(Replace(LocalReport.ReportPath & "", "\", "/")) & "   " &
                    String.Join("   ", LocalReport.Parameters.Select(Function(p) p.Name & ": " & String.Join(", ", p.Values)))
                grdDados.DataSource = If(LocalReport.DataSources.Count > 0, LocalReport.DataSources(0).Value, Nothing)
            Catch ex As LocalProcessingException
                lblRelatorio.Text = ex.Message & " " & ex.InnerException.Message
                grdDados.DataSource = Nothing
            End Try
        End Sub
    End Class

End Namespace

Namespace Global.PrintReportSample

    ' Prints the rows of the report's first data source, one text line a row.
    Public Class ReportPrintDocument
        Inherits PrintDocument

        Private ReadOnly relatorio As Microsoft.Reporting.WinForms.LocalReport
        Private linhas As List(Of String)
        Private proximaLinha As Integer

        ' The sample renders the report here, so it refuses what the processing refuses.
        Public Sub New(ByVal report As Microsoft.Reporting.WinForms.LocalReport)
            relatorio = report
            relatorio.Processa()
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            linhas = New List(Of String)
            Dim tabela As DataTable = If(relatorio.DataSources.Count > 0, TryCast(relatorio.DataSources(0).Value, DataTable), Nothing)
            If tabela IsNot Nothing Then
                linhas.Add(String.Join(" | ", tabela.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each linha As DataRow In tabela.Rows
                    linhas.Add(String.Join(" | ", linha.ItemArray.Select(Function(v) v.ToString)))
                Next
            End If
            proximaLinha = 0
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Using fonte As New Font("Arial", 8)
                Dim y As Single = e.MarginBounds.Top
                Do While proximaLinha < linhas.Count AndAlso y + fonte.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                    e.Graphics.DrawString(linhas(proximaLinha), fonte, Brushes.Black, e.MarginBounds.Left, y)
                    y += fonte.GetHeight(e.Graphics)
                    proximaLinha += 1
                Loop
            End Using
            e.HasMorePages = proximaLinha < linhas.Count
        End Sub
    End Class

End Namespace
