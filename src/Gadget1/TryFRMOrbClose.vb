Namespace Gadget1
Partial Public Class Form1

    Public Class TryFRMOrbClose
        ''' <summary>
        ''' Closes the start menu and the orb if they are open, so they go with the sidebar. Forms
        ''' that were never opened are not created for this.
        ''' </summary>
        Public Shared Sub TryClosingStartMenu()
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If TypeOf frm Is W8Start OrElse TypeOf frm Is W8_Orb Then
                    Try
                        frm.Close()
                    Catch ex As Exception
                    End Try
                End If
            Next
        End Sub
    End Class

End Class
End Namespace
