' Stand-in for the MS Chart control (System.Windows.Forms.DataVisualization.Charting). It is NOT the
' real component: it holds only the members this program uses, keeps the series, points, axes and
' labels, and draws each series' points plainly. Mono's own assembly throws NotImplementedException.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

Public Enum ChartDashStyle
    Dot
    Solid
End Enum

Public Enum SeriesChartType
    Point
End Enum

Public Enum MarkerStyle
    Square
End Enum

Public Enum AxisEnabled
    [True]
End Enum

Public Enum AreaAlignmentOrientations
    Horizontal
End Enum

Public Enum LegendItemOrder
    ReversedSeriesOrder
End Enum

Public Enum LegendTableStyle
    Tall
End Enum

<Flags()> Public Enum LabelAutoFitStyles
    DecreaseFont = 1
    StaggeredLabels = 2
    LabelsAngleStep30 = 4
End Enum

Public Class CustomLabel
    Public Text As String
End Class

Public Class Axis
    Public Minimum As Double = Double.NaN
    Public Maximum As Double = Double.NaN
    Public Interval As Double
    Public Crossing As Double
    Public Title As String = ""
    Public IsMarginVisible As Boolean = True
    Public IsLabelAutoFit As Boolean = True
    Public Enabled As AxisEnabled
    Public LabelAutoFitStyle As LabelAutoFitStyles
    Public ReadOnly CustomLabels As New List(Of CustomLabel)
End Class

Public Class ChartArea
    Public Name As String
    Public AlignmentOrientation As AreaAlignmentOrientations
    Public ReadOnly AxisX As New Axis
    Public ReadOnly AxisY As New Axis
End Class

Public Class Legend
    Public Name As String
    Public Title As String
    Public LegendItemOrder As LegendItemOrder
    Public TableStyle As LegendTableStyle
End Class

Public Class DataPointCollection
    Inherits List(Of PointF)
    Friend Owner As Control

    ''' <summary>
    ''' The real AddXY returns the new point's index and stores a DataPoint. This one returns
    ''' nothing and keeps X and Y as Single.
    ''' </summary>
    Public Sub AddXY(ByVal X As Double, ByVal Y As Double)
        Add(New PointF(X, Y))
        If Owner IsNot Nothing Then Owner.Invalidate()
    End Sub
End Class

Public Class Series
    Public Name As String
    Public ChartArea As String
    Public Legend As String
    Public LegendText As String
    Public IsVisibleInLegend As Boolean = True
    Public ChartType As SeriesChartType
    Public Color As Color
    Public MarkerColor As Color
    Public MarkerSize As Integer = 5
    Public MarkerStyle As MarkerStyle
    Public BorderDashStyle As ChartDashStyle
    Public ReadOnly Points As New DataPointCollection
End Class

Public Class SeriesCollection
    Inherits List(Of Series)

    Default Public Overloads ReadOnly Property Item(ByVal Name As String) As Series
        Get
            ' A name that is not found gives Nothing here, unlike the real chart, which throws
            ' ArgumentException.
            Return Find(Function(S) S.Name = Name)
        End Get
    End Property
End Class

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Public BorderlineColor As Color
    Public BorderlineDashStyle As ChartDashStyle
    Public ReadOnly ChartAreas As New List(Of ChartArea)
    Public ReadOnly Legends As New List(Of Legend)
    Public ReadOnly Series As New SeriesCollection

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    ''' <summary>
    ''' AddXY repaints only series that were present at this call, while the real chart redraws on
    ''' any data change.
    ''' </summary>
    Public Sub EndInit() Implements ISupportInitialize.EndInit
        For Each S As Series In Series
            S.Points.Owner = Me
        Next
    End Sub

    ' An unset Minimum or Maximum (NaN) is taken from the points.
    Private Function Bound(ByVal Value As Double, ByVal UseX As Boolean, ByVal Lowest As Boolean) As Double
        If Not Double.IsNaN(Value) Then Return Value
        For Each S As Series In Series
            For Each P As PointF In S.Points
                Dim V As Double = IIf(UseX, P.X, P.Y)
                If Double.IsNaN(Value) OrElse (Lowest And V < Value) OrElse (Not Lowest And V > Value) Then Value = V
            Next
        Next
        Return Value
    End Function

    ''' <summary>
    ''' Only the first chart area and plain point squares are drawn. Legends, grid lines, tick
    ''' labels and marker styles are ignored, unlike the real chart.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim G As Graphics = e.Graphics
        G.DrawRectangle(New Pen(BorderlineColor), 0, 0, Width - 1, Height - 1)
        If ChartAreas.Count = 0 Then Exit Sub
        Dim A As ChartArea = ChartAreas(0)
        Dim R As New Rectangle(45, 10, Width - 55, Height - 45)
        G.DrawRectangle(Pens.Black, R)
        G.DrawString(A.AxisX.Title, Font, Brushes.Black, R.Left + R.Width \ 2 - G.MeasureString(A.AxisX.Title, Font).Width / 2, R.Bottom + 15)
        Dim T As Drawing2D.GraphicsState = G.Save()
        G.TranslateTransform(5, R.Top + R.Height \ 2 + G.MeasureString(A.AxisY.Title, Font).Width / 2)
        G.RotateTransform(-90)
        G.DrawString(A.AxisY.Title, Font, Brushes.Black, 0, 0)
        G.Restore(T)
        Dim X0 As Double = Bound(A.AxisX.Minimum, True, True), X1 As Double = Bound(A.AxisX.Maximum, True, False)
        Dim Y0 As Double = Bound(A.AxisY.Minimum, False, True), Y1 As Double = Bound(A.AxisY.Maximum, False, False)
        If Not (X1 > X0 And Y1 > Y0) Then Exit Sub
        For Each S As Series In Series
            Using B As New SolidBrush(S.Color)
                For Each P As PointF In S.Points
                    If P.X >= X0 And P.X <= X1 And P.Y >= Y0 And P.Y <= Y1 Then
                        G.FillRectangle(B, CSng(R.Left + (P.X - X0) / (X1 - X0) * R.Width - S.MarkerSize / 2), CSng(R.Bottom - (P.Y - Y0) / (Y1 - Y0) * R.Height - S.MarkerSize / 2), S.MarkerSize, S.MarkerSize)
                    End If
                Next
            End Using
        Next
    End Sub
End Class

End Namespace
