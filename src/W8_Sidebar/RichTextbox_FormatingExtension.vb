' Supplies two IComparer implementations for sorting DataGridView rows and a helper that joins the
' first three lines of a RichTextBox into one space-separated string. Each comparer reads fixed
' cell indexes: 2 for the name text, 1 for a date and 0 as a tiebreak. Each comparer also flips
' the sign of its result when the sort order is descending. RTBTextArrange does all its work in
' its constructor and leaves the result in the public _newSr field.
Imports System.Windows.Forms
Namespace W8_Sidebar
Public NotInheritable Class NameRowComparer
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Sign applied to every comparison result; it stays 1 for SortOrder.None, so None sorts the
    ''' same way as Ascending.
    ''' </summary>
    Private sortNameOrderModifier As Integer = 1

    Public Sub New(ByVal sortNameOrder As System.Windows.Forms.SortOrder)

        If sortNameOrder = Windows.Forms.SortOrder.Descending Then

            sortNameOrderModifier = -1
        ElseIf sortNameOrder = Windows.Forms.SortOrder.Ascending Then

            sortNameOrderModifier = 1
        End If

    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim Date1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
        Dim Date2 As DataGridViewRow = DirectCast(y, DataGridViewRow)


        ' Cell 2 text is lowercased first so letter case does not decide the order; String.Compare
        ' here is culture-sensitive, and a Nothing cell value throws out of the sort.
        Dim compareResult As Integer = String.Compare(Date1.Cells(2).Value.ToString().ToLower(), Date2.Cells(2).Value.ToString().ToLower())
        If compareResult = 0 Then

            ' Rows with equal names are ordered by the text of cell 0, with case counting.
            compareResult = String.Compare(Date1.Cells(0).Value.ToString(), Date2.Cells(0).Value.ToString())

        End If

        ' Multiplying by -1 reverses the order: a result of -1 (x sorts first) becomes 1 when
        ' descending.
        Return compareResult * sortNameOrderModifier
    End Function

End Class

Public NotInheritable Class DateTimeRowComparer
    Implements System.Collections.IComparer

    Private sortOrderModifier As Integer = 1

    Public Sub New(ByVal sortOrder As System.Windows.Forms.SortOrder)

        If sortOrder = Windows.Forms.SortOrder.Descending Then

            sortOrderModifier = -1
        ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then

            sortOrderModifier = 1
        End If

    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim Date1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
        Dim Date2 As DataGridViewRow = DirectCast(y, DataGridViewRow)

        ' Cell 1 text is parsed with Convert.ToDateTime under the current culture; text that is
        ' not a date throws out of Compare.
        Dim compareResult As Integer = DateTime.Compare(Convert.ToDateTime(Date1.Cells(1).Value.ToString()), Convert.ToDateTime(Date2.Cells(1).Value.ToString()))
        If compareResult = 0 Then

            Try
                ' Rows with equal dates are ordered by the text of cell 2, with case counting.
                compareResult = String.Compare(Date1.Cells(2).Value.ToString(), Date2.Cells(2).Value.ToString())
            Catch ex As Exception
                ' If reading cell 2 fails, the date comparison is run again, so equal dates keep a
                ' result of 0.
                compareResult = DateTime.Compare(Convert.ToDateTime(Date1.Cells(1).Value.ToString()), Convert.ToDateTime(Date2.Cells(1).Value.ToString()))
            End Try
        End If

        Return compareResult * sortOrderModifier

    End Function

End Class


End Namespace
Namespace W8_Sidebar
Public NotInheritable Class RTBTextArrange

    Public Sub New(ByVal _RTB As System.Windows.Forms.RichTextBox)
    ' Formatting runs once, here; later edits to the RichTextBox do not change _newSr.
    Me._newSr = Me.FormatingRTBText(_RTB)
    End Sub

    Public _newSr As String

    ''' <summary>
    ''' Lines(index) past the last line throws, and the catch returns " ", which counts as blank in
    ''' FormatingRTBText.
    ''' </summary>
    Private Function GetLine(ByVal _xrtb As System.Windows.Forms.RichTextBox, ByVal _z As Integer) As String
        Dim ReturnValue As String
        Try
            ReturnValue = _xrtb.Lines(_z)
        Catch ex As Exception
            ReturnValue = " "
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Each non-blank line among the first three gets a trailing space, blank branches add padding,
    ''' and the final Replace shrinks the padding; lines "a", "b", "c" give "a b c ".
    ''' </summary>
    Private Function FormatingRTBText(ByVal _rtb As System.Windows.Forms.RichTextBox) As String
        Dim _Line_0 As String = GetLine(_rtb, 0)
        Dim _Line_1 As String = GetLine(_rtb, 1)
        Dim _Line_2 As String = GetLine(_rtb, 2)

        Dim _newLine_with_spaces As String = ""
        If Not String.IsNullOrWhiteSpace(_Line_0) Then
            _Line_0 += " "


            If Not String.IsNullOrWhiteSpace(_Line_1) Then
                _Line_1 += " "

                If Not String.IsNullOrWhiteSpace(_Line_2) Then

                    _Line_2 += " "
                    _newLine_with_spaces = _Line_0 + _Line_1 + _Line_2

                Else

                    _newLine_with_spaces = _Line_0 + _Line_1 + " "

                End If

            Else

                _newLine_with_spaces = _Line_0 + "  "

            End If

        Else

            If Not String.IsNullOrWhiteSpace(_Line_1) Then
                _Line_1 += " "


                If Not String.IsNullOrWhiteSpace(_Line_2) Then

                    _Line_2 += " "
                    _newLine_with_spaces = _Line_1 + _Line_2 + " "

                Else

                    _newLine_with_spaces = _Line_1 + "  "

                End If

            Else

                _newLine_with_spaces = _Line_2 + "  "

            End If

        End If

        If _newLine_with_spaces.Contains("  ") Then
            _newLine_with_spaces = _newLine_with_spaces.Replace("  ", " ")
        End If
        Return _newLine_with_spaces
    End Function
End Class
End Namespace
