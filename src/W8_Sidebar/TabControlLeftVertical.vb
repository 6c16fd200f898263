' Owner-drawn TabControl that puts its tabs down the left edge and paints them itself. Each paint
' draws every tab header into an off-screen bitmap, striping alternate tabs in two near-black
' shades. The selected tab's caption is written in orange and the rest in sky blue, and then the
' bitmap is copied to the screen.
Namespace W8_Sidebar
Public Class TabControlLeftVertical
    Inherits TabControl

    Public Sub New()
        MyBase.New()
        ' UserPaint together with AllPaintingInWmPaint sends all drawing through OnPaint, and
        ' double buffering together with the bitmap below avoids flicker on resize.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
            ControlStyles.ResizeRedraw Or _
            ControlStyles.UserPaint Or _
            ControlStyles.OptimizedDoubleBuffer, True)
        DoubleBuffered = True

        Me.Appearance = TabAppearance.Normal
        Me.SizeMode = TabSizeMode.Fixed
        Me.ItemSize = New Size(100, 30)


    End Sub

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()

        ' Alignment is set after the base handle exists, so it is applied again whenever the
        ' handle is recreated.
        Alignment = TabAlignment.Left

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim B As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim G As Graphics = Graphics.FromImage(B)
        Dim LighterSolidBrush As SolidBrush = New SolidBrush(Color.FromArgb(0, 5, 8))
        Dim DarkerSolidBrush As SolidBrush = New SolidBrush(Color.FromArgb(10, 15, 20))
        G.Clear(Color.FromArgb(0, 5, 8))


        Dim x As Integer


        For x = 0 To Me.TabCount - 1

            Dim ItemBound As Rectangle = Me.GetTabRect(x)

            ' Odd indexes get the darker fill: tab 0 is light, tab 1 dark and tab 2 light.
            If x Mod 2 = 1 Then
                G.FillRectangle(DarkerSolidBrush, ItemBound)

            Else
                G.FillRectangle(LighterSolidBrush, ItemBound)


            End If

            If x = Me.SelectedIndex Then

                G.DrawString(TabPages(x).Text, Me.Font, Brushes.Orange, ItemBound, New StringFormat() With { _
                                                                                                                            .Alignment = StringAlignment.Center, _
                                                                                                                           .LineAlignment = StringAlignment.Center})
            Else

                G.DrawString(TabPages(x).Text, Me.Font, Brushes.DeepSkyBlue, ItemBound, New StringFormat() With { _
                                                                                                                                  .Alignment = StringAlignment.Center, _
                                                                                                                                 .LineAlignment = StringAlignment.Center})
            End If


        Next

        e.Graphics.DrawImage(B, 0, 0)

        G.Dispose()
        B.Dispose()
        LighterSolidBrush.Dispose()
        DarkerSolidBrush.Dispose()
        ' The base call after the copy lets Paint event handlers draw over the custom tabs.
        MyBase.OnPaint(e)

    End Sub
End Class
End Namespace
