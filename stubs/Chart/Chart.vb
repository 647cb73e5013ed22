' Stand-in for the chart control of System.Windows.Forms.DataVisualization.Charting (Mono's build of it
' throws NotImplementedException). Only the members the supervisor's RSSI chart calls: it draws each
' series' points as a line against the axes' Minimum/Maximum, and SaveImage writes that drawing to a file.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging

Public Enum BorderSkinStyle
    None
    FrameThin6
End Enum

Public Class BorderSkin
    Public Property PageColor As Color = Color.White
    Public Property SkinStyle As BorderSkinStyle = BorderSkinStyle.None
End Class

Public Class Axis
    Public Property Interval As Double = 0
    Public Property IsStartedFromZero As Boolean = True
    Public Property Minimum As Double = Double.NaN
    Public Property Maximum As Double = Double.NaN
    Public Property Title As String = ""
End Class

Public Class ChartArea
    Public Property Name As String
    Public ReadOnly Property AxisX As New Axis
    Public ReadOnly Property AxisY As New Axis
End Class

Public Class Legend
    Public Property Name As String
End Class

Public Class DataPointCustomProperties
    Public Property CustomProperties As String = ""
End Class

Public Class DataPointCollection
    Friend Owner As Chart
    Friend ReadOnly Values As New List(Of Double)

    Public Function AddY(yValue As Double) As Integer
        Values.Add(yValue)
        Invalidate()
        Return Values.Count - 1
    End Function

    Public Sub Clear()
        Values.Clear()
        Invalidate()
    End Sub

    Public Sub Invalidate()
        If Owner IsNot Nothing Then Owner.Invalidate()
    End Sub
End Class

Public Class Series
    Public Property Name As String
    Public Property ChartArea As String
    Public Property Legend As String
    Public ReadOnly Property EmptyPointStyle As New DataPointCustomProperties
    Public ReadOnly Property Points As New DataPointCollection
End Class

Public Class SeriesCollection
    Inherits Collection(Of Series)
    Private ReadOnly owner As Chart

    Friend Sub New(chart As Chart)
        owner = chart
    End Sub

    Default Public Overloads ReadOnly Property Item(name As String) As Series
        Get
            For Each s In Me
                If s.Name = name Then Return s
            Next
            Throw New ArgumentException("Series '" & name & "' not found.")
        End Get
    End Property

    Protected Overrides Sub InsertItem(index As Integer, item As Series)
        item.Points.Owner = owner
        MyBase.InsertItem(index, item)
        owner.Invalidate()
    End Sub
