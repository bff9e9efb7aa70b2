' Event handlers in frmMain for editing the lists on the basic-information tabs, picking values
' from list dialogs, choosing files from grid cells and running the input check. Two flags decide
' which data object a handler edits: _isKoji chooses between _constData and _gyomuData, and
' _isSelectDrawingFolder chooses between _drawingData and the _reportData entry keyed by
' tabBasicInf.Tag. When original files are involved, cboFileName.SelectedIndex picks the file
' entry. Changes to a ReservedData list are followed by an error-number call with the same
' "ReservedData" key and row index, so row-based error markers stay with their rows. Each handler
' catches its own exceptions and reports them through Utility.ShowExceptionErrMsg, tagged with a
' method name.
Imports System.IO
Imports CalsEC2017.Utility

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

#Region " その他情報 (予約データ) "

  '------------------------------------------------------------------------------
  '　機能：上へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdSYobiMoveUp_Click(sender As Object, e As EventArgs) Handles cmdSYobiMoveUp.Click
    Try
      ' Move needs a selected row, so with no current cell (for example an empty grid) the click
      ' does nothing.
      If IsNothing(grdReservedData.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      ' Construction data (_constData) is edited when _isKoji is set, otherwise business data
      ' (_gyomuData); both expose the same OtherInfo type, so the rest of the handler is shared.
      If (_isKoji) Then
        Other = _constData.ConstData.Other
      Else
        Other = _gyomuData.GyomuData.Other
      End If
      Dim currentRow As Integer = grdReservedData.CurrentCell.RowIndex
      ' MovePrevious returns the index the row ends up at, e.g. row 3 moved up comes back as 2;
      ' the comparison below treats an unchanged index as no move.
      Dim newIndex As Integer = Other.ReservedData.MovePrevious(currentRow)
      ' Error numbers are kept per row of ReservedData, so after a real move they are told the old
      ' and new index, e.g. (3, 2), to stay with the moved row; nothing is changed when the index
      ' did not change.
      If currentRow <> newIndex Then
        Other.ChangeErrorNumber("ReservedData", currentRow, newIndex)
      End If
      ' Putting the current cell on column 0 of the new index keeps the moved row selected, so
      ' repeated clicks keep moving the same item.
      grdReservedData.CurrentCell = grdReservedData.Item(0, newIndex)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdSYobiMoveUp_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：下へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdSYobiMoveDown_Click(sender As Object, e As EventArgs) Handles cmdSYobiMoveDown.Click
    Try
      If IsNothing(grdReservedData.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      If (_isKoji) Then
        Other = _constData.ConstData.Other
      Else
        Other = _gyomuData.GyomuData.Other
      End If
      Dim currentRow As Integer = grdReservedData.CurrentCell.RowIndex
      ' Mirror of the move-up handler using MoveNext; e.g. row 3 moved down comes back as 4, and
      ' ChangeErrorNumber then receives (3, 4).
      Dim newIndex As Integer = Other.ReservedData.MoveNext(currentRow)
      If currentRow <> newIndex Then
        Other.ChangeErrorNumber("ReservedData", currentRow, newIndex)
      End If
      grdReservedData.CurrentCell = grdReservedData.Item(0, newIndex)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdSYobiMoveDown_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：挿入　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdSYobiInsert_Click(sender As Object, e As EventArgs) Handles cmdSYobiInsert.Click
    Try
      Dim Other As OtherInfo
      If (_isKoji) Then
        Other = _constData.ConstData.Other
      Else
        Other = _gyomuData.GyomuData.Other
      End If
      ' With no current cell the new entry goes to index 0, so Insert still works on an empty
      ' grid, unlike move and delete, which exit early.
      Dim index As Integer = 0
      If Not IsNothing(grdReservedData.CurrentCell) Then
        index = grdReservedData.CurrentCell.RowIndex
      End If

      ' The new ReservedData entry is a fresh TextBox inserted before the selected row, which
      ' shifts that row and all below it down by one.
      Other.ReservedData.Insert(index, New System.Windows.Forms.TextBox)
      ' Called after the list insert with the same index so the error numbering is told about the
      ' new row at the position it now occupies.
      Other.InsertErrorNumber("ReservedData", index)
      ' The inserted row now sits at index, so selecting column 0 there puts the cursor on the new
      ' blank entry.
      grdReservedData.CurrentCell = grdReservedData.Item(0, index)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdRepInsert_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：削除　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdSYobiDelete_Click(sender As Object, e As EventArgs) Handles cmdSYobiDelete.Click
    Try
      ' Delete needs a selected row; without a current cell nothing is removed.
      If IsNothing(grdReservedData.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      If (_isKoji) Then
        Other = _constData.ConstData.Other
      Else
        Other = _gyomuData.GyomuData.Other
      End If
      Dim currentRow As Integer = grdReservedData.CurrentCell.RowIndex
      ' The entry is removed first and then its error number with the same index; the current cell
      ' is not set again, so the grid picks the next selection itself.
      Other.ReservedData.RemoveAt(currentRow)
      Other.RemoveErrorNumber("ReservedData", currentRow)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdRepDelete_Click", ex)
    End Try
  End Sub
#End Region

#Region " 資料オリジナルファイル "

  '------------------------------------------------------------------------------
  '　機能：上へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriMoveUp_Click(sender As Object, e As EventArgs) Handles cmdOriMoveUp.Click
    Try
      If IsNothing(grdOriginal.CurrentCell) Then Exit Sub
      ' Original-file entries belong to one drawing or report file, so the list is looked up per
      ' click from the file chosen in cboFileName.
      Dim OriginalData As BindingListExt(Of OriginalInfo)
      Dim currentRow As Integer

      ' In drawing-folder mode the file entry comes from _drawingData; otherwise from the report
      ' data of the tab whose Tag is the key into _reportData.
      If (_isSelectDrawingFolder) Then
        Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = drawingInfo.OriginalData
      Else
        Dim reportInfo As ReportInfo = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = reportInfo.OriginalData
      End If

      currentRow = grdOriginal.CurrentCell.RowIndex
      ' currentRow is reused to hold the index returned by MovePrevious; original-file rows carry
      ' no error numbers, so no error call follows here.
      currentRow = OriginalData.MovePrevious(currentRow)
      ' Selecting the row at its new index keeps the moved entry under the cursor for repeated
      ' clicks.
      grdOriginal.CurrentCell = grdOriginal.Item(0, currentRow)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriMoveUp_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：下へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriMoveDown_Click(sender As Object, e As EventArgs) Handles cmdOriMoveDown.Click
    Try
      If IsNothing(grdOriginal.CurrentCell) Then Exit Sub
      Dim OriginalData As BindingListExt(Of OriginalInfo)
      Dim currentRow As Integer

      If (_isSelectDrawingFolder) Then
        Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = drawingInfo.OriginalData
      Else
        Dim reportInfo As ReportInfo = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = reportInfo.OriginalData
      End If

      currentRow = grdOriginal.CurrentCell.RowIndex
      ' Same as move-up but through MoveNext; the returned index drives the new current cell.
      currentRow = OriginalData.MoveNext(currentRow)
      grdOriginal.CurrentCell = grdOriginal.Item(0, currentRow)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriMoveDown_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：複製　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriCopy_Click(sender As Object, e As EventArgs) Handles cmdOriCopy.Click
    Try
      If IsNothing(grdOriginal.CurrentCell) Then Exit Sub
      Dim OriginalData As BindingListExt(Of OriginalInfo)
      Dim currentRow As Integer
      Dim originalInfo As OriginalInfo

      If (_isSelectDrawingFolder) Then
        Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = drawingInfo.OriginalData
      Else
        Dim reportInfo As ReportInfo = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = reportInfo.OriginalData
      End If

      currentRow = grdOriginal.CurrentCell.RowIndex
      ' The selected entry is cloned and the copy is inserted at the same index, so the copy takes
      ' currentRow and the original moves down one row; the current cell is not changed.
      originalInfo = OriginalData.Item(currentRow).Clone()
      OriginalData.Insert(currentRow, originalInfo)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriCopy_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：挿入　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriInsert_Click(sender As Object, e As EventArgs) Handles cmdOriInsert.Click
    Try
      Dim OriginalData As BindingListExt(Of OriginalInfo)
      Dim index As Integer

      If (_isSelectDrawingFolder) Then
        Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = drawingInfo.OriginalData
      Else
        Dim reportInfo As ReportInfo = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = reportInfo.OriginalData
      End If

      ' Default position 0 lets an entry be inserted when the grid has no current cell yet.
      index = 0
      If Not IsNothing(grdOriginal.CurrentCell) Then
        index = grdOriginal.CurrentCell.RowIndex
      End If

      ' A new, empty OriginalInfo is placed before the selected row and then selected.
      OriginalData.Insert(index, New OriginalInfo)
      grdOriginal.CurrentCell = grdOriginal.Item(0, index)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriInsert_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：削除　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriDelete_Click(sender As Object, e As EventArgs) Handles cmdOriDelete.Click
    Try
      If IsNothing(grdOriginal.CurrentCell) Then Exit Sub

      Dim OriginalData As BindingListExt(Of OriginalInfo)
      Dim currentRow As Integer

      If (_isSelectDrawingFolder) Then
        Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = drawingInfo.OriginalData
      Else
        Dim reportInfo As ReportInfo = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex)
        OriginalData = reportInfo.OriginalData
      End If

      currentRow = grdOriginal.CurrentCell.RowIndex
      ' Only the list entry is removed; unlike ReservedData there is no error-number call for
      ' original-file rows.
      OriginalData.RemoveAt(currentRow)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriDelete_Click", ex)
    End Try
  End Sub
#End Region

#Region " 資料オリジナルファイルその他情報 "

  '------------------------------------------------------------------------------
  '　機能：上へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriYobiMoveUp_Click(sender As Object, e As EventArgs) Handles cmdOriYobiMoveUp.Click
    Try
      ' Reserved data of an original file lives on the selected drawing or report file entry, so
      ' OrigrdReserved needs a current cell before anything is moved.
      If IsNothing(OrigrdReserved.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      ' Source choice follows _isSelectDrawingFolder and cboFileName.SelectedIndex, the same
      ' lookup the original-file handlers use.
      If (_isSelectDrawingFolder) Then
        Other = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex).Other
      Else
        Other = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex).Other
      End If
      Dim currentRow As Integer = OrigrdReserved.CurrentCell.RowIndex
      ' As in the other reserved-data handlers, the returned index is compared with the old one to
      ' decide whether error numbers must follow the row.
      Dim newIndex As Integer = Other.ReservedData.MovePrevious(currentRow)
      If currentRow <> newIndex Then
        Other.ChangeErrorNumber("ReservedData", currentRow, newIndex)
      End If
      OrigrdReserved.CurrentCell = OrigrdReserved.Item(0, newIndex)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdSYobiMoveUp_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：下へ　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriYobiMoveDown_Click(sender As Object, e As EventArgs) Handles cmdOriYobiMoveDown.Click
    Try
      If IsNothing(OrigrdReserved.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      If (_isSelectDrawingFolder) Then
        Other = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex).Other
      Else
        Other = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex).Other
      End If
      Dim currentRow As Integer = OrigrdReserved.CurrentCell.RowIndex
      ' MoveNext version; e.g. row 1 moved down returns 2 and ChangeErrorNumber receives (1, 2).
      Dim newIndex As Integer = Other.ReservedData.MoveNext(currentRow)
      If currentRow <> newIndex Then
        Other.ChangeErrorNumber("ReservedData", currentRow, newIndex)
      End If
      OrigrdReserved.CurrentCell = OrigrdReserved.Item(0, newIndex)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdSYobiMoveUp_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：挿入　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriYobiInsert_Click(sender As Object, e As EventArgs) Handles cmdOriYobiInsert.Click
    Try
      Dim Other As OtherInfo
      If (_isSelectDrawingFolder) Then
        Other = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex).Other
      Else
        Other = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex).Other
      End If
      ' Index 0 is used when OrigrdReserved has no current cell, so the first entry can be added
      ' to an empty list.
      Dim index As Integer = 0
      If Not IsNothing(OrigrdReserved.CurrentCell) Then
        index = OrigrdReserved.CurrentCell.RowIndex
      End If

      ' The list insert and InsertErrorNumber use the same index and order as the other
      ' reserved-data insert handler.
      Other.ReservedData.Insert(index, New System.Windows.Forms.TextBox)
      Other.InsertErrorNumber("ReservedData", index)
      OrigrdReserved.CurrentCell = OrigrdReserved.Item(0, index)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriYobiInsert_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：削除　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdOriYobiDelete_Click(sender As Object, e As EventArgs) Handles cmdOriYobiDelete.Click
    Try
      If IsNothing(OrigrdReserved.CurrentCell) Then Exit Sub
      Dim Other As OtherInfo
      If (_isSelectDrawingFolder) Then
        Other = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex).Other
      Else
        Other = _reportData(tabBasicInf.Tag).GetReportInfoWithIndex(cboFileName.SelectedIndex).Other
      End If
      Dim currentRow As Integer = OrigrdReserved.CurrentCell.RowIndex
      ' Entry and its error number are removed at the same row index, list first.
      Other.ReservedData.RemoveAt(currentRow)
      Other.RemoveErrorNumber("ReservedData", currentRow)
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdOriDelete_Click", ex)
    End Try
  End Sub
