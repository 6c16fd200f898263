Imports System.Runtime.InteropServices

Namespace Gadget1
''' <summary>
''' The power functions of powrprof.dll. Both take and return a one-byte BOOLEAN, so the result is
''' read as a Byte: 0 is false.
''' </summary>
Public Class Win32API
    <DllImport("powrprof.dll")> _
    Public Shared Function IsPwrHibernateAllowed() As Byte
    End Function
    ''' <summary>
    ''' Hibernate 1 hibernates and 0 sleeps; DisableWakeEvent 1 keeps wake timers from waking the
    ''' computer.
    ''' </summary>
    <DllImport("powrprof.dll", SetLastError:=True)> _
    Public Shared Function SetSuspendState(ByVal Hibernate As Integer, ByVal ForceCritical As Integer, ByVal DisableWakeEvent As Integer) As Byte
    End Function
End Class
End Namespace
