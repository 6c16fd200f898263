Imports System.Drawing.Drawing2D

Namespace Gadget1
Public Class RoundButton
    Inherits Button

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Using gP As New GraphicsPath
            ' ELLIPSE FILLS THE WHOLE CLIENT AREA, SO A 100X40 BUTTON BECOMES A 100X40 OVAL.
            gP.AddEllipse(0, 0, Me.ClientSize.Width, Me.ClientSize.Height)
            ' CLIPS DRAWING AND CLICKS TO THE ELLIPSE, RESET EACH PAINT
            Dim oldRegion As Region = Me.Region
            Me.Region = New Region(gP)
            ' DISPOSED ONLY AFTER REPLACEMENT, SO THE CONTROL NEVER HOLDS A DISPOSED REGION.
            If oldRegion IsNot Nothing Then oldRegion.Dispose()
        End Using
        ' BASE PAINTING RUNS AFTER THE REGION IS SET.
        MyBase.OnPaint(e)
    End Sub

End Class
End Namespace
