''' <summary>
''' 一覧選択画面（発注者、工事業種、工種、工法型式、業務種別）
''' 工種、工法型式、業務種別は複数選択でき、ItemNameは","区切りとなる
''' </summary>
Public Class frmListSelect

    ''' <summary>
    ''' The name keeps its value between OK clicks and is empty until one succeeds.
    ''' </summary>
    Private _itemName As String = String.Empty
    Private _isMulti As Boolean

    ''' <summary>選択した項目の表示名</summary>
    Public ReadOnly Property ItemName As String
        Get
            Return _itemName
        End Get
    End Property

    Public Overloads Function ShowDialog(owner As IWin32Window, listItem As ComData.enmListItem) As DialogResult
        ' Three list kinds allow several picks, and every other kind allows one.
        _isMulti = (listItem = ComData.enmListItem.ConstKind Or listItem = ComData.enmListItem.ConstForm Or listItem = ComData.enmListItem.BusinessKind)
        ' Only the list that matches the mode is shown.
        lstItem.Visible = Not _isMulti
        clstItem.Visible = _isMulti
        If _isMulti Then
            Utility.SetCheckedListBoxItems(clstItem, listItem)
        Else
            Utility.SetListBoxItems(lstItem, listItem)
        End If
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Try
            If _isMulti Then
                Dim names As New List(Of String)
                For Each item As Object In clstItem.CheckedItems
                    names.Add(clstItem.GetItemText(item))
                Next
                ' Checked items are joined in list order: checking A and B gives "A,B". Checking
                ' none gives an empty string.
                _itemName = String.Join(",", names)
            ElseIf lstItem.SelectedIndex >= 0 Then
                _itemName = lstItem.GetItemText(lstItem.SelectedItem)
            End If
            ' Leaving without setting DialogResult keeps the dialog open, so OK with an empty
            ' choice does nothing.
            If _itemName = String.Empty Then Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdOK_Click", ex)
        End Try
    End Sub

End Class
