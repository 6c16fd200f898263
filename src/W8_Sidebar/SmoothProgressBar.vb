Namespace W8_Sidebar
''' <summary>
''' A flat progress bar: the part from Minimum to Value is filled with ProgressBarColor. Values
''' are clamped to the range, so Value never passes Maximum.
''' </summary>
Public Class SmoothProgressBar
    Inherits UserControl

    Private min As Integer = 0
    Private max As Integer = 100
    Private val As Integer = 0
    Private barColor As Color = Color.DodgerBlue

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property Minimum() As Integer
        Get
            Return min
        End Get
        Set(ByVal value As Integer)
            min = Math.Max(0, value)
            If min > max Then max = min
            If val < min Then val = min
            Invalidate()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return max
        End Get
        Set(ByVal value As Integer)
            max = Math.Max(min, value)
            If val > max Then val = max
            Invalidate()
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return val
        End Get
        Set(ByVal value As Integer)
            val = Math.Min(max, Math.Max(min, value))
            Invalidate()
        End Set
    End Property

    Public Property ProgressBarColor() As Color
        Get
            Return barColor
        End Get
        Set(ByVal value As Color)
            barColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If max > min Then
            Dim fill As Integer = CInt(ClientRectangle.Width * CDbl(val - min) / (max - min))
            Using brush As New SolidBrush(barColor)
                e.Graphics.FillRectangle(brush, 0, 0, fill, ClientRectangle.Height)
            End Using
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
End Namespace