#End Region

#Region " ファイル名選択 "

  '------------------------------------------------------------------------------
  '　機能：タブを選択
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub tabBasicInf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabBasicInf.SelectedIndexChanged
    Try
      ' Only the tab named TabPage6 refreshes the file list; switching to any other tab leaves
      ' cboFileName untouched.
      If IsNothing(tabBasicInf.SelectedTab) Then Exit Sub
      If tabBasicInf.SelectedTab.Name <> "TabPage6" Then Exit Sub

      Dim fileNames() As String = Nothing
      If (_isSelectDrawingFolder) Then
        ' Names come from the drawing data or from the report data keyed by the tab's Tag,
        ' matching the source the original-file handlers read.
        fileNames = _drawingData.GetFileNameList()
      Else
        fileNames = _reportData(tabBasicInf.Tag).GetFileNameList()
      End If
      With cboFileName
        ' The shown text is saved before Items.Clear so the previously chosen file can be selected
        ' again if it is still in the new list.
        Dim text As String = .Text
        .Items.Clear()
        .Items.AddRange(fileNames)
        For i As Integer = 0 To .Items.Count - 1
          If .Items(i).ToString = text Then
            ' The handler is detached while the old file is restored so setting SelectedIndex does
            ' not run cboFileName_SelectedIndexChanged; it is re-attached right after.
            RemoveHandler .SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged
            .SelectedIndex = i
            AddHandler .SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged
            Exit For
          End If
        Next

        ' If the list has names but none matched the saved text, the first file is selected with
        ' the handler attached, so the normal selection logic runs for it.
        If .Items.Count <> 0 Then
          If .SelectedIndex = -1 Then
            '編集可能モード(＝閲覧モードではない)の場合は、オリジナルファイルの操作ボタンを有効にする。
            If _mode <> ComData.enmMode.Check Then
              ChangeOriButtonEnable(True)
              zmentxtInput23.Enabled = True
            End If
            .SelectedIndex = 0
          End If
        Else
          ' With no file names, both original-file grids lose their data source and the buttons,
          ' input box and two labels are disabled or cleared, so nothing from a previous file
          ' remains on screen.
          grdOriginal.DataSource = Nothing
          OrigrdReserved.DataSource = Nothing

          ChangeOriButtonEnable(False)
          zmentxtInput23.Enabled = False
          zmentxtInput23.Text = String.Empty
          zuOrilblDrawInf8.Text = String.Empty
          zuOrilblDrawInf9.Text = String.Empty
        End If
      End With
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/tabBasicInf_SelectedIndexChanged", ex)
    End Try
  End Sub
