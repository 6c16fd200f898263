' Clips the picture box to a rounded rectangle by building a path of four corner arcs on each
' paint. That path becomes the control's region, and the previous region is disposed before the
' base class draws.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms


Namespace W8_Sidebar
Partial Public Class RoundedPictureBox
    Inherits PictureBox

    Public Sub New()
        InitializeComponent()


    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim iRadius As Integer = 0
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim gpath As New GraphicsPath()
        If Me.Width > Me.Height Then
            ' The "/" gives a Double that is rounded into the Integer. A 100x60 box gets 60/2 - 3
            ' = 27.
            iRadius = (Me.Height / 2) - 3
        Else
            iRadius = (Me.Width / 2) - 3
        End If

        ' iRadius is the size of each arc's bounding square, so the drawn corner radius is half of
        ' it, about 13.5 pixels in the 100x60 example.
        gpath.AddArc(rect.X, rect.Y, iRadius, iRadius, 180, 90)

        gpath.AddArc(rect.X + rect.Width - iRadius, rect.Y, iRadius, iRadius, 270, 90)

        gpath.AddArc(rect.X + rect.Width - iRadius, rect.Y + rect.Height - iRadius, iRadius, iRadius, 0, 90)

        gpath.AddArc(rect.X, rect.Y + rect.Height - iRadius, iRadius, iRadius, 90, 90)


        Dim oldRegion As Region = Me.Region
        Me.Region = New Region(gpath)
        gpath.Dispose()
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
        MyBase.OnPaint(e)

    End Sub

End Class
End Namespace
