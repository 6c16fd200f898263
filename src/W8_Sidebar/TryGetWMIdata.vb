' Runs a WMI query for every instance of one class and fills a ListView with the results. Each
' returned object becomes a group, and each of its properties becomes an item whose text is the
' property name and whose sub-item is the value. The shared tgwmStopper field is polled throughout
' so another caller can halt a run. Every exit, whether finished, stopped or failed, passes
' through the here2 cleanup that disposes the query objects. Status and errors go to text boxes on
' W8_Main_Info, and a 10 ms sleep per object and per property paces the work.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Management
Imports System.ServiceProcess
Imports System.Threading
Imports OpenHardwareMonitor.Hardware

Namespace W8_Sidebar
Public NotInheritable Class TryGetWMIdata

    ''' <summary>
    ''' Stop flag: 0 lets a run add data, and 1 makes the next check jump to cleanup. Any other
    ''' value adds nothing but lets the loops run on.
    ''' </summary>
    Public Shared tgwmStopper As Integer
    Public Shared newLST As ListView = New ListView
    ''' <summary>
    ''' Because this field is shared, each call replaces it, and the cleanup disposes it and sets it
    ''' to Nothing. Two runs at once would share this one field.
    ''' </summary>
    Public Shared wmisearcher As ManagementObjectSearcher = Nothing
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Fills the shared newLST list rather than a list passed in by the caller.
    ''' </summary>
    Public Shared Sub GetWMIdata(ByVal Key As String, ByVal DontInsertNull As Boolean)
        WorkWMIdata(Key, newLST, DontInsertNull)

    End Sub

    Public Shared Sub WorkWMIdata(ByVal Key As String, ByRef lst As ListView, ByVal DontInsertNull As Boolean)

        lst.Items.Clear()

        ' Key is appended as is, so Key "Win32_Processor" yields the query "select * from
        ' Win32_Processor".
        wmisearcher = New ManagementObjectSearcher(Convert.ToString("select * from ") + Key)
        Dim wmiResults As ManagementObjectCollection = Nothing
        Try
            ' Get runs the query. A bad class name or a WMI failure lands in the outer Catch,
            ' which shows the message.
            wmiResults = wmisearcher.Get
            For Each searchInfo As ManagementObject In wmiResults

                Thread.Sleep(10)
                If tgwmStopper = 0 Then

                    If tgwmStopper = 1 Then
                        GoTo here2
                    End If

                    Dim itemGroup As ListViewGroup
                    Try
                        ' The object's Name property names the group. If reading or converting it
                        ' throws, for example when there is no such property or the value is
                        ' Nothing, the object's own string form is used instead.
                        itemGroup = lst.Groups.Add(searchInfo("Name").ToString(), searchInfo("Name").ToString())

                    Catch ex As System.Exception
                        itemGroup = lst.Groups.Add(searchInfo.ToString(), searchInfo.ToString())

                    End Try

                    If tgwmStopper = 1 Then
                        GoTo here2
                    End If

                    ' An object with no properties ends the whole run, not just this object.
                    If searchInfo.Properties.Count <= 0 Then
                        W8_Main_Info.errorTxTbox.Text = "No Information Available"
                        GoTo here2
                    End If
                    For Each property_Data As PropertyData In searchInfo.Properties

                        Thread.Sleep(10)

                        If tgwmStopper = 0 Then
                            Dim subitemtry1 As New ListViewItem(itemGroup)
                            subitemtry1.Text = property_Data.Name

                            ' exists1 is 0 when the value is Nothing or an empty string, which
                            ' sends the property to the placeholder or skip branch below.
                            Dim exists1 As Integer = 1
                            If property_Data.Value Is Nothing Then
                                exists1 = 0

                            ElseIf property_Data.Value.ToString = "" Then
                                exists1 = 0
                            End If
                            Dim tyopy As String
                            If exists1 = 1 Then
                                tyopy = property_Data.Value.GetType.ToString
                                ' Array values are joined with a space after each element, so a
                                ' UInt16 array {3, 5} shows as "3 5 ".
                                If tyopy = "System.String[]" Then
                                    If tgwmStopper = 0 Then

                                        Dim stringbuilder As String(), srings As String = ""
                                        stringbuilder = CType(property_Data.Value, String())
                                        For Each singleString As String In stringbuilder
                                            srings = srings + singleString + " "
                                            If tgwmStopper = 1 Then
                                                GoTo here2
                                            End If

                                        Next
                                        subitemtry1.SubItems.Add(srings)
                                    Else
                                        If tgwmStopper = 1 Then
                                            searchInfo.Dispose()
                                            GoTo here2
                                        End If
                                    End If

                                ElseIf tyopy = "System.UInt16[]" Then
                                    If tgwmStopper = 0 Then
                                        Dim stringbuilder As UInt16(), srings As String = ""
                                        stringbuilder = CType(property_Data.Value, UInt16())

                                        For Each singleString As UInt16 In stringbuilder

                                            srings = srings + singleString.ToString + " "
                                            If tgwmStopper = 1 Then
                                                GoTo here2
                                            End If

                                        Next
                                        subitemtry1.SubItems.Add(srings)
                                    Else
                                        If tgwmStopper = 1 Then
                                            searchInfo.Dispose()
                                            GoTo here2
                                        End If
                                    End If


                                Else
                                    If tgwmStopper = 1 Then
                                        searchInfo.Dispose()
                                        GoTo here2
                                    End If
                                    If tgwmStopper = 0 Then
                                        subitemtry1.SubItems.Add(property_Data.Value.ToString)

                                    End If

                                End If
                            ElseIf DontInsertNull = False Then
                                ' With DontInsertNull False, empty properties still get a row
                                ' marked as having no information.
                                subitemtry1.SubItems.Add("No Information available")
                            Else

                                If tgwmStopper = 1 Then
                                    searchInfo.Dispose()
                                    GoTo here2
                                End If
                                ' With DontInsertNull True, the property is skipped: the jump
                                ' passes the Add and lands at the end of the loop body.
                                GoTo hereifwewasrunning
                            End If
                            ' The item was created with the object's group, so it is listed under
                            ' that object.
                            lst.Items.Add(subitemtry1)


                        Else
                            If tgwmStopper = 1 Then
                                searchInfo.Dispose()
                                GoTo here2
                            End If

                        End If
hereifwewasrunning:
                    Next
                Else
                    If tgwmStopper = 1 Then
                        searchInfo.Dispose()
                        GoTo here2
                    End If

                End If
                searchInfo.Dispose()
            Next
            ' OK is written after the last object, again in the Catch, and once more in cleanup.
            W8_Main_Info.myprobTxTbox.Text = "OK"
            If tgwmStopper = 1 Then
                GoTo here2
            End If
        Catch exc As Exception
            W8_Main_Info.errorTxTbox.Text = exc.Message
            W8_Main_Info.myprobTxTbox.Text = "OK"
            If tgwmStopper = 1 Then
                GoTo here2
            End If
        End Try
here2:
        ' Each cleanup step has its own empty Try, so a failure in one does not skip the others.
        Try
            If wmiResults IsNot Nothing Then
                wmiResults.Dispose()
            End If
        Catch ex As Exception

        End Try
        Try
            wmisearcher.Dispose()

        Catch ex As Exception

        End Try
        Try
            wmisearcher = Nothing
        Catch ex As Exception

        End Try
        Try

            W8_Main_Info.myprobTxTbox.Text = "OK"
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