#End Region

#Region " 一覧選択 "

  '------------------------------------------------------------------------------
  '　機能：行種　選択ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdGyoushu_Click(sender As Object, e As EventArgs) Handles cmdGyoushu.Click
    Try
      ' Using disposes the selection dialog after each click; the list shown depends on the
      ' enmListItem value passed to ShowDialog.
      Using fListSelect As New frmListSelect
        If (fListSelect.ShowDialog(Me, ComData.enmListItem.ConstIndustry) = Windows.Forms.DialogResult.OK) Then
          ' The chosen ItemName is copied only when the dialog returns OK; cancelling leaves the
          ' text box unchanged.
          koujitxtInput36.Select()
          koujitxtInput36.Text = fListSelect.ItemName
        End If
      End Using
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdGyoushu_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：工種　選択ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdKoshu_Click(sender As Object, e As EventArgs) Handles cmdKoshu.Click
    Try
      Using fListSelect As New frmListSelect
        If (fListSelect.ShowDialog(Me, ComData.enmListItem.ConstKind) = Windows.Forms.DialogResult.OK) Then
          koujitxtInput37.Select()
          koujitxtInput37.Text = fListSelect.ItemName
        End If
      End Using
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdKoshu_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：工法　選択ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdKouhou_Click(sender As Object, e As EventArgs) Handles cmdKouhou.Click
    Try
      Using fListSelect As New frmListSelect
        If (fListSelect.ShowDialog(Me, ComData.enmListItem.ConstForm) = Windows.Forms.DialogResult.OK) Then
          koujitxtInput38.Select()
          koujitxtInput38.Text = fListSelect.ItemName
        End If
      End Using
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdKoshu_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：発注者　選択ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdHachusha_Click(sender As Object, e As EventArgs) Handles _
    cmdHachusha.Click, GyomucmdHachusha.Click

    Try
      ' One handler serves both the construction and the business order-code buttons, and the
      ' sender's Name decides which pair of text boxes receives the result.
      Dim btn As Button = CType(sender, Button)
      Using fListSelect As New frmListSelect
        If (fListSelect.ShowDialog(Me, ComData.enmListItem.OrderCode) = Windows.Forms.DialogResult.OK) Then
          ' ItemName is split at the full-width colon "：", e.g. "X：Y" gives X and Y; only exactly
          ' two parts fill the fields, any other count leaves them unchanged while focus still
          ' moves.
          Dim result() As String = fListSelect.ItemName.Split("："c)

          If btn.Name = "cmdHachusha" Then
            If result.Length = 2 Then
              koujitxtInput44.Text = result(0)
              ' Setting Text from code does not by itself push the value to the bound data, so
              ' WriteValue commits it at once; boxes without a "Text" binding are skipped.
              If Not IsNothing(koujitxtInput44.DataBindings("Text")) Then
                koujitxtInput44.DataBindings("Text").WriteValue()
              End If
              koujitxtInput45.Text = result(1)
              If Not IsNothing(koujitxtInput45.DataBindings("Text")) Then
                koujitxtInput45.DataBindings("Text").WriteValue()
              End If
            End If
            ' Focus moves to the first box of the pair whether or not the text was filled.
            koujitxtInput44.Select()
          Else
            If result.Length = 2 Then
              ' Business-side counterpart of the block above, writing to gyomutxtInput25 and
              ' gyomutxtInput26 and committing each binding.
              gyomutxtInput25.Text = result(0)
              If Not IsNothing(gyomutxtInput25.DataBindings("Text")) Then
                gyomutxtInput25.DataBindings("Text").WriteValue()
              End If
              gyomutxtInput26.Text = result(1)
              If Not IsNothing(gyomutxtInput26.DataBindings("Text")) Then
                gyomutxtInput26.DataBindings("Text").WriteValue()
              End If
            End If
            gyomutxtInput25.Select()
          End If
        End If
      End Using
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdHachusha_Click", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：業種　選択ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdGyoshu_Click(sender As Object, e As EventArgs) Handles cmdGyoshu.Click
    Try
      Using fListSelect As New frmListSelect
        ' Same pattern as the other list buttons, using the BusinessKind list and txtGyomuType.
        If (fListSelect.ShowDialog(Me, ComData.enmListItem.BusinessKind) = Windows.Forms.DialogResult.OK) Then
          txtGyomuType.Select()
          txtGyomuType.Text = fListSelect.ItemName
        End If
      End Using
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdGyoshu_Click", ex)
    End Try
  End Sub

