''' <summary>
''' Returns the source items with duplicates removed, keeping the first-seen order. Each item is
''' checked with List.Contains, so the cost grows quadratically.
''' </summary>
Public Module Extension
    Public Function Distinct(Of T)(ByVal source As IEnumerable(Of T)) As IEnumerable(Of T)
        Dim items As New List(Of T)()
        For Each item As T In source
            If Not items.Contains(item) Then
                items.Add(item)
            End If
        Next
        Return items
    End Function
End Module
