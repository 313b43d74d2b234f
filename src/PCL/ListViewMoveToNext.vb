Namespace PCL
Public Class ListViewMoveToNext

    ''' <summary>
    ''' Removes the selected row and selects the row that takes its place, or the new last row
    ''' when the last one was removed. An emptied list is left with nothing selected.
    ''' </summary>
    Public Shared Sub DeleteMoveToNext(ByVal listView As ListView)
        Dim index As Integer = listView.SelectedIndices(0)
        listView.Items.RemoveAt(index)
        If listView.Items.Count > 0 Then
            listView.Items(Math.Min(index, listView.Items.Count - 1)).Selected = True
        End If
    End Sub

End Class
End Namespace
