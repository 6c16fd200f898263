Namespace Gadget1
''' <summary>
''' The sidebar's flat progress bar under the name Gadget1's designers give it.
''' </summary>
Public Class SmoothProgressBar
    Inherits W8_Sidebar.SmoothProgressBar
End Class

''' <summary>
''' The vertical tab control under the name Gadget1's designers give it.
''' </summary>
Public Class TabControlVertical
    Inherits W8_Sidebar.TabControlVertical
End Class
End Namespace
