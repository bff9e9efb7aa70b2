' Handles the main form's grid painting, closing, return and row commands for the report, drawing,
' facility and building lists. Cell formatting handlers ask the bound data object for an error
' number per cell and paint the back color from GetErrorColor. Row commands edit the bound lists
' directly (move, copy, insert, delete) and then put the current cell on column 0 of the affected
' row. Shared state picks the target: _isKoji chooses between the construction and business
' records, tabBasicInf.Tag keys the open entry of _reportData, and building commands work inside
' the facility currently selected in grdShisetu. Closing is confirmed in Create and Edit modes,
' and a completed close disposes the timer and shows the owner again.
Option Explicit On

Imports CalsEC2017.ComData
Imports CalsEC2017.Utility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------
    ' class frmMain
    '
    '   Summary : メインフォームクラス
    '---------------------------------------------------------------------------
#Region "Class variables region"

    '報告書関連データ

    '図面関連データ

    '積年用のタイマー

#End Region

#Region "Class logic region"
    ''' <summary>
    ''' 建築詳細＝[セル描画]
    ''' </summary>
    Private Sub grdKenchiku_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdKenchiku.CellFormatting
        ' Runs for each cell the building grid paints; the cell's bound property name is used as
        ' the key to ask the row's BuildInfo for an error number, which GetErrorColor turns into
        ' the back color, so each column of a row can be colored on its own.
        Try
            Dim dataSource = grdKenchiku.DataSource

            '未選択時の処理
            If IsNothing(dataSource) Then
                ' While no list is bound there is no row object to ask, so the cell keeps its
                ' default style.
                Exit Sub
            End If

            '建築データ取得
            Dim buildItem As BuildInfo = CType(dataSource, BindingListExt(Of BuildInfo))(e.RowIndex)

            'エラー番号を取得
            Dim errorNumber As Short
            ' e.RowIndex is used directly as the list index, so this relies on the grid showing
            ' the bound list in list order; DataPropertyName ties the column to the BuildInfo
            ' property whose error is looked up.
            Dim propertyName As String = grdKenchiku.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim cellBackColor As Color = VAL_COLOR_SYSTEM
            errorNumber = buildItem.GetErrorNumber(propertyName)

            'エラーに該当する背景色を設定する。
            cellBackColor = GetErrorColor(errorNumber)
            ' The color is set on each formatting pass rather than stored, so a cell follows its
            ' current error number whenever the grid repaints it.
            e.CellStyle.BackColor = cellBackColor

        Catch ex As Exception
            ' Any failure, such as a row index outside the bound list, is reported through
            ' ShowExceptionErrMsg instead of leaving the paint event.
            ShowExceptionErrMsg(Me.Name & "/grdKenchiku_CellFormatting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面情報＝[セル描画]
    ''' </summary>
    Private Sub grdOriginal_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdOriginal.CellFormatting
        ' Same scheme as the building grid, but rows come from the bound OriginalInfo list.
        Try
            Dim dataSource = grdOriginal.DataSource

            '未選択時の処理
            If IsNothing(dataSource) Then
                Exit Sub
            End If

            '図面データ取得
            Dim originalItem As OriginalInfo = CType(dataSource, BindingListExt(Of OriginalInfo))(e.RowIndex)

            'エラー番号を取得
            Dim errorNumber As Short
            ' The lookup key is the column's bound property name, not its header text or position.
            Dim propertyName As String = grdOriginal.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim cellBackColor As Color = VAL_COLOR_SYSTEM
            errorNumber = originalItem.GetErrorNumber(propertyName)

            'エラーに該当する背景色を設定する。
            cellBackColor = GetErrorColor(errorNumber)
            e.CellStyle.BackColor = cellBackColor

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/grdOriginal_CellFormatting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドビュー(OrigrdReserved)のセル描画
    ''' </summary>
    Private Sub OrigrdReserved_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles OrigrdReserved.CellFormatting
        ' Unlike the grids above, this grid's rows are entries of one record's reserved data: the
        ' record is picked by cboFileName.SelectedIndex from the drawing list when
        ' _isSelectDrawingFolder is set, otherwise from the report list.
        Try

            ' SelectedIndex -1 means no file is chosen in the combo, so there is no record to read
            ' errors from.
            If cboFileName.SelectedIndex = -1 Then
                Exit Sub
            End If

            ' The same combo index is used against whichever list is active, so the combo's items
            ' must be in the same order as that list.
            Dim otherItem As OtherInfo
            If _isSelectDrawingFolder Then
                If IsNothing(grdDrawinfo.DataSource) Then
                    Exit Sub
                End If

                '図面、その他データ
                otherItem = CType(grdDrawinfo.DataSource, BindingListExt(Of DrawingInfo))(cboFileName.SelectedIndex).Other
            Else
                If IsNothing(grdShiryoinfo.DataSource) Then
                    Exit Sub
                End If

                '図面、その他データ
                otherItem = CType(grdShiryoinfo.DataSource, BindingListExt(Of ReportInfo))(cboFileName.SelectedIndex).Other
            End If

            'エラー番号を取得
            Dim errorNumber As Short
            Dim propertyName As String = OrigrdReserved.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim cellBackColor As Color = VAL_COLOR_SYSTEM
            ' Errors are looked up by the fixed name "ReservedData" plus the grid row, so every
            ' column in one row gets the same color.
            errorNumber = otherItem.GetErrorNumber("ReservedData", e.RowIndex)

            'エラーに該当する背景色を設定する。
            cellBackColor = GetErrorColor(errorNumber)
            e.CellStyle.BackColor = cellBackColor

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/grdOriginal_CellFormatting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 工事属性情報＝[セル描画]
    ''' </summary>
    Private Sub grdReservedData_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdReservedData.CellFormatting
        ' Reserved data of the construction or business record is colored per row, using the same
        ' reserved-data lookup as OrigrdReserved.
        Try
            Dim dataSource = grdReservedData.DataSource

            '未選択時の処理
            If IsNothing(dataSource) Then
                Exit Sub
            End If

            ' Declared without a type, so with Option Strict not on, the later
            ' .Other.GetErrorNumber call is resolved at run time against whichever object is
            ' assigned below.
            Dim tmpInfo

            ' _isKoji chooses the construction record (_constData) or the business record
            ' (_gyomuData); both must expose Other for the late-bound call to succeed.
            If _isKoji Then
                tmpInfo = _constData.ConstData
            Else
                tmpInfo = _gyomuData.GyomuData
            End If

            'エラー番号を取得
            Dim errorNumber As Short
            Dim propertyName As String = grdReservedData.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim cellBackColor As Color = VAL_COLOR_SYSTEM
            errorNumber = tmpInfo.Other.GetErrorNumber("ReservedData", e.RowIndex)

            'エラーに該当する背景色を設定する。
            cellBackColor = GetErrorColor(errorNumber)
            e.CellStyle.BackColor = cellBackColor

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/grdOriginal_CellFormatting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when Closing was not cancelled; disposing the timer stops the status-bar clock,
    ''' then the owning form is shown again centered.
    ''' </summary>
    Private Sub frmMain_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        Try
            'タイマーを削除する
            If Not IsNothing(_timer) Then
                _timer.Dispose()
            End If

            'スタート画面を表示する
            Owner.StartPosition = FormStartPosition.CenterParent
            Owner.Show()
            Owner.Refresh()

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "frmMain_Closed", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every close, including the one from cmdBack, passes here; in Create or Edit mode the user
    ''' must confirm, and answering No sets e.Cancel so the form stays open and frmMain_Closed does
    ''' not run.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If _mode = enmMode.Create Or _mode = enmMode.Edit Then
            If ShowConfirmMsg(My.Resources.INFMSG0001, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' [復帰]ボタンクリック
    ''' </summary>
    Private Sub cmdRet_Click(sender As System.Object, e As System.EventArgs) Handles cmdRet.Click
        ' Leaves the open detail tab: pending edits of the shown object are cancelled, bindings
        ' cleared and all tab pages hidden, so no detail tab is open afterwards.
        Try
            ' An empty Tag means no detail tab is open, so there is nothing to cancel or hide.
            If tabBasicInf.Tag = String.Empty Then
                Exit Sub
            End If

            ' Answering No keeps both the edits and the tab; in other modes no confirmation is
            ' asked.
            If _mode = enmMode.Create Or _mode = enmMode.Edit Then
                If ShowConfirmMsg(My.Resources.INFMSG0001, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            '工事関連図面選択かどうか
            If _isSelectDrawingFolder Then
                ' Drawing data is a single object, so no Tag lookup is needed to find what to
                ' cancel.
                _drawingData.CancelEdit()
            Else

                '単票画面のうちデータ内容を確認するのだからTagは必ずデータグリッドに格納されている名称になる
                '(ビジネスオブジェクトのどのデータか特定するため)

                If tabBasicInf.Tag = "INDEX" Then

                    If _isKoji Then
                        '工事情報
                        _constData.CancelEdit()
                    Else
                        '業務情報
                        _gyomuData.CancelEdit()
                    End If
                Else

                    '設計図書
                    Dim reportItem = _reportData.Item(CType(tabBasicInf.Tag, String))
                    ' Tag holds the key of the report entry that was opened, so the same key finds
                    ' the object whose edits are undone.
                    reportItem.CancelEdit()

                End If
            End If

            'データバインドを解除する。
            ClearDataBind()

            'タグをクリア
            tabBasicInf.Tag = String.Empty

            'タブページとボタンの表示制御
            ' Mono raises SelectedIndexChanged while the pages are rebuilt, with Tag already empty.
            RemoveHandler tabBasicInf.SelectedIndexChanged, AddressOf tabBasicInf_SelectedIndexChanged
            ' Pages 0 to 5 are hidden one by one while the handler is detached; it is attached
            ' again right after, so later tab changes are handled normally.
            _tabPageManager.ChangeTabPageVisible(0, False)
            _tabPageManager.ChangeTabPageVisible(1, False)
            _tabPageManager.ChangeTabPageVisible(2, False)
            _tabPageManager.ChangeTabPageVisible(3, False)
            _tabPageManager.ChangeTabPageVisible(4, False)
            _tabPageManager.ChangeTabPageVisible(5, False)
            AddHandler tabBasicInf.SelectedIndexChanged, AddressOf tabBasicInf_SelectedIndexChanged

            ' Hiding the control itself, with its pages already hidden, leaves nothing of the
            ' detail view on screen.
            tabBasicInf.Visible = False

            '右上3つのボタンを無効にする
            ChangeButtonVisible(False)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRet_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' [戻る]ボタンクリック
    ''' </summary>
    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click
        Try
            ' Close raises Closing, so the Create/Edit confirmation in frmMain_Closing also guards
            ' this button, and a cancelled close leaves the form as it is.
            Me.Close()
        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdBack_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 画面丁度一分ごとに画面にタイマーを表示する
    ''' </summary>
    Private Sub UpdateStatusStrip_Tick(sender As Object, e As EventArgs)
        ' Status strip items 1 and 2 hold the date and time text; each is written only when it
        ' differs, so ticks within the same minute change nothing on screen.
        Try
            Dim nowTime As DateTime = System.DateTime.Now
            ' The "/" in the format is the current culture's date separator, and month and day are
            ' padded to two digits.
            Dim dateTxt As String = nowTime.ToString("yyyy/MM/dd")
            ' 9:05 shows as "09:05".
            Dim timeTxt As String = nowTime.ToString("HH:mm")

            ' Comparing first avoids repainting the strip on ticks that do not change the text.
            If StatusStrip1.Items(1).Text <> dateTxt Then
                StatusStrip1.Items(1).Text = dateTxt
            End If

            If StatusStrip1.Items(2).Text <> timeTxt Then
                StatusStrip1.Items(2).Text = timeTxt
            End If

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "UpdateStatusStrip_Tick", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 分野でフィルタをかける。
    ''' </summary>
    Private Sub grdShiryoinfo_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles grdShiryoinfo.CellBeginEdit
        ' The file-type combo in column 1 gets its choices filtered by the 分野 text in column 0 of
        ' the same row each time editing begins; construction mode skips this and keeps the
        ' unfiltered list.
        Try

            If _isKoji Then
                Exit Sub
            End If

            Dim cell As DataGridViewCell = grdShiryoinfo(e.ColumnIndex, e.RowIndex)

            'ファイル部類コンボボックス(-1)
            If cell.OwningColumn.Index = 1 Then

                'フィルタをかける
                Dim comboCell As DataGridViewComboBoxCell
                Dim tmp As DataView
                ' Default code used when the 分野 text matches none of the cases below, so an
                ' unknown 分野 filters on type='00'.
                Dim filter As String = "00"

                ' Column 1 must be a combo box column; the cast fails for any other cell type and
                ' the error is reported.
                comboCell = CType(cell, DataGridViewComboBoxCell)

                tmp = Nothing
                ' The first edit finds the column's DataTable and wraps it in a new DataView; that
                ' view is stored back as the cell's DataSource, so later edits take the Else
                ' branch and only replace its RowFilter.
                If TypeOf comboCell.DataSource Is DataTable Then
                    tmp = New DataView(CType(comboCell.DataSource, DataTable))
                Else
                    tmp = CType(comboCell.DataSource, DataView)
                End If


                ' Example: a row whose column 0 reads 実施設計 gets "02", giving RowFilter type='02',
                ' so only rows of that type are offered; an empty 分野 gives type='', and a Nothing
                ' value compares equal to "" in Visual Basic, so it takes the same case.
                Select Case grdShiryoinfo(0, e.RowIndex).Value
                    Case "基本設計"
                        filter = "01"
                    Case "実施設計"
                        filter = "02"
                    Case "積算"
                        filter = "03"
                    Case "敷地調査"
                        filter = "04"
                    Case ""
                        filter = ""
                End Select

                'フィルタの設定
                tmp.RowFilter = String.Format(String.Format("type='{0}'", filter))

                'セルにデータをセットする
                comboCell.DataSource = tmp
            End If

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "grdShiryoinfo_CellBeginEdit", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 分野変更による[標準処理種別]項目の値をクリア
    ''' </summary>
    Private Sub grdShiryoinfo_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdShiryoinfo.CellValueChanged
        Try
            '選択行が設定されていない場合は処理を終了する。
            '[設計図書]データグリッドにデータが設定されていない場合は処理を終了する。
            If e.RowIndex = -1 Then
                ' A RowIndex of -1 refers to the column header, not a data row.
                Exit Sub
            End If

            '「標準処理種別」に関しては「適用ソフト」にデフォルト値を入れる
            If e.ColumnIndex = 5 Then
                ' A change in column 5 fills column 6 from GetApplicationName; that assignment
                ' raises this handler again for column 6, which reaches the Else branch and, not
                ' being column 0, changes nothing.
                Dim work As String = CType(grdShiryoinfo(e.ColumnIndex, e.RowIndex).Value, String)
                grdShiryoinfo(e.ColumnIndex + 1, e.RowIndex).Value = GetApplicationName(work)
            Else
                '' 設計の時　分野が変わった時の処理
                If _isKoji Then
                    Exit Sub
                End If

                '分野が変わった場合は標準処理種別項目をクリアする
                If e.ColumnIndex = 0 Then
                    ' Column 1 is the file-type combo whose choices CellBeginEdit filters by
                    ' column 0, so after the 分野 changes its old value is cleared instead of being
                    ' kept from the previous filter.
                    Dim materialSKindCell As DataGridViewCell = grdShiryoinfo(1, e.RowIndex)
                    ' Checking first avoids a write, and so another CellValueChanged, when the
                    ' cell is already empty; a Nothing value compares equal to String.Empty here
                    ' and is left as is.
                    If materialSKindCell.Value <> String.Empty Then
                        materialSKindCell.Value = String.Empty
                    End If

                End If
            End If
        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "grdShiryoinfo_CellValueChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 設計図書－[一括作成]ボタンクリック
    ''' </summary>
    Private Sub cmdRepIkkatsu_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepIkkatsu.Click
        ' After Yes, AddFileName runs on the report entry keyed by tabBasicInf.Tag; No does
        ' nothing.
        Try

            'メッセージを表示する
            If ShowConfirmMsg(My.Resources.INFMSG0003, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                'ファイルを一括作成する
                _reportData.Item(CType(tabBasicInf.Tag, String)).AddFileName()
            End If

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepIkkatsu_Click", ex)
        End Try
    End Sub
    ''' <summary>
    ''' 設計図書－[上へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdRepMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepMoveUp.Click
        ' MovePrevious receives the current row, and its returned index is taken as the row to
        ' select, so the selection follows the position the list reports for the moved item.
        Try
            If IsNothing(grdShiryoinfo.CurrentCell) Then
                Exit Sub
            End If

            ' The report list edited is the one keyed by tabBasicInf.Tag, the same key
            ' cmdRet_Click uses to cancel its edits.
            Dim reportItem = _reportData.Item(CType(tabBasicInf.Tag, String))
            Dim rowIndex = grdShiryoinfo.CurrentCell.RowIndex
            'データ移動
            rowIndex = reportItem.ShiryoData.MovePrevious(rowIndex)

            'カレント設定
            grdShiryoinfo.CurrentCell = grdShiryoinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepMoveUp_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 設計図書－[下へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdRepMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepMoveDown.Click
        ' Mirrors cmdRepMoveUp_Click, using MoveNext instead.
        Try
            If IsNothing(grdShiryoinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim reportItem = _reportData(CType(tabBasicInf.Tag, String))
            Dim rowIndex = grdShiryoinfo.CurrentCell.RowIndex

            'データ移動
            rowIndex = reportItem.ShiryoData.MoveNext(rowIndex)

            'カレント設定
            grdShiryoinfo.CurrentCell = grdShiryoinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepMoveDown_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 設計図書－[複写]ボタンクリック
    ''' </summary>
    Private Sub cmdRepCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepCopy.Click
        ' The clone keeps every field except the file and software names and goes right below the
        ' source; for example, copying row 2 inserts the clone at 3 and selects row 3.
        Try

            '設計図書情報を取得する
            If IsNothing(grdShiryoinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim reportItem = _reportData(CType(tabBasicInf.Tag, String))

            Dim rowIndex = grdShiryoinfo.CurrentCell.RowIndex

            'クローン作成
            Dim repInfo = reportItem.ShiryoData(rowIndex).Clone()

            'コピー対象のファイルは引き継がない
            repInfo.FileName = String.Empty
            repInfo.SoftName = String.Empty

            reportItem.ShiryoData.Insert(rowIndex + 1, repInfo)

            'カレント設定
            grdShiryoinfo.CurrentCell = grdShiryoinfo(0, rowIndex + 1)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepCopy_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 設計図書－[挿入]ボタンクリック
    ''' </summary>
    Private Sub cmdRepInsert_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepInsert.Click
        ' Works even without a current cell: the new empty entry then goes to row 0.
        Try

            Dim reportItem = _reportData(CType(tabBasicInf.Tag, String))

            ' Insertion is above the selected row; for example, with row 3 selected the new
            ' ReportInfo lands at 3, the old row moves to 4, and row 3 becomes current.
            Dim rowIndex = 0
            If Not IsNothing(grdShiryoinfo.CurrentCell) Then
                rowIndex = grdShiryoinfo.CurrentCell.RowIndex
            End If

            'カスタムリストのインスタンスを生成する。
            reportItem.ShiryoData.Insert(rowIndex, New ReportInfo(_isKoji))

            'カレント設定
            grdShiryoinfo.CurrentCell = grdShiryoinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepInsert_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 設計図書－[削除]ボタンクリック
    ''' </summary>
    Private Sub cmdRepDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdRepDelete.Click
        ' Only the bound list is changed; no current cell is set afterwards.
        Try

            '設計図書情報を取得する
            If IsNothing(grdShiryoinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim reportItem = _reportData(CType(tabBasicInf.Tag, String))
            Dim rowIndex = grdShiryoinfo.CurrentCell.RowIndex

            'データ削除
            reportItem.ShiryoData.RemoveAt(rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepDelete_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[一括作成]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawIkkatsu_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawIkkatsu.Click
        ' Same confirmation as the report button, but AddFileName runs on the single _drawingData
        ' object instead of a Tag-selected entry.
        Try

            'メッセージを表示する
            If ShowConfirmMsg(My.Resources.INFMSG0003, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                'ファイルを一括作成する
                _drawingData.AddFileName()
            End If

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawIkkatsu_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[上へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawMoveUp.Click
        ' Drawing counterpart of cmdRepMoveUp_Click, moving within _drawingData.DrawData and
        ' selecting the returned index.
        Try
            If IsNothing(grdDrawinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim drawingData = _drawingData

            Dim rowIndex = grdDrawinfo.CurrentCell.RowIndex

            '図面データ移動
            rowIndex = drawingData.DrawData.MovePrevious(rowIndex)

            'カレント設定
            grdDrawinfo.CurrentCell = grdDrawinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawMoveUp_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[下へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawMoveDown.Click
        ' Like cmdDrawMoveUp_Click, but with MoveNext.
        Try
            If IsNothing(grdDrawinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim drawingData = _drawingData

            Dim rowIndex = grdDrawinfo.CurrentCell.RowIndex

            '図面データ移動
            rowIndex = drawingData.DrawData.MoveNext(rowIndex)

            'カレント設定
            grdDrawinfo.CurrentCell = grdDrawinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawMoveDown_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[複写]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawCopy.Click
        ' Only DrawFile is cleared on the clone, which then goes below the source row and becomes
        ' current; for example, copying row 0 gives the new row at 1.
        Try

            '図面情報を取得する
            If IsNothing(grdDrawinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim drawingData = _drawingData

            Dim rowIndex = grdDrawinfo.CurrentCell.RowIndex

            'クローンデータを作成する
            Dim drawingItem As DrawingInfo = drawingData.DrawData.Item(rowIndex).Clone()

            'コピー対象のファイルは引き継がない
            drawingItem.DrawFile = String.Empty

            drawingData.DrawData.Insert(rowIndex + 1, drawingItem)

            'カレント設定
            grdDrawinfo.CurrentCell = grdDrawinfo(0, rowIndex + 1)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawCopy_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[挿入]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawInsert_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawInsert.Click
        ' Without a current cell a new DrawingInfo goes to row 0; otherwise it is inserted at the
        ' selected row, which shifts down, and the new row is selected.
        Try

            Dim drawingData = _drawingData

            Dim rowIndex = 0
            If Not IsNothing(grdDrawinfo.CurrentCell) Then
                rowIndex = grdDrawinfo.CurrentCell.RowIndex
            End If

            'カスタムリストのインスタンスを生成する。
            drawingData.DrawData.Insert(rowIndex, New DrawingInfo)

            'カレント設定
            grdDrawinfo.CurrentCell = grdDrawinfo(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawInsert_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 図面－[削除]ボタンクリック
    ''' </summary>
    Private Sub cmdDrawDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDrawDelete.Click
        ' Removes the selected drawing from DrawData; the current cell must exist because its row
        ' index names the item.
        Try

            '図面情報を取得する
            If IsNothing(grdDrawinfo.CurrentCell) Then
                Exit Sub
            End If

            Dim drawingData = _drawingData

            Dim rowIndex = grdDrawinfo.CurrentCell.RowIndex

            '削除する
            drawingData.DrawData.RemoveAt(rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdDrawDelete_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 施設詳細－[上へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdShisetuMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdShisetuMoveUp.Click
        ' Facility rows live in InstData of the construction or business record, chosen by _isKoji
        ' as in each facility and building command.
        Try
            '未選択時の処理
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            Dim rowIndex = grdShisetu.CurrentCell.RowIndex

            '施設データ移動
            rowIndex = tmpInstData.MovePrevious(rowIndex)

            'カレント設定
            grdShisetu.CurrentCell = grdShisetu(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdShisetuMoveUp_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 施設詳細－[下へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdShisetuMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdShisetuMoveDown.Click
        ' MoveNext counterpart of cmdShisetuMoveUp_Click.
        Try
            '未選択時の処理
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            Dim rowIndex = grdShisetu.CurrentCell.RowIndex

            '施設データ移動
            rowIndex = tmpInstData.MoveNext(rowIndex)

            'カレント設定
            grdShisetu.CurrentCell = grdShisetu(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdShisetuMoveDown_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 施設詳細－[挿入]ボタンクリック
    ''' </summary>
    Private Sub cmdShisetuInsert_Click(sender As System.Object, e As System.EventArgs) Handles cmdShisetuInsert.Click
        ' A new facility comes with 30 empty BuildInfo rows already in its BuildData, so the
        ' building grid has rows to edit without pressing insert.
        Try

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            Dim rowIndex = 0
            If Not IsNothing(grdShisetu.CurrentCell) Then
                rowIndex = grdShisetu.CurrentCell.RowIndex
            End If

            'カスタムリストのインスタンスを生成する。
            tmpInstData.Insert(rowIndex, New InstInfo)

            '建築情報のインスタンスを30件作成する
            For i As Integer = 1 To 30
                ' tmpInstData(rowIndex) is the InstInfo just inserted, since Insert placed it at
                ' rowIndex.
                tmpInstData(rowIndex).BuildData.Add(New BuildInfo)
            Next

            'カレント設定
            grdShisetu.CurrentCell = grdShisetu(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepInsert_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 施設詳細－[削除]ボタンクリック
    ''' </summary>
    Private Sub cmdShisetuDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdShisetuDelete.Click
        ' BuildData is a member of each InstInfo, so removing a facility takes its building rows
        ' with it.
        Try

            '施設情報を取得する
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            Dim rowIndex = grdShisetu.CurrentCell.RowIndex

            'データ削除
            tmpInstData.RemoveAt(rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepDelete_Click", ex)
        End Try
    End Sub

    '------------------------------------------------------建築---------------------------------------------------------
    ''' <summary>
    ''' 建築関連の[上へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdKenchikuMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdKenchikuMoveUp.Click
        ' Building rows belong to the facility selected in grdShisetu, so both grids need a
        ' current cell: the facility row picks the InstInfo, and the building row picks the item
        ' to move.
        Try
            '未選択時の処理
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            If IsNothing(grdKenchiku.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            '施設データの列
            Dim tmpIndex = grdShisetu.CurrentCell.RowIndex
            '施設詳細の建築物データ
            Dim rowIndex = grdKenchiku.CurrentCell.RowIndex

            '建築データ移動
            rowIndex = tmpInstData(tmpIndex).BuildData.MovePrevious(rowIndex)

            'カレント設定
            grdKenchiku.CurrentCell = grdKenchiku(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdKenchikuMoveUp_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 建築関連の[下へ移動]ボタンクリック
    ''' </summary>
    Private Sub cmdKenchikuMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdKenchikuMoveDown.Click
        ' Same as cmdKenchikuMoveUp_Click, using MoveNext on the selected facility's BuildData.
        Try
            '未選択時の処理
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            If IsNothing(grdKenchiku.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            '施設データの列
            Dim tmpIndex = grdShisetu.CurrentCell.RowIndex
            '施設詳細の建築物データ
            Dim rowIndex = grdKenchiku.CurrentCell.RowIndex

            '建築データ移動
            rowIndex = tmpInstData(tmpIndex).BuildData.MoveNext(rowIndex)

            'カレント設定
            grdKenchiku.CurrentCell = grdKenchiku(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdKenchikuMoveDown_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 建築関連の[挿入]ボタンクリック
    ''' </summary>
    Private Sub cmdKenchikuInsert_Click(sender As System.Object, e As System.EventArgs) Handles cmdKenchikuInsert.Click
        ' Needs a selected facility but not a selected building: without a building row the new
        ' BuildInfo goes to index 0 of that facility's BuildData; otherwise it is placed at the
        ' selected row and selected.
        Try

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            '施設未選択時の処理
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpIndex = grdShisetu.CurrentCell.RowIndex
            Dim rowIndex = 0
            If Not IsNothing(grdKenchiku.CurrentCell) Then
                rowIndex = grdKenchiku.CurrentCell.RowIndex
            End If

            'カスタムリストのインスタンスを生成する。
            tmpInstData(tmpIndex).BuildData.Insert(rowIndex, New BuildInfo)

            'カレント設定
            grdKenchiku.CurrentCell = grdKenchiku(0, rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdKenchikuInsert_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 建築関連の[削除]ボタンクリック
    ''' </summary>
    Private Sub cmdKenchikuDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdKenchikuDelete.Click
        ' Both current cells are required; the facility row picks which BuildData list loses the
        ' selected building row.
        Try

            '施設詳細情報を取得する
            If IsNothing(grdShisetu.CurrentCell) Then
                Exit Sub
            End If

            '建築データを取得する
            If IsNothing(grdKenchiku.CurrentCell) Then
                Exit Sub
            End If

            Dim tmpInstData As BindingListExt(Of InstInfo)

            If _isKoji Then
                tmpInstData = _constData.ConstData.InstData
            Else
                tmpInstData = _gyomuData.GyomuData.InstData
            End If

            Dim tmpIndex = grdShisetu.CurrentCell.RowIndex
            Dim rowIndex = grdKenchiku.CurrentCell.RowIndex

            ' Only the selected facility's list changes; other facilities keep their building
            ' rows.
            tmpInstData(tmpIndex).BuildData.RemoveAt(rowIndex)

        Catch ex As Exception
            ShowExceptionErrMsg(Me.Name & "/" & "cmdRepDelete_Click", ex)
        End Try
    End Sub

#End Region

End Class
