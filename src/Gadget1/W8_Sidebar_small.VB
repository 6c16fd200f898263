Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Management
Imports System.Reflection
Imports Microsoft.Win32
Imports System.ServiceProcess

Namespace Gadget1
Module RichTextBoxWrap

Public Class WrapString

    Public Shared Sub Main(wsr As String, rtbx As RichTextBox, zxzLimit As Integer)

        rtbx.Clear()

        Dim lns As String() = TryGetStringsLinesCollection(wsr, zxzLimit)

        If lns IsNot Nothing Then

            SetRTBLinesForEdit(lns, rtbx)

        End If

    End Sub

    Private Shared Function TryGetStringsLinesCollection(wsr As String, zxzLimit As Integer) As String()

        Dim wsrLength As Integer = wsr.Length

        Dim lns As String() = New String() {}

        Dim FSTLCutAt = SetStringForEdit(wsr, zxzLimit)

        Try

            If FSTLCutAt > 0 Then

                Dim FSTwsrSegment As String = wsr.Substring(0, FSTLCutAt)
                Dim FSTLCorrected As String = CheckLastRTBLineString(FSTwsrSegment)
                Dim FSTLCorrectedLength As Integer = FSTLCorrected.Length

                If wsrLength > FSTLCorrectedLength Then
                    Dim SCNDDwsrSegment As String = wsr.Substring(FSTLCorrectedLength)
                    Dim SCNDDLCutAt As Integer = SetStringForEdit(SCNDDwsrSegment, zxzLimit)

                    If SCNDDLCutAt > 0 Then
                        Dim SCNDDLwsrSegment As String = SCNDDwsrSegment.Substring(0, SCNDDLCutAt)
                        Dim SCNDDLCorrected As String = CheckLastRTBLineString(SCNDDLwsrSegment)
                        Dim SCNDDLCorrectedLength As Integer = SCNDDLCorrected.Length
                        If SCNDDwsrSegment.Length > SCNDDLCorrectedLength Then
                            Dim ThndDwsrSegment As String = wsr.Substring(SCNDDLCorrectedLength + FSTLCorrectedLength)
                            Dim ThndDLCutAt As Integer = SetStringForEdit(ThndDwsrSegment, zxzLimit)
                            If ThndDLCutAt > 0 Then
                                Dim ThndDLwsrSegment As String = ThndDwsrSegment.Substring(0, ThndDLCutAt)
                                Dim ThndDLCorrected As String = CheckLastRTBLineString(ThndDLwsrSegment)
                                lns = New String() {FSTLCorrected, SCNDDLCorrected, ThndDLCorrected}
                            ElseIf ThndDLCutAt = 0 Then
                                lns = New String() {FSTLCorrected, SCNDDLCorrected, ThndDwsrSegment}
                            End If
                        ElseIf SCNDDwsrSegment.Length <= SCNDDLCorrectedLength Then
                            lns = New String() {FSTLCorrected, SCNDDLCorrected, " "}
                        End If
                    ElseIf SCNDDLCutAt = 0 Then
                        lns = New String() {FSTLCorrected, SCNDDwsrSegment, " "}
                    End If
                ElseIf wsrLength <= FSTLCorrectedLength Then
                    lns = New String() {" ", FSTwsrSegment, " "}
                End If
            ElseIf FSTLCutAt = 0 Then
                lns = New String() {" ", wsr, " "}
            End If

        Catch ex As Exception
            Dim tShortString As String = wsr.Substring(0, 25)
            lns = New String() {tShortString, " ", " "}
        End Try

        Return lns

    End Function

    Private Shared Function CheckLastRTBLineString(twsr As String) As String
        Try
            Dim lChar = twsr.Last
            If lChar <> " " Then
                If Not twsr.StartsWith(" ") Then
                    If twsr.Contains(" ") Then
                        Dim breakIndex As Integer = twsr.LastIndexOf(" ")
                        Dim tempString As String = twsr.Substring(0, breakIndex)
                        Return tempString
                    Else
                        Return twsr
                    End If
                Else
                    Dim breakIndex As Integer = twsr.LastIndexOf(" ")
                    Dim tempString As String = twsr.Substring(1, breakIndex)
                    If tempString.Contains(" ") Then
                        Return tempString
                    Else
                        Return twsr
                    End If
                End If
            Else
                Return twsr
            End If
        Catch ex As Exception
            Return twsr
        End Try
    End Function

    Private Shared Function PixelMeasureStringWidth(sr As String) As Integer

        Dim stringSize As SizeF

        Using grfx As Graphics = Graphics.FromImage(New System.Drawing.Bitmap(1, 1))
            stringSize = grfx.MeasureString(sr, New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point))
        End Using

        Return CInt(stringSize.Width)

    End Function

    Private Shared Function GetStringLength(rtbt As String, LayoutArea As SizeF, NewStringFormat As StringFormat, ByVal intCharactersFitted As Integer, ByVal intLinesFilled As Integer) As Integer

        Dim StringLength As Integer = 0

        Dim stringSize As New SizeF

        Try

            Using grfx As Graphics = Graphics.FromImage(New System.Drawing.Bitmap(1, 1))
                stringSize = grfx.MeasureString(rtbt, New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point), LayoutArea, NewStringFormat, intCharactersFitted, intLinesFilled)
            End Using

            StringLength = intCharactersFitted

        Catch ex As Exception

        End Try

        Return StringLength

    End Function

    Private Shared Function SetStringForEdit(rtbt As String, zxzLimit As Integer) As Integer

        Dim tstrWidth As Integer = PixelMeasureStringWidth(rtbt)

        Dim lineCharFits As Integer = 0

        If tstrWidth > zxzLimit Then

            Try

                Dim FontInUse As Font = New Font("Verdana", 8.25F)
                Dim LayoutArea As SizeF = New SizeF(0, 0)
                Dim NewStringFormat As StringFormat = New StringFormat()
                Dim stringSize As New SizeF

                NewStringFormat.FormatFlags = StringFormatFlags.NoWrap

                LayoutArea.Width = CSng(zxzLimit)

                Dim intCharFitted As Integer
                Dim intLinesFilled As Integer

                lineCharFits = GetStringLength(rtbt, LayoutArea, NewStringFormat, intCharFitted, intLinesFilled)

            Catch ex As Exception

                lineCharFits = 0

            End Try

        ElseIf tstrWidth <= zxzLimit Then

            lineCharFits = 0

        End If

        Return lineCharFits

    End Function

    Public Shared Sub SetRTBLinesForEdit(lns As String(), rtxb As RichTextBox)

        rtxb.AppendText(Environment.NewLine)
        rtxb.AppendText(Environment.NewLine)
        rtxb.AppendText(Environment.NewLine)
        Application.DoEvents()

        Dim lnsList As List(Of String) = rtxb.Lines.ToList 'CONVERT(ADD/INSERT) LINES TO LIST<STRING> TO MODIFY AND ADD LINES USING VARS AND LINESARRAY

        lnsList(0) = lns(0) 'ASSIGN PREVTEXT VAR TO FIRST LINE
        lnsList(1) = lns(1) 'ASSIGN MIDTEXT VAR TO SECOND LINE
        lnsList(2) = lns(2) 'ASSIGN POSTTEXT VAR TO THIRD LINE
        Application.DoEvents()

        rtxb.Lines = lnsList.ToArray 'CONVERT BACK THE LIST<STRING> WITH THE ADDED/INSERTED LINES BACK TO ARRAY<STRING> TO ASSIGN TO THE RTB LINES
        rtxb.Refresh()

        FinalizeRTBSettings(rtxb)

    End Sub

    Public Shared Sub FinalizeRTBSettings(rtxb As RichTextBox)

        Dim lnsList As List(Of String) = rtxb.Lines.ToList 'CONVERT(ADD/INSERT) LINES TO LIST<STRING> TO MODIFY AND ADD LINES USING VARS AND LINES ARRAY

        If lnsList.Count > 3 Then

            Do
                lnsList.RemoveAt(lnsList.Count - 1)
            Loop While lnsList.Count <> 3

        End If

        If CheckEmptyString(lnsList(2)) And Not CheckEmptyString(lnsList(1)) Then
            lnsList.RemoveAt(lnsList.Count - 1)
        ElseIf CheckEmptyString(lnsList(2)) And CheckEmptyString(lnsList(1)) Then
            lnsList.RemoveAt(lnsList.Count - 1)
            lnsList.RemoveAt(lnsList.Count - 1)
        End If

        rtxb.Lines = lnsList.ToArray
        rtxb.Refresh()

    End Sub

    Public Shared Function CheckEmptyString(sr As String) As Boolean

        If String.IsNullOrEmpty((sr)) Then Return True

        For Each c As Char In sr

            If Not Char.IsWhiteSpace(c) Then Return False

        Next

        Return True

    End Function

End Class
End Module
End Namespace
