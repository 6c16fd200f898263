' Clips the button to an ellipse that fills its client area by replacing its window region on
' every paint. The previous region is disposed first, then the base button draws.
Namespace W8_Sidebar
Public Class RoundButton
    Inherits Button

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Using grPath As New System.Drawing.Drawing2D.GraphicsPath()
            grPath.AddEllipse(0, 0, ClientSize.Width, ClientSize.Height)

            Dim oldRegion As Region = Region
            Region = New Region(grPath)
            If oldRegion IsNot Nothing Then oldRegion.Dispose()
        End Using
        MyBase.OnPaint(e)
    End Sub


End Class
End Namespace