#End Region

#Region " grdShiryoinfo "

  '------------------------------------------------------------------------------
  '　機能：セルダブルクリック
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub grdShiryoinfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdShiryoinfo.CellDoubleClick
    Try
      ' In Check mode double-clicks do nothing; a -1 row or column means a header was clicked,
      ' which has no file cell.
      If _mode = ComData.enmMode.Check Then Exit Sub
      If ((e.ColumnIndex = -1) Or (e.RowIndex = -1)) Then Exit Sub

      Dim cell As DataGridViewCell = grdShiryoinfo.Item(e.ColumnIndex, e.RowIndex)
      ' Only cells of the Filename column open the file picker; other columns keep the grid's
      ' normal double-click behaviour.
      If cell.OwningColumn.Name = "Filename" Then
        With _reportData(tabBasicInf.Tag)
          ' The dialog starts in RootPath combined with FolderName, falling back to RootPath when
          ' that folder does not exist.
          Dim dir As String = Path.Combine(.FileInfo.RootPath, .FileInfo.FolderName)
          If IO.Directory.Exists(dir) = False Then
            dir = .FileInfo.RootPath
          End If

          ' The click that began editing the cell is ended first, so the picked name is not
          ' overwritten by the editing control.
          grdShiryoinfo.EndEdit()
          Using dlg As New OpenFileDialog()
            dlg.InitialDirectory = dir
            dlg.Title = "資料ファイルの選択"
            ' Report files are limited to PDF; the filter lists both upper and lower case
            ' extensions.
            dlg.Filter = "PDFファイル(*.PDF)|*.PDF;*.pdf"

            If dlg.ShowDialog() = DialogResult.OK Then
              ' Only the file name is stored in the cell, not the folder, so the path is resolved
              ' again from the file info when needed.
              Dim fileName As String = System.IO.Path.GetFileName(dlg.FileName)
              cell.Value = fileName
            End If
          End Using
        End With
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/grdShiryoinfo_CellDoubleClick", ex)
    End Try
  End Sub

