' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Chart is an empty shell under
' Mono (BeginInit and adding a series throw). Only the members the ADC and 4..20 mA pages use; it
' draws each series as a line between the axis limits. Left out of a Windows build.
Imports System.ComponentModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Dash
        Solid
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum SeriesChartType
        Point
        Line
    End Enum

    Public Class Grid
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class LabelStyle
        Public Property Interval As Double
    End Class

    Public Class Axis
        ''' <summary>
        ''' The axis limits default to fixed values of 0 and 100 here, whereas the library's Axis
        ''' starts both at NaN and sets them from the data.
        ''' </summary>
        Public Property Minimum As Double = 0
        Public Property Maximum As Double = 100
        Public Property Interval As Double
        Public Property Crossing As Double
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis

        ''' <summary>
        ''' This method is empty in this stub, unlike the library, which recomputes the axis scales
        ''' from the current points.
        ''' </summary>
        Public Sub RecalculateAxesScale()
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property DockedToChartArea As String
        Public Property Docking As Docking
    End Class

    Public Class DataPoint
        Public Property YValues As Double()
        Public Property Color As Color = Color.Empty
    End Class

    Public Class DataPointCollection
        Inherits ObjectModel.Collection(Of DataPoint)

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = y}
            MyBase.Add(p)
            Return p
        End Function

        Friend Owner As Control

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits ObjectModel.Collection(Of Series)

        Friend Owner As Control

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            item.Points.Owner = Owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.Orange, Color.Green, Color.Firebrick}

        Public ReadOnly Property ChartAreas As New ObjectModel.Collection(Of ChartArea)
        Public ReadOnly Property Legends As New ObjectModel.Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection

        Public Sub New()
            Series.Owner = Me
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Every series is drawn as a line against the first chart area's AxisY, whatever its
        ''' ChartType, with x taken from the point index; the library draws Point series as markers.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Return
            Dim y As Axis = ChartAreas(0).AxisY
            Dim x As Axis = ChartAreas(0).AxisX
            Dim spanY As Double = If(y.Maximum > y.Minimum, y.Maximum - y.Minimum, 1)
            Dim spanX As Double = If(x.Maximum > x.Minimum, x.Maximum - x.Minimum, 1)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            For i As Integer = 0 To Series.Count - 1
                Dim pts = Series(i).Points
                Using pen As New Pen(Palette(i Mod Palette.Length))
                    For n As Integer = 1 To pts.Count - 1
                        If pts(n).Color = Color.Transparent Then Continue For
                        Dim p0 As New PointF(CSng((n - 1 - x.Minimum) / spanX * Width), CSng((y.Maximum - pts(n - 1).YValues(0)) / spanY * Height))
                        Dim p1 As New PointF(CSng((n - x.Minimum) / spanX * Width), CSng((y.Maximum - pts(n).YValues(0)) / spanY * Height))
                        e.Graphics.DrawLine(pen, p0, p1)
                    Next
                End Using
            Next
        End Sub
    End Class
End Namespace
