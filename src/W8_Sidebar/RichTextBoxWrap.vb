' Breaks a string into at most three lines that each fit within zxzLimit pixels when drawn in
' 8.25-point Verdana, then writes them into a RichTextBox. Main clears the box, and
' TryGetStringsLinesCollection repeatedly asks SetStringForEdit how many characters fit, trimming
' each piece back to a space with CheckLastRTBLineString. SetRTBLinesForEdit puts the three pieces
' into the box's first lines, and FinalizeRTBSettings then drops trailing blank lines. Text that
' does not fit in the third line is not shown.
Namespace W8_Sidebar
Module RichTextBoxWrap
Public Class WrapString
    Private Sub New()
    End Sub

    Public Shared Sub Main(wsr As String, rtbx As RichTextBox, zxzLimit As Integer)
        rtbx.Clear()
        Dim rgs() As String
        rgs = TryGetStringsLinesCollection(wsr, zxzLimit)
        If IsNothing(rgs) = False Then

            SetRTBLinesForEdit(rgs, rtbx)

        End If
    End Sub
    ''' <summary>
    ''' Returns three strings, one per line. Each step takes the characters that fit, trims them to
    ''' a word boundary, and continues from wsr at the total length consumed so far. When the whole
    ''' text fits, it goes in the middle slot with single-space placeholders around it, e.g. {" ",
    ''' "Hi", " "}.
    ''' </summary>
    Private Shared Function TryGetStringsLinesCollection(wsr As String, zxzLimit As Integer) As String()
        Dim nmb As Integer = wsr.Length
        Dim ruleline As Integer
        Dim rgs(-1) As String
        ruleline = SetStringForEdit(wsr, zxzLimit)
        Try

            If ruleline > 0 Then
                Dim newline1 As String = wsr.Substring(0, ruleline)
                Dim ColCheck As String = CheckLastRTBLineString(newline1)
                Dim NmbRepeatCHR As Integer = ColCheck.Length
                If nmb > NmbRepeatCHR Then
                    Dim newline2 As String = wsr.Substring(NmbRepeatCHR)
                    Dim ruleline2 As Integer
                    ruleline2 = SetStringForEdit(newline2, zxzLimit)
                    If ruleline2 > 0 Then
                        Dim newline3 As String = newline2.Substring(0, ruleline2)
                        Dim ColCheck2 As String = CheckLastRTBLineString(newline3)
                        Dim NmbRepeatCHR2 As Integer = ColCheck2.Length
                        If newline2.Length > NmbRepeatCHR2 Then
                            ' The offset is the sum of both consumed lengths, because newline2
                            ' itself began at NmbRepeatCHR within wsr.
                            Dim newline4 As String = wsr.Substring(NmbRepeatCHR2 + NmbRepeatCHR)
                            Dim ruleline3 As Integer
                            ruleline3 = SetStringForEdit(newline4, zxzLimit)
                            If ruleline3 > 0 Then
                                Dim newline5 As String = newline4.Substring(0, ruleline3)
                                Dim ColCheck3 As String = CheckLastRTBLineString(newline5)
                                ' The third line keeps only its fitting, trimmed prefix, and
                                ' whatever follows it is dropped.
                                rgs = {ColCheck, ColCheck2, ColCheck3}
                            ElseIf ruleline3 = 0 Then
                                rgs = {ColCheck, ColCheck2, newline4}
                            End If
                        ElseIf newline2.Length <= NmbRepeatCHR2 Then
                            rgs = {ColCheck, ColCheck2, " "}
                        End If
                    ElseIf ruleline2 = 0 Then
                        rgs = {ColCheck, newline2, " "}
                    End If
                ElseIf nmb <= NmbRepeatCHR Then
                    rgs = {" ", newline1, " "}
                End If
            ElseIf ruleline = 0 Then
                rgs = {" ", wsr, " "}
            End If
        Catch ex As Exception
            ' On any exception the first 25 characters go on the top line.
            Dim newline1 As String = wsr.Substring(0, 25)
            rgs = {newline1, " ", " "}
        End Try
        Return rgs
    End Function
    ''' <summary>
    ''' Trims a fitting prefix back to a word boundary. For example, "hello big world" ends in a
    ''' non-space, does not start with a space and contains one, so it is cut before the last space
    ''' at index 9. This gives "hello big" (9 characters), and the caller resumes at " world". A
    ''' piece ending in a space, or one with no space at all, is returned unchanged, so a long word
    ''' gets split mid-word.
    ''' </summary>
    Private Shared Function CheckLastRTBLineString(twsr As String) As String
        Dim ColCheck As String
        Dim tws As String
        Dim lcs As String
        Try
            ' Last throws on an empty string, and the catch then returns it unchanged.
            tws = twsr.Last
            lcs = " "
            If tws <> lcs Then
                If twsr.StartsWith(lcs) = False Then
                    If twsr.Contains(" ") = True Then
                        Dim lastchar As Integer = twsr.LastIndexOf(lcs)
                        Dim elcws As String = twsr.Substring(0, lastchar)
                        ColCheck = elcws
                    Else : ColCheck = twsr
                    End If
                Else
                    ' For a piece that starts with the space left by the previous cut, the
                    ' characters from index 1 through the last space are taken, which drops the
                    ' leading space. If that span contains no space, the piece is kept whole.
                    Dim lastchar As Integer = twsr.LastIndexOf(lcs)
                    Dim elcws As String = twsr.Substring(1, lastchar)
                    If elcws.Contains(" ") = True Then
                        ColCheck = elcws
                    Else : ColCheck = twsr
                    End If
                End If
            Else
                ColCheck = twsr
            End If
        Catch ex As Exception
            ColCheck = twsr
        End Try

        Return ColCheck
    End Function
    ''' <summary>
    ''' Measures the drawn width on a throwaway 1x1 bitmap with the same font that is used to count
    ''' fitting characters, and CInt rounds the result to the nearest pixel.
    ''' </summary>
    Private Shared Function PixelMeasureStringWidth(sr As String) As Integer
        Dim sz As System.Drawing.SizeF
        Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp), fnt As New Font("Verdana", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            sz = g.MeasureString(sr, fnt)
        End Using
        Return CInt(sz.Width)
    End Function

    Private Shared Function GetStringLength(rtbt As String, LayoutArea As SizeF, _
                                            NewStringFormat As StringFormat, _
                                           intCharactersFitted As Integer, _
                                           intLinesFilled As Integer) As Integer
        Dim NewStringLenght As Integer = 0
        Dim sfr As New SizeF
        Try
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp), fnt As New Font("Verdana", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                sfr = g.MeasureString(rtbt, _
                        fnt, _
                                     LayoutArea, NewStringFormat, _
                                     intCharactersFitted, intLinesFilled)
            End Using
            ' The MeasureString overload writes the number of characters that fit into
            ' intCharactersFitted. An exception leaves the result at 0.
            NewStringLenght = intCharactersFitted
        Catch ex As Exception

        End Try

        Return NewStringLenght
    End Function
    ''' <summary>
    ''' Returns 0 when the text already fits within zxzLimit pixels or measuring fails. Otherwise it
    ''' returns how many leading characters fit in a layout area zxzLimit wide. Callers treat 0 as
    ''' "use the remaining text whole".
    ''' </summary>
    Private Shared Function SetStringForEdit(rtbt As String, zxzLimit As Integer) As Integer
        Dim stringmeasure As Integer = PixelMeasureStringWidth(rtbt)

        Dim ruleline As Integer = 0
        If stringmeasure > zxzLimit Then
            Try
                Dim LayoutArea As SizeF
                Dim fontm As New Font("Verdana", 8.25)
                Dim fkl As New SizeF

                Dim intCharactersFitted, intLinesFilled As Integer
                LayoutArea = New SizeF
                Using NewStringFormat As New StringFormat
                ' NoWrap keeps the measurement to a single line, so the fitted count covers one
                ' line only.
                NewStringFormat.FormatFlags = StringFormatFlags.NoWrap
                LayoutArea.Width = zxzLimit
                ruleline = GetStringLength(rtbt, LayoutArea, NewStringFormat, intCharactersFitted, intLinesFilled)
                End Using

            Catch ex As Exception
                ruleline = 0
            End Try

        ElseIf stringmeasure <= zxzLimit Then
            ruleline = 0

        End If
        Return ruleline
    End Function

    ''' <summary>
    ''' Requires at least three entries in lns. After Clear, the three appended newlines make Lines
    ''' hold at least three entries, so indexes 0 to 2 can be assigned. The whole array is then
    ''' written back, because changing the returned copy does not change the box.
    ''' </summary>
    Public Shared Sub SetRTBLinesForEdit(lns() As String, rtxb As RichTextBox)
        rtxb.AppendText(Environment.NewLine)
        rtxb.AppendText(Environment.NewLine)
        rtxb.AppendText(Environment.NewLine)
        Application.DoEvents()
        Dim tList As List(Of String) = rtxb.Lines.ToList
        tList(0) = lns(0)
        tList(1) = lns(1)
        tList(2) = lns(2)
        Application.DoEvents()
        rtxb.Lines = tList.ToArray
        rtxb.Refresh()
        FinalizeRTBSettings(rtxb)

    End Sub

    ''' <summary>
    ''' Cuts Lines to exactly three, discarding any lines left after the appended newlines. It then
    ''' removes a blank third line, and when the second line is blank too, it removes both, leaving
    ''' one line. There must be at least three lines, or Item(2) throws. For example, {" ", "Hi", "
    ''' "} becomes {" ", "Hi"}.
    ''' </summary>
    Public Shared Sub FinalizeRTBSettings(rtxb As RichTextBox)

        Dim tList As List(Of String) = rtxb.Lines.ToList
        If tList.Count > 3 Then
            Do
                tList.RemoveAt(tList.Count - 1)
            Loop While tList.Count <> 3
        End If
        If (CheckEmptyString(tList.Item(2)) And Not CheckEmptyString(tList.Item(1))) = True Then
            tList.RemoveAt(tList.Count - 1)
        ElseIf (CheckEmptyString(tList.Item(2)) And CheckEmptyString(tList.Item(1))) = True Then
            tList.RemoveAt(tList.Count - 1)
            tList.RemoveAt(tList.Count - 1)
        End If
        rtxb.Lines = tList.ToArray
        rtxb.Refresh()
    End Sub

    ''' <summary>
    ''' True for Nothing, for an empty string, and for whitespace-only text such as the " "
    ''' placeholders.
    ''' </summary>
    Public Shared Function CheckEmptyString(sr As String) As Boolean
        If String.IsNullOrEmpty(sr) Then
            Return True
        End If

        For Each c As Char In sr
            If Char.IsWhiteSpace(c) = False Then
                Return False
            End If
        Next
        Return True
    End Function

End Class
End Module
End Namespace
