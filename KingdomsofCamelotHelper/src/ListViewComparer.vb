Option Strict Off
Option Explicit On
Imports System.Windows.Forms

''' <summary>
''' Orders two ListViewItems by the text of one column, in a direction fixed at construction,
''' reading that column as a number, a date or plain text according to the flag arrays.
''' </summary>
Class ListViewComparer
    Implements System.Collections.IComparer

    ''' <summary>
    ''' Zero-based index of the column being compared; 0 is the item's own text.
    ''' </summary>
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    ''' <summary>
    ''' Column and direction never change afterwards, so a new comparer is needed to sort another
    ''' column or to reverse the order.
    ''' </summary>
    Public Sub New(ByVal column_number As Integer, _
        ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub
    ''' <summary>
    ''' Indexed by column number; Compare grows it to reach the sorted column, and columns not
    ''' flagged sort as text.
    ''' </summary>
    Public NumericFields() As Boolean       'Holds which fields should be treated as number values
    Public DateFields() As Boolean      'Holds which fields should be treated as date values
    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object, _
        ByVal y As Object) As Integer _
        Implements System.Collections.IComparer.Compare
        '/Create array if nonexistant
        If DateFields Is Nothing Then ReDim DateFields(m_ColumnNumber)
        ' ReDim to m_ColumnNumber gives m_ColumnNumber + 1 slots, so for column 4 the array holds
        ' indices 0 to 4, all False.
        If NumericFields Is Nothing Then ReDim NumericFields(m_ColumnNumber)
        '/Increase array size if needed
        If UBound(NumericFields) < m_ColumnNumber Then
            ' Preserve keeps flags already set for lower columns while adding the missing slot.
            ReDim Preserve NumericFields(m_ColumnNumber)
            NumericFields(m_ColumnNumber) = False
        End If
        If UBound(DateFields) < m_ColumnNumber Then
            ReDim Preserve DateFields(m_ColumnNumber)
            DateFields(m_ColumnNumber) = False
        End If

        '/Do sorting
        Dim itemX As ListViewItem = CType(x, ListViewItem)
        Dim itemY As ListViewItem = CType(y, ListViewItem)
        Dim string_x As String
        Dim string_y As String
        Try
            ' An item with too few subitems is read as an empty cell rather than indexed out of
            ' range.
            If itemX.SubItems.Count <= m_ColumnNumber Then
                string_x = ""
            Else
                string_x = itemX.SubItems(m_ColumnNumber).Text
            End If
            If itemY.SubItems.Count <= m_ColumnNumber Then
                string_y = ""
            Else
                string_y = itemY.SubItems(m_ColumnNumber).Text
            End If

            'Handle sort of numbers
            If NumericFields(m_ColumnNumber) Then
                'Remove + (considered higher than -)
                Select Case Left(string_x, 1)
                    ' Strips a leading sign and the space after it, so "+ 300" and "-300" both
                    ' become "300" and the sign never affects order. An empty cell has no first
                    ' character and is left as it is.
                    Case "+"
                        string_x = string_x.TrimStart("+"c)
                        string_x = string_x.TrimStart(" "c)
                    Case "-"
                        string_x = string_x.TrimStart("-"c)
                        string_x = string_x.TrimStart(" "c)
                End Select
                'Remove +
                Select Case Left(string_y, 1)
                    Case "+"
                        string_y = string_y.TrimStart("+"c)
                        string_y = string_y.TrimStart(" "c)
                    Case "-"
                        string_y = string_y.TrimStart("-"c)
                        string_y = string_y.TrimStart(" "c)
                End Select
                ' If either text fails to parse as a Double, the handler below falls back to a
                ' text compare of the stripped strings.
                Try
                    If m_SortOrder = SortOrder.Ascending Then
                        ' Compares by value, so "20" against "100" returns -1, whereas a text
                        ' compare would put "100" first.
                        If Double.Parse(string_x) > Double.Parse(string_y) Then
                            Return 1
                        ElseIf Double.Parse(string_x) = Double.Parse(string_y) Then
                            Return 0
                        Else
                            Return -1
                        End If
                    Else
                        ' Descending order swaps the operands instead of negating the result.
                        If Double.Parse(string_y) > Double.Parse(string_x) Then
                            Return 1
                        ElseIf Double.Parse(string_x) = Double.Parse(string_y) Then
                            Return 0
                        Else
                            Return -1
                        End If
                    End If
                Catch ex As Exception
                    If (m_SortOrder = SortOrder.Ascending) Then
                        Return String.Compare(string_x, string_y)
                    Else
                        Return String.Compare(string_y, string_x)
                    End If
                End Try

            End If
            'Handle sort of dates
            If (DateFields(m_ColumnNumber)) Then
                'Convert strings to dateimes
                Dim xVal As Date
                Dim yVal As Date
                ' Empty or "Never" maps to the earliest possible date, "Current" to the present
                ' moment and "Estimated" to the latest date, so in ascending order never-seen rows
                ' come first and estimated rows come last.
                If string_x = Nothing OrElse string_x = "" OrElse string_x.ToUpper = "NEVER" Then
                    xVal = Date.MinValue
                ElseIf string_x.ToUpper = "CURRENT" Then
                    xVal = Now
                ElseIf string_x.ToUpper = "ESTIMATED" Then
                    xVal = Date.MaxValue
                Else
                    ' Parses with the current culture; text that is not a date throws to the outer
                    ' handler, which returns 0.
                    xVal = Date.Parse(string_x)
                End If
                If string_y = Nothing OrElse string_y = "" OrElse string_y.ToUpper = "NEVER" Then
                    yVal = Date.MinValue
                ElseIf string_y.ToUpper = "CURRENT" Then
                    yVal = Now
                ElseIf string_y.ToUpper = "ESTIMATED" Then
                    yVal = Date.MaxValue
                Else
                    yVal = Date.Parse(string_y)
                End If

                'Use system function for date compare
                If m_SortOrder = SortOrder.Ascending Then
                    Return Date.Compare(xVal, yVal)
                Else
                    Return Date.Compare(yVal, xVal)
                End If

            End If
            'Handle string sort or default
            If (m_SortOrder = SortOrder.Ascending) Then
                ' Reached only when the column is flagged neither numeric nor date, because those
                ' branches always return.
                Return String.Compare(string_x, string_y)
            Else
                Return String.Compare(string_y, string_x)
            End If

        Catch ex As Exception
            ' Any failure, such as a non-ListViewItem argument or an unparsable date, reports the
            ' two items as equal.
            Return 0        'return the same when exception is thrown
        End Try

    End Function
End Class