#End Region

#Region " grdDrawinfo "

  '------------------------------------------------------------------------------
  '　機能：セルダブルクリック
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub grdDrawinfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDrawinfo.CellDoubleClick
    Try
      ' Same guards as the report grid: no picking in Check mode and none from header cells.
      If _mode = ComData.enmMode.Check Then Exit Sub
      If ((e.ColumnIndex = -1) Or (e.RowIndex = -1)) Then Exit Sub

      Dim cell As DataGridViewCell = grdDrawinfo.Item(e.ColumnIndex, e.RowIndex)
      If cell.OwningColumn.Name = "DrawFile" Then
        With _drawingData
          ' Drawing files start in the drawing data's folder, or in RootPath if that folder is
          ' missing.
          Dim dir As String = Path.Combine(.FileInfo.RootPath, .FileInfo.FolderName)
          If IO.Directory.Exists(dir) = False Then
            dir = .FileInfo.RootPath
          End If

          grdDrawinfo.EndEdit()
          Using dlg As New OpenFileDialog()
            dlg.InitialDirectory = dir
            dlg.Title = "図面ファイルの選択"
            ' Drawing files use an all-files filter, unlike the PDF-only report picker.
            dlg.Filter = "すべてのファイル(*.*)|*.*"

            If dlg.ShowDialog() = DialogResult.OK Then
              Dim fileName As String = System.IO.Path.GetFileName(dlg.FileName)
              cell.Value = fileName
            End If
          End Using
        End With
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/grdDrawinfo_CellDoubleClick", ex)
    End Try
  End Sub

