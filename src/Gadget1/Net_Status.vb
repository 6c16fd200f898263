Namespace Gadget1
''' <summary>
''' The network report that Form1's Label78 opens: the computer name in Label2 and the network
''' adapter in use in Label6 and Label7, all filled by Form1.OpenNetCon.
''' </summary>
Public Class Net_Status
End Class
End Namespace
