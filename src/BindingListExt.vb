Imports System.ComponentModel
''' <summary>
''' 行の移動ができるBindingList
''' </summary>
Public Class BindingListExt(Of T)
    Inherits BindingList(Of T)

    ''' <summary>
    ''' 一つ前と入れ替え、新しい位置を返す（先頭ならそのまま）
    ''' </summary>
    Public Function MovePrevious(index As Integer) As Integer
        ' An index at or before the start, or past the end, is returned unchanged, so a caller can
        ' tell nothing moved by comparing: index 0 returns 0.
        If index <= 0 OrElse index >= Count Then Return index
        Swap(index, index - 1)
        Return index - 1
    End Function

    ''' <summary>
    ''' 一つ後と入れ替え、新しい位置を返す（末尾ならそのまま）
    ''' </summary>
    Public Function MoveNext(index As Integer) As Integer
        ' Count - 1 is the last row, so with Count 3 an index of 2 is returned as 2 and left in
        ' place.
        If index < 0 OrElse index >= Count - 1 Then Return index
        Swap(index, index + 1)
        Return index + 1
    End Function

    ''' <summary>
    ''' Both assignments go through the indexer, so bound views are told of each replaced item.
    ''' </summary>
    Private Sub Swap(a As Integer, b As Integer)
        Dim item As T = Me(a)
        Me(a) = Me(b)
        Me(b) = item
    End Sub
End Class
