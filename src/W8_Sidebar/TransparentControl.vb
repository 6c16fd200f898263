Namespace W8_Sidebar
''' <summary>
''' A container that paints TransparentColor over what lies behind it, at Opacity (0 to 1). With
''' Transparent set it paints nothing, so only its child controls show.
''' </summary>
Public Class TransparentControl
    Inherits Panel

    Private mOpacity As Double = 1.0R
    Private mTransparentColor As Color = Color.Black
    Private mTransparent As Boolean = False

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        BackColor = Color.Transparent
    End Sub

    Public Property Opacity() As Double
        Get
            Return mOpacity
        End Get
        Set(ByVal value As Double)
            mOpacity = Math.Min(1.0R, Math.Max(0.0R, value))
            Invalidate()
        End Set
    End Property

    Public Property TransparentColor() As Color
        Get
            Return mTransparentColor
        End Get
        Set(ByVal value As Color)
            mTransparentColor = value
            Invalidate()
        End Set
    End Property

    Public Property Transparent() As Boolean
        Get
            Return mTransparent
        End Get
        Set(ByVal value As Boolean)
            mTransparent = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If Not mTransparent Then
            Using brush As New SolidBrush(Color.FromArgb(CInt(mOpacity * 255), mTransparentColor))
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
End Namespace
