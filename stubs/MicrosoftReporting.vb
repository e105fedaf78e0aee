' Plain stand-in for Microsoft.Reporting.WinForms (the report viewer) and for
' PrintReportSample.ReportPrintDocument. The .rdlc renderer is not rebuilt: the viewer keeps what
' frmImp hands it (report path, data sources, parameters) and shows the first data source in a grid;
' the print document prints that table as text lines; Render has no renderer and throws.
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

        ' Raised by the real renderer for each subreport; this stand-in renders no .rdlc.
        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Public Sub SetParameters(ByVal parameter As ReportParameter)
            Dim anterior As ReportParameter = Parameters(parameter.Name)
            If anterior IsNot Nothing Then Parameters.Remove(anterior)
            Parameters.Add(parameter)
        End Sub

        Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Throw New NotSupportedException("O visualizador de relatórios desta instalação não gera " & format & ".")
        End Function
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

        ' Shows the report file, its parameters and the rows of its first data source.
        Public Sub RefreshReport()
            lblRelatorio.Text = IO.Path.GetFileName(Replace(LocalReport.ReportPath & "", "\", "/")) & "   " &
                String.Join("   ", LocalReport.Parameters.Select(Function(p) p.Name & ": " & String.Join(", ", p.Values)))
            grdDados.DataSource = If(LocalReport.DataSources.Count > 0, LocalReport.DataSources(0).Value, Nothing)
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

        Public Sub New(ByVal report As Microsoft.Reporting.WinForms.LocalReport)
            relatorio = report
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
