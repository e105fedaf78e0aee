' Plain stand-in for System.Windows.Forms.DataVisualization.Charting (the Chart control). Mono ships
' that assembly with members that throw NotImplementedException (Chart.BeginInit), so the forms that
' hold a Chart (frmImpLaudos, frmLiberacao, frmExameslaudos) could not be created. This stand-in keeps
' what the designers and the printing code set (areas, axes, series, points) and draws a plain line
' chart: axes, titles, the points joined by a line, their values when asked. Members called only.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Column
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Date]
    End Enum

    Public Enum LightStyle
        None
        Simplistic
        Realistic
    End Enum

    Public Enum ChartColorPalette
        None
        Chocolate
    End Enum

    Public Class Grid
        Public Property LineColor As Color = Color.Gray
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Font As Font = New Font("Arial", 8)
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font("Arial", 8)
        Public Property TitleForeColor As Color = Color.Black
        Public Property LabelStyle As New LabelStyle
        Public Property MajorGrid As New Grid
        Public Property Interval As Double
        ''' <summary>
        ''' Defaults to False in this stub, unlike the real Axis, where it defaults to True;
        ''' PrintPaint reads it only for the X axis.
        ''' </summary>
        Public Property IsStartedFromZero As Boolean
    End Class

    Public Class ChartArea3DStyle
        Public Property LightStyle As LightStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property Area3DStyle As New ChartArea3DStyle
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Font As Font
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>
        ''' Only the first Y source is read, and points stop at the shorter of the two lists; the
        ''' real DataBindXY gives each point one Y value from every source passed.
        ''' </summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues() As IEnumerable)
            Clear()
            Dim ys As New List(Of Object)
            For Each y As Object In yValues(0)
                ys.Add(y)
            Next
            Dim i As Integer = 0
            For Each x As Object In xValue
                If i >= ys.Count Then Exit For
                Add(New DataPoint With {.XValue = CDbl(x), .YValues = New Double() {CDbl(ys(i))}})
                i += 1
            Next
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        ''' <summary>
        ''' Defaults to Line in this stub, unlike the real Series, which defaults to Column;
        ''' PrintPaint ignores it and draws every series as a line.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property XValueType As ChartValueType
        Public Property IsValueShownAsLabel As Boolean
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class PrintingManager
        Private ReadOnly mChart As Chart

        Friend Sub New(ByVal pChart As Chart)
            mChart = pChart
        End Sub

        ''' <summary>Draws the first series of the chart as a line chart inside the rectangle.</summary>
        Public Sub PrintPaint(ByVal g As Graphics, ByVal position As Rectangle)
            If mChart.Series.Count = 0 Or mChart.ChartAreas.Count = 0 Then Exit Sub
            ' Other series and chart areas are never drawn, unlike the real chart, which draws all
            ' of them.
            Dim serie As Series = mChart.Series(0)
            Dim area As ChartArea = mChart.ChartAreas(0)
            Dim plot As New Rectangle(position.Left + 40, position.Top + 10, position.Width - 50, position.Height - 45)
            g.DrawRectangle(Pens.Black, plot)
            If serie.LegendText <> "" Then g.DrawString(serie.LegendText, area.AxisX.LabelStyle.Font, Brushes.Black, plot.Right - g.MeasureString(serie.LegendText, area.AxisX.LabelStyle.Font).Width, position.Top - 4)
            g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, New SolidBrush(area.AxisX.TitleForeColor), plot.Left, plot.Bottom + 16)
            g.DrawString(area.AxisY.Title, area.AxisY.TitleFont, New SolidBrush(area.AxisY.TitleForeColor), position.Left, position.Top - 4)
            If serie.Points.Count = 0 Then Exit Sub

            Dim minX As Double = serie.Points.Min(Function(p) p.XValue), maxX As Double = serie.Points.Max(Function(p) p.XValue)
            Dim minY As Double = serie.Points.Min(Function(p) p.YValues(0)), maxY As Double = serie.Points.Max(Function(p) p.YValues(0))
            If area.AxisX.IsStartedFromZero Then minX = Math.Min(0, minX)
            If maxX = minX Then maxX = minX + 1
            If maxY = minY Then maxY = minY + 1
            Dim pontos As New List(Of PointF)
            For Each p As DataPoint In serie.Points
                pontos.Add(New PointF(CSng(plot.Left + (p.XValue - minX) / (maxX - minX) * plot.Width),
                                      CSng(plot.Bottom - (p.YValues(0) - minY) / (maxY - minY) * plot.Height)))
            Next
            If pontos.Count > 1 Then g.DrawLines(New Pen(Color.Chocolate, 2), pontos.ToArray())
            For i As Integer = 0 To pontos.Count - 1
                Dim p As DataPoint = serie.Points(i)
                g.FillEllipse(Brushes.Chocolate, pontos(i).X - 3, pontos(i).Y - 3, 6, 6)
                Dim textoX As String
                If serie.XValueType = ChartValueType.Date Then
                    textoX = DateTime.FromOADate(p.XValue).ToString(IIf(area.AxisX.LabelStyle.Format = "", "d", area.AxisX.LabelStyle.Format))
                Else
                    textoX = p.XValue.ToString(area.AxisX.LabelStyle.Format)
                End If
                g.DrawString(textoX, area.AxisX.LabelStyle.Font, Brushes.Black, pontos(i).X - 12, plot.Bottom + 2)
                If serie.IsValueShownAsLabel Then
                    g.DrawString(p.YValues(0).ToString(area.AxisY.LabelStyle.Format), If(p.Font, area.AxisY.LabelStyle.Font), Brushes.Black, pontos(i).X + 4, pontos(i).Y - 14)
                End If
            Next
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)
        Public Property Palette As ChartColorPalette
        Public ReadOnly Property Printing As PrintingManager

        Public Sub New()
            Printing = New PrintingManager(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Printing.PrintPaint(e.Graphics, ClientRectangle)
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
    End Class

End Namespace
