' Event handlers for the main form's grids, combo boxes, PDF buttons and single-line text boxes.
' The grid key handler clears a cell on Delete or Backspace, or pastes tab-separated clipboard
' text into a block of cells from the current one, adding unknown values to combo-box item tables
' first. The DataBindingComplete handler does the same for values that arrive through binding.
' Several handlers detach themselves while they run and reattach in Finally, so the updates they
' make cannot re-enter them. Other handlers rebind the building grid when a facility row is
' entered, open mode-specific PDF guides and keep line breaks out of two text fields.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    '''  DataGridView入力時のキーイベント・クリップボードからのコピーに対応
    ''' </summary>
    Private Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdShiryoinfo.KeyDown, grdDrawinfo.KeyDown
        ' Check mode is read-only here, so neither clearing nor pasting runs.
        If Me._mode = ComData.enmMode.Check Then Exit Sub
        Try

            Dim gridView As DataGridView = CType(sender, DataGridView)
            Dim columnIndex = gridView.CurrentCellAddress.X
            Dim rowIndex = gridView.CurrentCellAddress.Y

            ' Delete or Backspace writes an empty string into the current cell directly, without
            ' opening an editor.
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                gridView(columnIndex, rowIndex).Value = ""
            ElseIf (e.Modifiers And Keys.Control) = Keys.Control _
                    And e.KeyCode = Keys.V Then
                Dim value = Clipboard.GetText()

                ' CRLF must become LF before lone CR does; otherwise each CRLF would turn into two
                ' line breaks and an empty row.
                value = value.Replace(vbCrLf, vbLf) '行区切りの正規化
                value = value.Replace(vbCr, vbLf)
                Dim rows() = value.Split(vbLf)

                Dim rc As Integer
                Dim newLine As Boolean = True
                For rc = 0 To rows.GetLength(0) - 1
                    ' Text copied from a spreadsheet ends in a line break, so splitting leaves a
                    ' trailing empty element. For example, "a<TAB>b CRLF" becomes ["a<TAB>b", ""]:
                    ' row 0 pastes a and b, and row 1 is the last, empty and follows a non-empty
                    ' row, so the loop stops. If every row is empty, newLine stays True and the
                    ' empty text is still pasted.
                    If rc >= rows.GetLength(0) - 1 And _
                        "".Equals(rows(rc)) And newLine = False Then
                        Exit For
                    Else
                        If Not "".Equals(rows(rc)) Then
                            newLine = False
                        End If
                        Dim columnValues() = rows(rc).Split(vbTab)

                        Dim col As Integer = 0
                        Dim cc As Integer = 0

                        ' Values are placed from the current cell to the right and downward.
                        ' Targets outside the grid are skipped without advancing col, so extra
                        ' values past the grid edge are dropped.
                        For cc = 0 To columnValues.GetLength(0) - 1
                            If columnIndex + col >= 0 And _
                                columnIndex + col < gridView.ColumnCount And _
                                rowIndex + rc >= 0 And _
                                rowIndex + rc < gridView.RowCount Then
                                ' A hidden column takes no value. col moves right and cc is
                                ' stepped back, so the same clipboard value goes to the next
                                ' visible column. For example, with column 2 hidden, pasting
                                ' "x<TAB>y" at column 1 fills columns 1 and 3.
                                If gridView(columnIndex + col, rowIndex + rc).Visible = False Then
                                    col = col + 1
                                    cc = cc - 1
                                    Continue For
                                End If
                                Dim value2 = ""
                                For x As Long = 0 To columnValues(cc).Length - 1
                                    Dim kpeArgs As KeyPressEventArgs = New KeyPressEventArgs(CType(columnValues(cc).Substring(x, 1), Char))
                                    kpeArgs.Handled = False
                                    If kpeArgs.Handled = False Then
                                        value2 = value2 & columnValues(cc).Substring(x, 1)
                                    End If
                                Next

                                ' Before writing into the last row of a grid that allows
                                ' user-added rows, the row count grows by one.
                                If rowIndex + rc = gridView.RowCount - 1 And gridView.AllowUserToAddRows Then
                                    gridView.RowCount = gridView.RowCount + 1
                                End If

                                ' A combo-box cell raises a data error for a value missing from
                                ' its item list. The item table is therefore extended before the
                                ' cell value is set.
                                If TypeOf gridView(columnIndex + col, rowIndex + rc).OwningColumn Is DataGridViewComboBoxColumn Then
                                    Dim cell As DataGridViewComboBoxCell = CType(gridView(columnIndex + col, rowIndex + rc), DataGridViewComboBoxCell)
                                    Dim ds As DataTable = Nothing
                                    Dim type = String.Empty
                                    ' A DataView source gives its first row's "type" so the new
                                    ' item matches the filtered list. A DataTable source leaves
                                    ' type empty.
                                    If TypeOf cell.DataSource Is DataTable Then
                                        ds = CType(cell.DataSource, DataTable)
                                    Else
                                        Dim dv As DataView = CType(cell.DataSource, DataView)
                                        If dv.Count <> 0 Then
                                            type = CType(dv(0).Item("type"), String)
                                        End If
                                        ds = dv.Table
                                    End If
                                    ' Quotes are doubled for the Select filter syntax. The value
                                    ' is added only when no item already has that name, so
                                    ' repeated pastes never duplicate items.
                                    If ds.Select(String.Format("name='{0}'", value2.Replace("'", "''"))).Count = 0 Then
                                        ds.Rows.Add("", value2, type)
                                    End If
                                    cell.Value = value2
                                Else
                                    gridView(columnIndex + col, rowIndex + rc).Value = value2
                                End If
                                col += 1
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "DataGridView_KeyDown", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mono begins an edit as soon as Ctrl goes down, and its edit box then takes Ctrl+V from
    ''' DataGridView_KeyDown. As on .NET, no edit begins while Ctrl alone is held.
    ''' </summary>
    Private Sub DataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles grdShiryoinfo.CellBeginEdit, grdDrawinfo.CellBeginEdit
        ' Only Ctrl alone matches; Ctrl combined with Shift or Alt still lets editing begin.
        If Control.ModifierKeys = Keys.Control Then e.Cancel = True
    End Sub

    Private Sub grdShisetu_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdShisetu.RowEnter
        Try
            ' Header-row events carry -1 and have no facility data to show.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            '左上:行番号
            Dim rowNo = e.RowIndex + 1

            Dim id = ""
            Dim title = ""

            '施設区分と電子成果品タイトルから名称を作成する
            id = grdShisetu(0, e.RowIndex).Value.ToString().Trim()
            title = grdShisetu(1, e.RowIndex).Value.ToString().Trim()
            ' The label shows the 1-based row number, plus the facility ID and title when either
            ' one is present, for example "3行 － A01 － title".
            If id = String.Empty AndAlso title = String.Empty Then
                lblIndex.Text = String.Format(String.Format("{0}行", rowNo))
            Else
                lblIndex.Text = String.Format("{0}行 － {1} － {2}", rowNo, id, title)
            End If
            '建築情報
            Dim data As BindingListExt(Of BuildInfo) = Nothing
            ' The grid row index is used directly as the index into InstData, so grdShisetu rows
            ' must stay in the same order as that list. Construction (_isKoji) and business data
            ' keep separate lists.
            If Me._isKoji Then
                data = Me._constData.ConstData.InstData(e.RowIndex).BuildData
            Else
                data = Me._gyomuData.GyomuData.InstData(e.RowIndex).BuildData
            End If
            With grdKenchiku
                .AutoGenerateColumns = False
                ' EndEdit commits any pending building-grid edit to the previous row's list before
                ' the data source is switched.
                .EndEdit()
                .DataSource = data
            End With
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "DataGridView_CellValidating", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 管理情報  記録媒体コンボボックス変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbMedia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMedia.SelectedIndexChanged
        Try
            ' The handler detaches itself while it writes through bindings and sets the text box,
            ' and Finally reattaches it even after an error.
            RemoveHandler Me.cmbMedia.SelectedIndexChanged, AddressOf cmbMedia_SelectedIndexChanged
            If cmbMedia.DataBindings("Text") IsNot Nothing Then
                ' The combo's Text is pushed to its bound source first, then the third column of
                ' the selected item row is copied into koujitxtInput5 and written to that box's
                ' source.
                cmbMedia.DataBindings("Text").WriteValue()
            End If
            koujitxtInput5.Text = cmbMedia.DataSource.Rows(sender.selectedindex).Item(2)
            If koujitxtInput5.DataBindings("Text") IsNot Nothing Then
                koujitxtInput5.DataBindings("Text").WriteValue()
            End If
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "cmbMedia_SelectedIndexChanged", ex)
        Finally
            AddHandler Me.cmbMedia.SelectedIndexChanged, AddressOf cmbMedia_SelectedIndexChanged
        End Try
    End Sub

    Private Sub gyomuCmbMedia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gyomuCmbMedia.SelectedIndexChanged
        Try
            ' Same sequence as cmbMedia_SelectedIndexChanged, for the business-mode combo and text
            ' box.
            RemoveHandler Me.gyomuCmbMedia.SelectedIndexChanged, AddressOf gyomuCmbMedia_SelectedIndexChanged
            If gyomuCmbMedia.DataBindings("Text") IsNot Nothing Then
                gyomuCmbMedia.DataBindings("Text").WriteValue()
            End If
            gyomutxtInput5.Text = gyomuCmbMedia.DataSource.Rows(sender.selectedindex).Item(2)
            If gyomutxtInput5.DataBindings("Text") IsNot Nothing Then
                gyomutxtInput5.DataBindings("Text").WriteValue()
            End If
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "gyomuCmbMedia_SelectedIndexChanged", ex)
        Finally
            AddHandler Me.gyomuCmbMedia.SelectedIndexChanged, AddressOf gyomuCmbMedia_SelectedIndexChanged
        End Try
    End Sub
    ''' <summary>
    ''' マウス位置に対応したコントロールのTooltipを表示する
    ''' </summary>
    Private Sub grdCellToolTipTextNeeded(sender As Object, e As DataGridViewCellToolTipTextNeededEventArgs) Handles _
        grdShisetu.CellToolTipTextNeeded,
        grdShiryoinfo.CellToolTipTextNeeded,
        grdDrawinfo.CellToolTipTextNeeded,
        grdOriginal.CellToolTipTextNeeded,
        OrigrdReserved.CellToolTipTextNeeded,
        grdReservedData.CellToolTipTextNeeded,
        grdKenchiku.CellToolTipTextNeeded
        ' Header cells keep their default tooltip.
        If e.ColumnIndex = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub

        Dim gridView As DataGridView = CType(sender, DataGridView)
        Try
            RemoveHandler gridView.CellToolTipTextNeeded, AddressOf grdCellToolTipTextNeeded
            ' Every data cell shows its column header's tooltip text. The handler is detached
            ' around the assignment and reattached in Finally.
            e.ToolTipText = gridView.Columns(e.ColumnIndex).HeaderCell.ToolTipText

        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "grdCellToolTipTextNeeded", ex)
        Finally
            AddHandler gridView.CellToolTipTextNeeded, AddressOf grdCellToolTipTextNeeded
        End Try
    End Sub

    ''' <summary>
    ''' 「要領」(PDF)ボタンクリック
    ''' </summary>
    Private Sub cmdPDF1_Click(sender As Object, e As EventArgs) Handles cmdPDF1.Click
        Try
            Dim docFilePath As String
            ' The pdf folder is resolved against the process's current working directory, so a
            ' changed working directory will fail to find the file.
            Dim pdfDir As String = Path.Combine(Directory.GetCurrentDirectory, "pdf")
            ' Construction mode opens the construction guideline and any other mode opens the
            ' design-work one.
            If Me._isKoji = True Then
                docFilePath = Path.Combine(pdfDir, "営繕工事電子納品要領（令和３年改定）.pdf")
            Else
                docFilePath = Path.Combine(pdfDir, "建築設計業務等電子納品要領（令和３年改定）.pdf")
            End If
            ' A missing file produces the resource error message with the full path inserted.
            ' Otherwise the file opens in the shell's associated viewer.
            If Not File.Exists(docFilePath) Then
                Dim errmsg = String.Format(My.Resources.ERRMSG0009, docFilePath)
                Call Utility.ShowErrMsg(errmsg)
            Else
                System.Diagnostics.Process.Start(docFilePath)
            End If
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "cmdPDF1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「ガイドライン」(PDF)ボタンクリック
    ''' </summary>
    Private Sub cmdPDF2_Click(sender As Object, e As EventArgs) Handles cmdPDF2.Click
        Try
            Dim docFilePath As String
            Dim pdfDir As String = Path.Combine(Directory.GetCurrentDirectory, "pdf")
            ' Same lookup as cmdPDF1_Click, choosing the construction or business operation
            ' guideline.
            If Me._isKoji = True Then
                docFilePath = Path.Combine(pdfDir, "官庁営繕事業に係る電子納品運用ガイドライン【営繕工事編】（令和４年改定）.pdf")
            Else
                docFilePath = Path.Combine(pdfDir, "官庁営繕事業に係る電子納品運用ガイドライン【営繕業務編】（令和４年改定）.pdf")
            End If
            If Not File.Exists(docFilePath) Then
                Dim errmsg = String.Format(My.Resources.ERRMSG0009, docFilePath)
                Call Utility.ShowErrMsg(errmsg)
            Else
                System.Diagnostics.Process.Start(docFilePath)
            End If
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "cmdPDF2_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' After binding, each non-empty value in a combo-box column that is not yet among that
    ''' column's DataTable items is added with "00" as its first and third fields. Without this, the
    ''' combo cell could not show a loaded value. The combo column's data source is expected to be a
    ''' DataTable.
    ''' </summary>
    Private Sub grdShiryoinfo_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) _
        Handles grdDrawinfo.DataBindingComplete, grdShiryoinfo.DataBindingComplete
        Try
            Dim gridView = CType(sender, DataGridView)
            For Each col As Object In gridView.Columns
                If TypeOf col Is DataGridViewComboBoxColumn Then
                    Dim cmb As DataGridViewComboBoxColumn = CType(col, DataGridViewComboBoxColumn)
                    Dim ds As DataTable = CType(cmb.DataSource, DataTable)
                    For row = 0 To gridView.RowCount - 1
                        Dim value = gridView.Rows(row).Cells(cmb.Index).Value.ToString()
                        If value = String.Empty Then
                            Continue For
                        End If
                        ' Quotes are doubled for the filter, and an existing name is never added
                        ' twice.
                        If ds.Select(String.Format("name='{0}'", value.Replace("'", "''"))).Count = 0 Then
                            ds.Rows.Add("00", value, "00")
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Call Utility.ShowExceptionErrMsg(Me.Name & "/" & "DataGeidView_DataBindingComplete", ex)
        End Try
    End Sub

    ''' <summary>
    ''' ボタンの表示・非表示制御
    ''' </summary>
    Private Sub ChangeButtonVisible(ByVal v As Boolean)

        'PDFボタン
        cmdPDF1.Visible = v
        ' BringToFront keeps the PDF buttons drawn above any controls that overlap them once they
        ' are shown.
        cmdPDF1.BringToFront()
        cmdPDF2.Visible = v
        cmdPDF2.BringToFront()

        '削除ボタン
        cmdDelete.Visible = v

        'XMLファイル作成ボタン
        cmdXmlFileSave.Visible = v

        'XMLファイル表示ボタン
        cmdXmlFileDisplay.Visible = v

        'チェックボタン
        cmdCheck.Visible = v

        cmdRet.Visible = v

    End Sub

    ''' <summary>
    ''' 元データボタンの活性・非活性制御
    ''' </summary>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Public Sub ChangeOriButtonEnable(enable As Boolean)
        ' One flag switches both the original-data row buttons and the reserve (Yobi) row buttons
        ' together.
        Me.cmdOriMoveUp.Enabled = enable
        Me.cmdOriMoveDown.Enabled = enable
        Me.cmdOriCopy.Enabled = enable
        Me.cmdOriInsert.Enabled = enable
        Me.cmdOriDelete.Enabled = enable
        Me.cmdOriYobiMoveUp.Enabled = enable
        Me.cmdOriYobiMoveDown.Enabled = enable
        Me.cmdOriYobiInsert.Enabled = enable
        Me.cmdOriYobiDelete.Enabled = enable
    End Sub

    Private Sub gyomutxtInput23_KeyPress(sender As Object, e As KeyPressEventArgs) _
            Handles gyomutxtInput23.KeyPress
        ' CR and LF keystrokes are swallowed so that Enter cannot start a new line in this field.
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            e.Handled = True
        End If
    End Sub
    Private Sub zmentxtInput23_KeyPress(sender As Object, e As KeyPressEventArgs) _
            Handles zmentxtInput23.KeyPress
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            e.Handled = True
        End If
    End Sub
    Private Sub gyomutxtInput23_TextChanged(sender As Object, e As EventArgs) _
        Handles gyomutxtInput23.TextChanged
        ' Pasted text can still bring in line breaks, so CRLF pairs are stripped here. Setting
        ' Text raises TextChanged again, but the second pass finds no CRLF and stops.
        If gyomutxtInput23.Text.IndexOf(vbCrLf) <> -1 Then
            gyomutxtInput23.Text = gyomutxtInput23.Text.Replace(vbCrLf, String.Empty)
        End If
    End Sub
    Private Sub zmentxtInput23_TextChanged(sender As Object, e As EventArgs) _
        Handles zmentxtInput23.TextChanged
        ' Same CRLF removal as gyomutxtInput23_TextChanged, for this field.
        If zmentxtInput23.Text.IndexOf(vbCrLf) <> -1 Then
            zmentxtInput23.Text = zmentxtInput23.Text.Replace(vbCrLf, String.Empty)
        End If
    End Sub

End Class