#End Region

#Region " grdoriginal "

  '------------------------------------------------------------------------------
  '　機能：セルダブルクリック
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub grdOriginal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOriginal.CellDoubleClick
    Try
      If _mode = ComData.enmMode.Check Then Exit Sub
      If ((e.ColumnIndex = -1) Or (e.RowIndex = -1)) Then Exit Sub

      Dim cell As DataGridViewCell = grdOriginal.Item(e.ColumnIndex, e.RowIndex)
      ' The start folder comes from OriginalFileFolderName of either the drawing data or the
      ' current tab's report data, with the same RootPath fallback.
      If cell.OwningColumn.Name = "Filename1" Then
        Dim dir As String = String.Empty
        Dim title As String = String.Empty

        If _isSelectDrawingFolder Then
          With _drawingData
            dir = Path.Combine(.FileInfo.RootPath, .FileInfo.OriginalFileFolderName)
            If IO.Directory.Exists(dir) = False Then dir = .FileInfo.RootPath
          End With
          title = "図面オリジナルファイルの選択"
        Else
          With _reportData(tabBasicInf.Tag)
            dir = Path.Combine(.FileInfo.RootPath, .FileInfo.OriginalFileFolderName)
            If IO.Directory.Exists(dir) = False Then dir = .FileInfo.RootPath
          End With
          title = "資料オリジナルファイルの選択"
        End If

        ' The edit is ended before the dialog opens, as in the other file pickers, so the chosen
        ' name is what remains in the cell.
        grdOriginal.EndEdit()
        Using dlg As New OpenFileDialog()
          dlg.InitialDirectory = dir
          dlg.Title = title
          dlg.Filter = "すべてのファイル(*.*)|*.*"

          If dlg.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = System.IO.Path.GetFileName(dlg.FileName)
            ' As in the other pickers only the bare file name is written; the cell change then
            ' goes through the grid's own value-change handling.
            cell.Value = fileName
          End If
        End Using
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/grdOriginal_CellDoubleClick", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：値の変更
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub grdOriginal_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOriginal.CellValueChanged
    Try
      ' Header changes (-1 row) are ignored; only a change in column 0 triggers the lookup.
      If e.RowIndex = -1 Then Exit Sub
      If e.ColumnIndex = 0 Then
        'オリジナルファイルのアプリケーション名
        Dim application As String = CStr(grdOriginal.Item(e.ColumnIndex, e.RowIndex).Value)
        ' Column 1 receives Utility.GetApplicationName of the column 0 value; writing it raises
        ' CellValueChanged again for column 1, which the column 0 test ignores, so it does not
        ' loop.
        grdOriginal.Item(e.ColumnIndex + 1, e.RowIndex).Value = Utility.GetApplicationName(application)
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/grdOriginal_CellValueChanged", ex)
    End Try
  End Sub