End Class

Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Public ReadOnly Property BorderSkin As New BorderSkin
    Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
    Public ReadOnly Property Legends As New Collection(Of Legend)
    Public ReadOnly Property Series As SeriesCollection

    Public Sub New()
        Series = New SeriesCollection(Me)
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BackColor = Color.White
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Public Sub SaveImage(imageFileName As String, format As ImageFormat)
        Using bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g = Graphics.FromImage(bmp)
                Render(g)
            End Using
            bmp.Save(imageFileName, format)
        End Using
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Render(e.Graphics)
        MyBase.OnPaint(e)
    End Sub

    ' Axis range: the set Minimum/Maximum, else the data's range (from 0 when IsStartedFromZero).
    Private Shared Sub Range(ax As Axis, lo As Double, hi As Double, ByRef min As Double, ByRef max As Double)
        If ax.IsStartedFromZero Then lo = Math.Min(lo, 0)
        min = If(Double.IsNaN(ax.Minimum), lo, ax.Minimum)
        max = If(Double.IsNaN(ax.Maximum), hi, ax.Maximum)
        If max <= min Then max = min + 1
    End Sub

    Private Sub Render(g As Graphics)
        g.Clear(If(BorderSkin.SkinStyle = BorderSkinStyle.None, BackColor, BorderSkin.PageColor))
        Dim frame As New Rectangle(6, 6, Width - 13, Height - 13)
        ' A set skin style is drawn as a plain gray frame on the page color, not as the real
        ' Chart's skinned border.
        If BorderSkin.SkinStyle <> BorderSkinStyle.None Then
            g.FillRectangle(New SolidBrush(BackColor), frame)
            g.DrawRectangle(Pens.Gray, frame)
        End If
        If ChartAreas.Count = 0 Then Return
        ' Only the first chart area is drawn, and every series is plotted in it as a line whatever
        ' its ChartArea or Legend names, while the real Chart draws every chart area and puts each
        ' series in the area it names.
        Dim area = ChartAreas(0)
        Dim plot As New Rectangle(frame.X + 60, frame.Y + 15, frame.Width - 200, frame.Height - 60)
        If plot.Width < 10 OrElse plot.Height < 10 Then Return
        Dim f = Font
        Dim n = 0, ylo = Double.MaxValue, yhi = Double.MinValue
        For Each s In Series
            n = Math.Max(n, s.Points.Values.Count)
            For Each v In s.Points.Values
                ylo = Math.Min(ylo, v) : yhi = Math.Max(yhi, v)
            Next
        Next
        If n = 0 Then ylo = 0 : yhi = 1
        Dim xmin, xmax, ymin, ymax As Double
        Range(area.AxisX, 0, Math.Max(n, 1), xmin, xmax)
        Range(area.AxisY, ylo, yhi, ymin, ymax)
        ' tick marks at the X interval, when that gives a readable number of them
        If area.AxisX.Interval > 0 AndAlso (xmax - xmin) / area.AxisX.Interval <= 200 Then
            ' Grid lines appear only along X and only when Interval is set, while the real Chart
            ' picks an interval itself when it is 0 and draws Y grid lines too.
            Dim x = Math.Ceiling(xmin / area.AxisX.Interval) * area.AxisX.Interval
            While x <= xmax
                Dim px = CSng(plot.Left + (x - xmin) / (xmax - xmin) * plot.Width)
                g.DrawLine(Pens.LightGray, px, plot.Top, px, plot.Bottom)
                x += area.AxisX.Interval
            End While
        End If
        g.DrawRectangle(Pens.Black, plot)
        ' Each axis is labelled only at the two ends of its range, while the real Chart labels
        ' every interval.
        g.DrawString(xmin.ToString(), f, Brushes.Black, plot.Left - 4, plot.Bottom + 2)
        g.DrawString(xmax.ToString(), f, Brushes.Black, plot.Right - 10, plot.Bottom + 2)
        g.DrawString(ymin.ToString(), f, Brushes.Black, plot.Left - 40, plot.Bottom - 8)
        g.DrawString(ymax.ToString(), f, Brushes.Black, plot.Left - 40, plot.Top - 6)
        g.DrawString(area.AxisX.Title, f, Brushes.Black, plot.Left + plot.Width \ 2, plot.Bottom + 18)
        g.DrawString(area.AxisY.Title, f, Brushes.Black, frame.Left + 4, plot.Top + plot.Height \ 2)
        Dim colors() As Color = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen}
        Dim i = 0
        For Each s In Series
            Dim pen As New Pen(colors(i Mod colors.Length), 2)
            Dim pts As New List(Of PointF)
            For k = 0 To s.Points.Values.Count - 1
                ' a point added by AddY sits at X = its position, counted from 1
                pts.Add(New PointF(CSng(plot.Left + (k + 1 - xmin) / (xmax - xmin) * plot.Width),
                                   CSng(plot.Bottom - (s.Points.Values(k) - ymin) / (ymax - ymin) * plot.Height)))
            Next
            g.SetClip(plot)
            If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
            If pts.Count = 1 Then g.FillEllipse(New SolidBrush(pen.Color), pts(0).X - 2, pts(0).Y - 2, 4, 4)
            g.ResetClip()
            If Legends.Count > 0 Then
                g.DrawLine(pen, plot.Right + 15, plot.Top + 10 + i * 18, plot.Right + 35, plot.Top + 10 + i * 18)
                g.DrawString(s.Name, f, Brushes.Black, plot.Right + 40, plot.Top + 3 + i * 18)
            End If
            pen.Dispose()
            i += 1
        Next
    End Sub
End Class
