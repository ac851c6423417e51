Imports System.Reflection

''' <summary>
''' Orders items of T by the field or property that SortString names, using that member's own
''' comparison, so SortString "ReportDate" puts reports from the oldest to the newest.
''' </summary>
Public Class Sorter(Of T)
    Implements IComparer(Of T)

    Public SortString As String

    Public Function Compare(ByVal x As T, ByVal y As T) As Integer Implements IComparer(Of T).Compare
        Dim xValue As IComparable = CType(GetValue(x), IComparable)
        Dim yValue As Object = GetValue(y)
        ' An empty value sorts before any other.
        If xValue Is Nothing Then Return IIf(yValue Is Nothing, 0, -1)
        Return xValue.CompareTo(yValue)
    End Function

    Private Function GetValue(ByVal Item As T) As Object
        Dim Field As FieldInfo = GetType(T).GetField(SortString)
        If Field IsNot Nothing Then Return Field.GetValue(Item)
        Return GetType(T).GetProperty(SortString).GetValue(Item, Nothing)
    End Function

End Class