#End Region

#Region " チェック "
  '------------------------------------------------------------------------------
  '　機能：チェック　ボタンクリック
  '　引数：なし
  '　戻値：なし
  '　備考：
  '------------------------------------------------------------------------------
  Private Sub cmdCheck_Click(sender As Object, e As EventArgs) Handles cmdCheck.Click
    Try
      ' One CheckResult collects the findings of whichever data set is validated.
      Dim CheckResult As New CheckResult
      ' The validated data follows the current context: drawing data in drawing-folder mode, the
      ' construction or business data when the tab's Tag is "INDEX", otherwise the report data for
      ' that Tag.
      If _isSelectDrawingFolder Then
        _drawingData.Validate(CheckResult)
      Else
        If tabBasicInf.Tag = "INDEX" Then
          If _isKoji Then
            _constData.Validate(CheckResult)
          Else
            _gyomuData.Validate(CheckResult)
          End If
        Else
          With _reportData(tabBasicInf.Tag)
            .Validate(CheckResult)
          End With
        End If
      End If

      ' Control colours are reset and the form repainted before the modal result dialog opens, so
      ' the marked fields are visible behind it.
      SetControlBackColor()
      Me.Refresh()
      ' _fChek is a form-level dialog reused on every check; its Flag, read after it closes,
      ' decides whether the error details are shown.
      _fChek.ShowDialog(Me, CheckResult)

      If _fChek.Flag Then
        ShowErrorDetail(CheckResult)
      End If
      ' A second repaint after the dialogs clears what they covered.
      Me.Refresh()
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/cmdCheck_Click", ex)
    End Try
  End Sub
