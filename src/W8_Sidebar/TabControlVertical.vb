' Owner-drawn TabControl that keeps its tabs along the top edge and paints them into an off-screen
' bitmap. Each tab gets one of two alternating dark shades, with the selected tab captioned in
' orange and the others in sky blue. The constructor sets fixed 150 by 25 tabs and the paint
' styles, and the handle override fixes the alignment. OnPaint does all the drawing, while the
' BackColor override keeps its colour in its own field, hidden from the property grid.
Imports System.Drawing.Drawing2D

Namespace W8_Sidebar
Public Class TabControlVertical
    Inherits TabControl

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.ResizeRedraw Or _
                 ControlStyles.UserPaint Or _
                 ControlStyles.OptimizedDoubleBuffer, True)
        DoubleBuffered = True

        Me.Appearance = TabAppearance.Normal
        Me.SizeMode = TabSizeMode.Fixed
        Me.ItemSize = New Size(150, 25)


    End Sub

  
    ''' <summary>
    ''' Browsable(False) hides the property in the designer. The setter stores the value only in
    ''' _BackColor and does not pass it to the base control, so the fixed clear colour in OnPaint
    ''' still decides the background.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return _BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)

            _BackColor = value
        End Set
    End Property
    Private _BackColor As Color

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()

        Alignment = TabAlignment.Top

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim B As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim G As Graphics = Graphics.FromImage(B)
        Dim LighterSolidBrush As SolidBrush = New SolidBrush(Color.FromArgb(0, 5, 8))
        ' This darker shade is lighter than the one in the left-side control, so the stripes
        ' contrast more. Even tabs use the background colour and blend into it.
        Dim DarkerSolidBrush As SolidBrush = New SolidBrush(Color.FromArgb(35, 40, 45))
        G.Clear(Color.FromArgb(0, 5, 8))


        Dim x As Integer


        For x = 0 To Me.TabCount - 1

            Dim ItemBound As Rectangle = Me.GetTabRect(x)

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
        MyBase.OnPaint(e)

    End Sub
    

   
End Class
End Namespace