#End Region

#Region " grdDrawinfo "

  '------------------------------------------------------------------------------
  '　機能：編集コントロールがグリッドに表示された直後に発生
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：ComboBoxのITEMが空のときはドロップダウンにしない
  '------------------------------------------------------------------------------
  Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdShiryoinfo.EditingControlShowing, grdDrawinfo.EditingControlShowing
    Try
      ' Only combo editing controls in a combo column are changed; other editors keep their
      ' defaults.
      If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If TypeOf dgv.CurrentCell.OwningColumn Is DataGridViewComboBoxColumn Then
          Dim cb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
          If cb.Items.Count = 0 Then Exit Sub
          ' DropDown style makes the combo text editable, so a value outside the list can be
          ' typed; CellValidating then accepts it.
          cb.DropDownStyle = ComboBoxStyle.DropDown
        End If
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/DataGridView_EditingControlShowing", ex)
    End Try
  End Sub

  '------------------------------------------------------------------------------
  '　機能：セルの値の検証時に発生
  '　引数：sender : 呼び出し元オブジェクト
  '　　　　e : イベント発生時の状態
  '　戻値：なし
  '　備考：ComboBoxの編集値がITEMになくてもOKとする
  '------------------------------------------------------------------------------
  Private Sub DataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdShiryoinfo.CellValidating, grdDrawinfo.CellValidating
    Try
      Dim dgv As DataGridView = CType(sender, Windows.Forms.DataGridView)
      ' The cell is read from the event's own indices, while the column type test below uses the
      ' grid's current cell.
      Dim cell As DataGridViewCell = dgv.Item(e.ColumnIndex, e.RowIndex)

      If TypeOf dgv.CurrentCell.OwningColumn Is DataGridViewComboBoxColumn Then
        Dim cb As DataGridViewComboBoxCell = CType(cell, DataGridViewComboBoxCell)

        Dim dt As DataTable = Nothing
        Dim type As String = String.Empty
        ' The combo's source is either a DataTable or a DataView; for a view, the "type" of its
        ' first row is taken and new rows go to the view's underlying table, while a plain table
        ' keeps type empty.
        If TypeOf cb.DataSource Is DataTable Then
          dt = CType(cb.DataSource, DataTable)
        Else
          Dim dv As DataView = CType(cb.DataSource, DataView)
          If dv.Count <> 0 Then
            type = CStr(dv(0).Item("type"))
          End If
          dt = dv.Table
        End If

        ' The typed value is looked up in the name column; single quotes are doubled for the
        ' Select expression, e.g. O'Neil becomes name='O''Neil'.
        Dim query = From row In dt.Select(String.Format("name='{0}'", Convert.ToString(e.FormattedValue).Replace("'", "''")))
        If query.Count() = 0 Then
          'DataTableに編集された値がなければ追加
          dt.Rows.Add(New Object() {"", e.FormattedValue, type})
        End If

        ' Writing the formatted value into the cell stores the typed text, which the row just
        ' added puts into the combo's source.
        cell.Value = e.FormattedValue
      End If
    Catch ex As Exception
      Utility.ShowExceptionErrMsg(Me.Name & "/DataGridView_CellValidating", ex)
    End Try
  End Sub

#End Region

End Class
