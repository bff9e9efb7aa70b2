' Shows and edits one data set at a time: the index file, the drawing folder or one of several
' report folders, each picked from the tree. The same three-way test picks the active data set in
' every handler here. First comes _isSelectDrawingFolder, then a Tag of "INDEX" split by _isKoji,
' and otherwise _reportData keyed by the Tag string. BeforeSelect runs while the Tag and flag
' still describe the node being left, so it discards that set's edits before AfterSelect rebinds
' the form to the new node. Other handlers save, open or delete the active set's XML, build an
' HTML error report from a template, and colour grid cells by error number.
Imports System.IO
Imports System.Text
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "  エラーリストの表示  "
    ''' <summary>
    ''' エラーリストの表示
    ''' </summary>
    ''' <param name="result">エラー検出結果</param>
    ''' <remarks>2014/03/26</remarks>
    Private Sub ShowErrorDetail(ByVal result As CheckResult)
        ' Builds an HTML error report for the active data set and opens it. The error list and the
        ' heading text come from the same data-set selection used by the other handlers. Each list
        ' entry is one comma-separated string that the loop below splits into columns.
        Dim errList As ArrayList = New ArrayList
        Dim nodeName As String = String.Empty
        If _isSelectDrawingFolder Then
            '-----------------------------------------
            '図面データのエラー
            '-----------------------------------------
            errList = _drawingData.GetErrorDetails
            If _isKoji Then
                nodeName = "完成図フォルダ"
            Else
                nodeName = "図面フォルダ"
            End If
        Else
            '-----------------------------------------
            'INDEXデータのエラー
            '-----------------------------------------
            If tabBasicInf.Tag = "INDEX" Then
                If _isKoji Then
                    errList = _constData.GetErrorDetails
                    nodeName = "INDEX_C.XML(工事管理ファイル)"
                Else
                    errList = _gyomuData.GetErrorDetails
                    nodeName = "INDEX_D.XML(業務管理ファイル)"
                End If
            Else
                '-----------------------------------------
                '資料フォルダデータのエラー
                '-----------------------------------------
                Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                errList = repData.GetErrorDetails
                ' A Tag value that matches none of these cases leaves nodeName empty, so {node} in
                ' the template becomes an empty string.
                Select Case tabBasicInf.Tag
                    Case = "MAINT"
                        nodeName = "保全関係資料フォルダ"
                    Case = "PLAN"
                        nodeName = "施工計画書フォルダ"
                    Case = "SCHEDULE"
                        nodeName = "工程表フォルダ"
                    Case = "MEET"
                        nodeName = "打合せ簿フォルダ"
                    Case = "MATERIAL"
                        nodeName = "機材関係資料フォルダ"
                    Case = "PROCESS"
                        nodeName = "施工関係資料フォルダ"
                    Case = "INSPECT"
                        nodeName = "検査関係資料フォルダ"
                    Case = "SALVAGE"
                        nodeName = "発生剤関係資料フォルダ"
                    Case = "OTHRS"
                        nodeName = "その他資料フォルダ"
                End Select
            End If
        End If

        ' The template is read as Shift_JIS and the result is written back in the same encoding,
        ' so the Japanese text passes through unchanged.
        Dim errTemplateFile As String = Path.Combine(My.Application.Info.DirectoryPath, ERROR_TEMPLATE_PATH)
        Dim errorHTML As String = String.Empty
        Using sr As StreamReader = New StreamReader(errTemplateFile, System.Text.Encoding.GetEncoding("Shift_JIS"))
            errorHTML = sr.ReadToEnd()
        End Using

        ' Placeholders are filled by plain string replacement. The counts and Now are turned into
        ' text implicitly, so {datetime} follows the current culture's date format.
        errorHTML = errorHTML.Replace("{node}", nodeName)
        errorHTML = errorHTML.Replace("{datetime}", Now)
        errorHTML = errorHTML.Replace("{NonWriteCount}", result.NonWriteCount)
        errorHTML = errorHTML.Replace("{NotUsedCharCount}", result.NotUsedCharCount)
        errorHTML = errorHTML.Replace("{OverLengthCount}", result.OverLengthCount)
        ' A missing management file counts as one more missing file. For example,
        ' NotFoundFileCount 2 with ExistsKanriFile False prints 3. The layer-list figure can only
        ' be 0 or 1.
        errorHTML = errorHTML.Replace("{NotFoundFileCount}", result.NotFoundFileCount + (If(result.ExistsKanriFile, 0, 1)))
        errorHTML = errorHTML.Replace("{NotFoundLayerList}", If(result.ExistsLayerList, 0, 1))


        Dim tableHTML As String = String.Empty
        ' This row template is copied for each table row. {no} is the row number, {class} is the
        ' CSS class for the error kind, {0} is the kind label, {1} to {4} come from the entry's
        ' fields, and {5} is a note in a wrapping cell.
        Dim rowHTML As String = "
	<tr>
		<td>{no}</td>
		<td class=""{class}"">{0}</td>
		<td>{1}</td>
		<td>{2}</td>
		<td>{3}</td>
		<td>{4}</td>
		<td class=""wrap"">{5}</td>
	</tr>"
        Dim row As String = String.Empty
        Dim no As Integer = 1
        Dim errtext As String = String.Empty
        Dim errclass As String = String.Empty
        ' Without the management file, the error list is ignored and a single row numbered 1 is
        ' emitted. The layer-list row below is then not added either.
        If (Not result.ExistsKanriFile) Then
            '管理ファイルがないのは致命的エラー
            row = rowHTML.Replace("{no}", 1)
            row = row.Replace("{0}", "ファイル未検出")
            row = row.Replace("{class}", "err4")
            row = row.Replace("{1}", "―")
            row = row.Replace("{2}", "―")
            row = row.Replace("{3}", "―")
            row = row.Replace("{4}", "―")
            row = row.Replace("{5}", "フォルダ内にファイルがありません。")
            tableHTML &= ControlChars.NewLine & row
        Else
            For Each errRow As String In errList
                ' Fields are split on every comma, so no field value can contain one. Field 0 must
                ' parse as an integer, and fields 1 to 3 must exist. Otherwise Integer.Parse or
                ' the array index throws, and nothing in this method catches it.
                Dim errs() As String = errRow.Split(","c)
                row = rowHTML.Replace("{no}", no)
                ' errtext and errclass live outside the loop. A code matching none of the four
                ' cases therefore keeps the previous row's label and class, or empty strings on
                ' the first row.
                Select Case Integer.Parse(errs(0))
                    Case ComData.VAL_NONWRITE_ERROR
                        errtext = "必須項目未記入"
                        errclass = "err1"
                    Case ComData.VAL_NOTUSEDCHAR_ERROR
                        errtext = "禁止文字の使用"
                        errclass = "err2"
                    Case ComData.VAL_OVERLENGTH_ERROR
                        errtext = "データ長エラー"
                        errclass = "err3"
                    Case ComData.VAL_NOTFOUND_ERROR
                        errtext = "ファイル未検出"
                        errclass = "err4"
                End Select
                row = row.Replace("{0}", errtext)
                row = row.Replace("{class}", errclass)
                row = row.Replace("{1}", errs(1))
                row = row.Replace("{2}", errs(2))
                row = row.Replace("{3}", errs(3))

                ' Field 4 is optional. When it is present, a negative number shows as a dash. For
                ' example, "…,C,-1" prints "―" in column 4, exactly as if the field were absent. A
                ' non-numeric field 4 makes CInt throw.
                If errs.Length >= 5 Then
                    If CInt(errs(4)) < 0 Then
                        row = row.Replace("{4}", "―")
                    Else
                        row = row.Replace("{4}", errs(4))
                    End If
                Else
                    row = row.Replace("{4}", "―")
                End If

                '図面以外の場合は置き換え
                If Not _isSelectDrawingFolder Then
                    ' This replaces the word in the fixed labels only: the note in {5}, which can
                    ' hold values from the data, is filled in afterwards.
                    row = row.Replace("図面", "資料")
                End If
                ' Field 5 is an optional free-text note. An entry with only five fields gets a
                ' dash here.
                If errs.Length >= 6 Then
                    row = row.Replace("{5}", errs(5))
                Else
                    row = row.Replace("{5}", "―")
                End If
                ' no counts only the rows actually written, so it keeps the numbering continuous
                ' for the layer-list row that may follow.
                tableHTML &= ControlChars.NewLine & row
                no += 1
            Next

            ' The layer-list row is numbered after the last error row. For example, three error
            ' entries make it row 4.
            If Not result.ExistsLayerList Then
                'レイヤリストファイルがない場合は、エラーリストに追加
                row = rowHTML.Replace("{no}", no)
                errtext = "レイヤリストファイル未検出"
                errclass = "err5"

                row = row.Replace("{0}", errtext)
                row = row.Replace("{class}", errclass)
                row = row.Replace("{1}", "―")
                row = row.Replace("{2}", "―")
                row = row.Replace("{3}", "―")
                row = row.Replace("{4}", "―")
                row = row.Replace("{5}", "レイヤリストファイル（LAYERL_S.PDF）がありません。")
                tableHTML &= ControlChars.NewLine & row
                no += 1
            End If
        End If
        ' All rows are joined with newlines into {InnerTable}. An empty error list with the
        ' management file present leaves the table body empty.
        errorHTML = errorHTML.Replace("{InnerTable}", tableHTML)

        ' The output file is overwritten on each call (append is False), so only the latest report
        ' is kept.
        Dim errOutputPath As String = Path.Combine(My.Application.Info.DirectoryPath, ERROR_OUTPUT_PATH)
        Using sw As New StreamWriter(errOutputPath, False, Encoding.GetEncoding("Shift_JIS"))
            sw.Write(errorHTML)
        End Using
        ' The report is opened by starting iexplore.exe with the file's full path as its argument.
        ' If the process cannot start, the exception reaches this method's caller.
        Dim clientProcess As New Process
        With clientProcess.StartInfo
            .FileName = "iexplore.exe"
            .Arguments = Path.GetFullPath(errOutputPath)
            .Verb = "open"
            .WindowStyle = ProcessWindowStyle.Normal
        End With
        clientProcess.Start()
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Only level-1 nodes, the children of the single root, change anything. Selecting the root
        ' itself leaves the form as it was.
        Try
            Dim isSaved As Boolean = False
            Cursor.Current = Cursors.WaitCursor

            If e.Node.Level = 1 Then
                ' The flag is cleared and the Tag is set to the node's Name before anything else.
                ' Every other handler uses these two values to find the active data set.
                _isSelectDrawingFolder = False
                tabBasicInf.Tag = e.Node.Name

                ' Existing bindings are removed before the new data set is bound, so no control
                ' stays attached to the previous set.
                ClearDataBind()

                If Not tabBasicInf.Visible Then
                    tabBasicInf.Visible = True
                End If

                ChangeButtonVisible(True)


                ' Tab pages 0 to 5 are switched per node type. INDEX shows page 0 or 1 (by
                ' _isKoji) plus page 2. Drawing folders show pages 3 and 5, and report folders
                ' show pages 4 and 5.
                Select Case e.Node.Name
                    Case "INDEX"
                        If _isKoji Then
                            _tabPageManager.ChangeTabPageVisible(0, True)
                            _tabPageManager.ChangeTabPageVisible(1, False)
                            _tabPageManager.ChangeTabPageVisible(2, True)
                            _tabPageManager.ChangeTabPageVisible(3, False)
                            _tabPageManager.ChangeTabPageVisible(4, False)
                            _tabPageManager.ChangeTabPageVisible(5, False)
                            SetIndexCData(_constData)

                            '新規の場合は、初期値をセットする
                            If _mode = ComData.enmMode.Create Then
                                If _initialised = False Then
                                    '検索対象図面枚数
                                    koujitxtInput2.Text = "1"
                                    If koujitxtInput2.DataBindings.Item("Text") IsNot Nothing Then
                                        koujitxtInput2.DataBindings.Item("Text").WriteValue()
                                    End If
                                    '検索対象資料数
                                    koujitxtInput3.Text = "1"
                                    If koujitxtInput3.DataBindings.Item("Text") IsNot Nothing Then
                                        koujitxtInput3.DataBindings.Item("Text").WriteValue()
                                    End If
                                    cmbMedia.SelectedText = "CD-R"
                                    If cmbMedia.DataBindings.Item("Text") IsNot Nothing Then
                                        cmbMedia.DataBindings.Item("Text").WriteValue()
                                    End If
                                    '工事種別
                                    cmbKoji.SelectedValue = "建築"
                                    cmbKoji.Text = "建築"
                                    If cmbKoji.DataBindings.Item("Text") IsNot Nothing Then
                                        cmbKoji.DataBindings.Item("Text").WriteValue()
                                    End If

                                    _initialised = True
                                End If
                            End If
                        Else
                            _tabPageManager.ChangeTabPageVisible(0, False)
                            _tabPageManager.ChangeTabPageVisible(1, True)
                            _tabPageManager.ChangeTabPageVisible(2, True)
                            _tabPageManager.ChangeTabPageVisible(3, False)
                            _tabPageManager.ChangeTabPageVisible(4, False)
                            _tabPageManager.ChangeTabPageVisible(5, False)
                            SetIndexDData(_gyomuData)
                            '新規の場合は、初期値をセットする
                            If _mode = ComData.enmMode.Create Then
                                If _initialised = False Then
                                    '検索対象図面枚数
                                    gyomutxtInput2.Text = "1"
                                    If gyomutxtInput2.DataBindings.Item("Text") IsNot Nothing Then
                                        gyomutxtInput2.DataBindings.Item("Text").WriteValue()
                                    End If
                                    '検索対象資料数
                                    gyomutxtInput3.Text = "1"
                                    If gyomutxtInput3.DataBindings.Item("Text") IsNot Nothing Then
                                        gyomutxtInput3.DataBindings.Item("Text").WriteValue()
                                    End If
                                    gyomuCmbMedia.SelectedText = "CD-R"
                                    If gyomuCmbMedia.DataBindings.Item("Text") IsNot Nothing Then
                                        gyomuCmbMedia.DataBindings.Item("Text").WriteValue()
                                    End If

                                    _initialised = True
                                End If
                            End If

                        End If
                        ToolTip1.Active = True
                        ToolTip2.Active = False
                    ' Both drawing node names share this handling and the single _drawingData.
                    Case "DRAWING", "DRAWINGF"
                        _isSelectDrawingFolder = True
                        ' The handler is detached while the index is reset to -1. Otherwise
                        ' cboFileName_SelectedIndexChanged would run and call
                        ' GetDrawingInfoWithIndex with -1. It is reattached afterwards so later
                        ' user picks still work.
                        RemoveHandler cboFileName.SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged
                        cboFileName.SelectedIndex = -1
                        AddHandler cboFileName.SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged

                        _tabPageManager.ChangeTabPageVisible(0, False)
                        _tabPageManager.ChangeTabPageVisible(1, False)
                        _tabPageManager.ChangeTabPageVisible(2, False)
                        _tabPageManager.ChangeTabPageVisible(3, True)
                        _tabPageManager.ChangeTabPageVisible(4, False)
                        _tabPageManager.ChangeTabPageVisible(5, True)
                        ' The same tab pages and labels serve drawings and reports, so their
                        ' captions are rewritten for each folder type. Case Else writes the report
                        ' wording.
                        TabPage6.Text = "図面オリジナル情報"
                        fraShiryo.Text = "図面情報"
                        fraDispFileInf.Text = "図面ファイル情報"
                        zumenLabel1.Text = "図面ファイル名"
                        zumenLabel10.Text = "図面名称"
                        zumenLabel3.Text = "図面種類"
                        zumenLabel4.Text = "図面ファイル毎に図面オリジナルファイル情報を入力するシートがあります。"
                        zumenLabel5.Text = "図面ファイルを選択してから図面オリジナルファイルを入力してください。"
                        fraOriginal.Text = "図面オリジナルファイル情報"

                        ToolTip1.Active = True
                        ToolTip2.Active = False
                        SetDrawingData(_drawingData)
                        ' isSaved decides below whether the Delete button is shown for this data
                        ' set.
                        isSaved = _drawingData.Saved

                        ' A bold node marks a folder that exists on disk. Bold is only added here;
                        ' cmdDelete_Click puts back the default font.
                        If _drawingData.FolderExists Then
                            e.Node.NodeFont = New Font(SystemFonts.DefaultFont, FontStyle.Bold)
                        End If
                    Case Else
                        RemoveHandler cboFileName.SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged
                        cboFileName.SelectedIndex = -1
                        AddHandler cboFileName.SelectedIndexChanged, AddressOf cboFileName_SelectedIndexChanged

                        _tabPageManager.ChangeTabPageVisible(0, False)
                        _tabPageManager.ChangeTabPageVisible(1, False)
                        _tabPageManager.ChangeTabPageVisible(2, False)
                        _tabPageManager.ChangeTabPageVisible(3, False)
                        _tabPageManager.ChangeTabPageVisible(4, True)
                        _tabPageManager.ChangeTabPageVisible(5, True)
                        tabBasicInf.SelectedTab = TabPage5
                        TabPage6.Text = "資料オリジナル情報"
                        fraShiryo.Text = "資料情報"
                        fraDispFileInf.Text = "資料ファイル情報"
                        zumenLabel1.Text = "資料ファイル名"
                        zumenLabel10.Text = "資料名称"
                        zumenLabel3.Text = "資料副題"
                        zumenLabel4.Text = "資料ファイル毎に資料オリジナルファイル情報を入力するシートがあります。"
                        zumenLabel5.Text = "資料ファイルを選択してから資料オリジナルファイルを入力してください。"
                        fraOriginal.Text = "資料オリジナルファイル情報"
                        ToolTip1.Active = False
                        ToolTip2.Active = True


                        ' _reportData is keyed by the node Name. A name it does not hold throws,
                        ' and the Catch below reports the error.
                        SetReportData(_reportData(e.Node.Name))
                        isSaved = _reportData(e.Node.Name).Saved

                        If _reportData(e.Node.Name).FolderExists Then
                            e.Node.NodeFont = New Font(SystemFonts.DefaultFont, FontStyle.Bold)
                        End If
                End Select

                cmdDelete.Visible = isSaved

                '移動元のノードの色設定
                Dim preNode As TreeNode = TreeView1.Nodes.Item(0).Nodes.Item(_selectedNodeIndex)
                preNode.BackColor = Color.White
                preNode.ForeColor = Color.Black

                '選択中のノードの色設定
                Dim selNode As TreeNode = e.Node
                selNode.BackColor = Color.Blue
                selNode.ForeColor = Color.White

                ' The index is stored only after everything above succeeded. An exception
                ' therefore leaves the previously recorded node as the one to recolour next time.
                _selectedNodeIndex = CShort(e.Node.Index)

            End If
        Catch ex As Exception
            ' The wait cursor is reset before the error dialog appears, so the dialog is not shown
            ' with it.
            Cursor.Current = Cursors.Default
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "TreeView1_AfterSelect", ex)
        End Try
    End Sub
    Private Sub TreeView1_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        Try
            ' The Tag is assigned only in AfterSelect, so an empty Tag means the first selection
            ' is happening. That selection goes ahead with no prompt and no CancelEdit. In VB a
            ' Tag of Nothing also compares equal to the empty string.
            If tabBasicInf.Tag = String.Empty Then
                ''ツリーの初期選択時は、終了
                Return
            End If

            If (e.Node.Level = 0) Then
                Exit Sub
            End If

            ' Reselecting the child that is already current skips both the prompt and the
            ' CancelEdit, so its edits are kept.
            If (e.Node.Index = _selectedNodeIndex) Then
                Exit Sub
            End If

            ' Only Create and Edit modes ask before leaving. Answering No sets e.Cancel, so
            ' AfterSelect does not run and the current node and data stay as they are.
            If _mode = ComData.enmMode.Create Or _mode = ComData.enmMode.Edit Then
                If Utility.ShowConfirmMsg(My.Resources.INFMSG0001, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            '移動元のノードの色設定
            Dim preNode As TreeNode = TreeView1.Nodes.Item(0).Nodes.Item(_selectedNodeIndex)
            preNode.BackColor = Color.White
            preNode.ForeColor = Color.Black

            '選択中のノードの色設定
            Dim selNode As TreeNode = e.Node
            selNode.BackColor = Color.Blue
            selNode.ForeColor = Color.White

            ' The Tag and flag still describe the node being left at this point. CancelEdit
            ' therefore discards the unsaved edits of that old data set, in every mode, before
            ' AfterSelect binds the new one.
            If _isSelectDrawingFolder Then
                _drawingData.CancelEdit()
            Else
                If tabBasicInf.Tag = "INDEX" Then
                    If _isKoji Then
                        _constData.CancelEdit()
                    Else
                        _gyomuData.CancelEdit()
                    End If
                Else
                    Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                    repData.CancelEdit()
                End If
            End If
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "TreeView1_BeforeSelect", ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves seven grids and draws a row number in each row header after the row is
    ''' painted.
    ''' </summary>
    Private Sub DataGridView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
                  Handles grdKenchiku.RowPostPaint, grdShisetu.RowPostPaint, grdReservedData.RowPostPaint, OrigrdReserved.RowPostPaint, _
                         grdOriginal.RowPostPaint, grdDrawinfo.RowPostPaint, grdShiryoinfo.RowPostPaint
        Try
            Utility.DrawingRowNumber(sender, e)
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "grdDrawinfo_RowPostPaint", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a file is picked. SelectedIndex indexes the file list of the active data set, and
    ''' the flag chooses between drawing and report entries. The three grids and the text box are
    ''' then rebound to that file's original-data and Other objects.
    ''' </summary>
    Private Sub cboFileName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFileName.SelectedIndexChanged
        Try
            If _isSelectDrawingFolder Then
                Dim drawingInfo As DrawingInfo = _drawingData.GetDrawingInfoWithIndex(cboFileName.SelectedIndex)
                zuOrilblDrawInf8.Text = drawingInfo.DrawName
                zuOrilblDrawInf9.Text = drawingInfo.DrawKind
                With grdOriginal
                    .AutoGenerateColumns = False
                    ' EndEdit commits any cell being edited into the previous file's data before
                    ' DataSource is swapped. A cleared cell is stored as an empty string rather
                    ' than a null value.
                    .EndEdit()
                    .DataSource = drawingInfo.OriginalData
                    .DefaultCellStyle.DataSourceNullValue = String.Empty
                End With
                With zmentxtInput23.DataBindings
                    ' Clear must come before Add. Binding Text a second time on the same control
                    ' throws. Mono's Clear leaves the old binding attached to the box, so it is
                    ' first kept from writing to the previous file's data.
                    If .Count > 0 Then .Item(0).DataSourceUpdateMode = DataSourceUpdateMode.Never
                    .Clear()
                    ' The text box is bound to the Accept property of the chosen file's Other
                    ' object, so typing writes into that file's data.
                    .Add("Text", drawingInfo.Other, "Accept")
                End With
                With OrigrdReserved
                    .AutoGenerateColumns = False
                    .EndEdit()
                    .DataSource = drawingInfo.Other.ReservedData
                End With
            Else
                ' The report branch repeats the drawing branch step for step. The Tag string is
                ' the key for the active report folder.
                Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))

                Dim reportInfo As ReportInfo = repData.GetReportInfoWithIndex(cboFileName.SelectedIndex)
                zuOrilblDrawInf8.Text = reportInfo.MaterialName
                zuOrilblDrawInf9.Text = reportInfo.SubTitle
                With grdOriginal
                    .AutoGenerateColumns = False
                    .EndEdit()
                    .DataSource = reportInfo.OriginalData
                    .DefaultCellStyle.DataSourceNullValue = String.Empty
                End With
                With zmentxtInput23.DataBindings
                    If .Count > 0 Then .Item(0).DataSourceUpdateMode = DataSourceUpdateMode.Never
                    .Clear()
                    .Add("Text", reportInfo.Other, "Accept")
                End With
                With OrigrdReserved
                    .AutoGenerateColumns = False
                    .EndEdit()
                    .DataSource = reportInfo.Other.ReservedData
                End With
            End If
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "cboFileName_SelectedIndexChanged", ex)
        End Try
    End Sub
    Private Sub cmdXmlFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXmlFileSave.Click
        Try
            '総タイトル,副題等のTextboxで編集中でもデータをセットする。
            '(編集中にを保存ボタンを押下した場合に、その入力がフォームにバインドされていないため保存されないため)
            EndEditAllGrid()

            ' AcceptEdit must run before SaveXml, so the edits are committed to the data set
            ' before it is written out.
            If _isSelectDrawingFolder Then
                _drawingData.AcceptEdit()
                _drawingData.SaveXml()
            Else
                If tabBasicInf.Tag = "INDEX" Then
                    If _isKoji Then
                        _constData.AcceptEdit()
                        _constData.SaveXml()
                    Else
                        _gyomuData.AcceptEdit()
                        _gyomuData.SaveXml()
                    End If
                Else
                    Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                    repData.AcceptEdit()
                    repData.SaveXml()
                End If
            End If

            ' After a non-INDEX save, the folder exists, so the node turns bold and Delete is
            ' offered. INDEX is left out because cmdDelete_Click does nothing for it.
            If tabBasicInf.Tag <> "INDEX" Then
                TreeView1.SelectedNode.NodeFont = New Font(SystemFonts.DefaultFont, FontStyle.Bold)
                '強制的にTreeView1再描画
                TreeView1.SelectedNode.Text = TreeView1.SelectedNode.Text

                cmdDelete.Visible = True

            End If

            ' The completion message appears only if nothing above threw.
            Utility.ShowCompletedMsg(My.Resources.INFMSG0002, "確認")
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "cmdXmlFileSave_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the active data set's XML file. The path is built from RootPath, FolderName and
    ''' XmlFile. If the file is missing, ERRMSG0009 is shown with the path as {0}. This handler has
    ''' no Try block, so any exception from the path or process calls leaves it unhandled.
    ''' </summary>
    Private Sub cmdXmlFileDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXmlFileDisplay.Click
        Dim existsPath As String
        If _isSelectDrawingFolder Then
            Dim drawInfo As FileInfo = _drawingData.FileInfo
            existsPath = Path.Combine(drawInfo.RootPath, drawInfo.FolderName, drawInfo.XmlFile)

        Else
            If tabBasicInf.Tag = "INDEX" Then
                If _isKoji Then
                    Dim constInfo As FileInfo = _constData.FileInfo
                    existsPath = Path.Combine(constInfo.RootPath, constInfo.FolderName, constInfo.XmlFile)
                Else
                    Dim gyomuInfo As FileInfo = _gyomuData.FileInfo
                    existsPath = Path.Combine(gyomuInfo.RootPath, gyomuInfo.FolderName, gyomuInfo.XmlFile)
                End If
            Else
                Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                Dim repInfo As FileInfo = repData.FileInfo
                existsPath = Path.Combine(repInfo.RootPath, repInfo.FolderName, repInfo.XmlFile)
            End If
        End If

        If Not File.Exists(existsPath) Then
            Dim msg As String = String.Format(My.Resources.ERRMSG0009, existsPath)
            Utility.ShowErrMsg(msg)
        Else
            ' Like the error report, the XML file is opened by starting iexplore.exe with its full
            ' path.
            Dim clientProcess As New Process
            With clientProcess.StartInfo
                .FileName = "iexplore.exe"
                .Arguments = Path.GetFullPath(existsPath)
                .Verb = "open"
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            clientProcess.Start()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the active folder after two confirmations. INDEX returns at once, so only drawing
    ''' and report folders can be deleted. The DTD and XML paths are built only so the first message
    ''' can show them.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim dtdPath As String = String.Empty
            Dim xmlPath As String = String.Empty
            If _isSelectDrawingFolder Then
                Dim drawInfo As FileInfo = _drawingData.FileInfo
                dtdPath = Path.Combine(drawInfo.RootPath, drawInfo.FolderName, drawInfo.DTDFile)
                xmlPath = Path.Combine(drawInfo.RootPath, drawInfo.FolderName, drawInfo.XmlFile)
            Else
                If tabBasicInf.Tag = "INDEX" Then
                    Exit Sub
                Else
                    Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                    Dim repInfo As FileInfo = repData.FileInfo
                    dtdPath = Path.Combine(repInfo.RootPath, repInfo.FolderName, repInfo.DTDFile)
                    xmlPath = Path.Combine(repInfo.RootPath, repInfo.FolderName, repInfo.XmlFile)
                End If
            End If

            Dim msg As String = String.Format(My.Resources.INFMSG0004, dtdPath, xmlPath)
            If Utility.ShowConfirmMsg(msg, "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            msg = String.Format(My.Resources.INFMSG0005)
            If Utility.ShowConfirmMsg(msg, "再確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' The whole folder that holds the XML file is deleted recursively, including anything
            ' else in it. Read-only attributes are removed first because DirectoryInfo.Delete
            ' fails on read-only entries.
            Dim di As DirectoryInfo = New DirectoryInfo(Path.GetDirectoryName(xmlPath))
            Utility.RemoveReadonlyAttribute(di)
            di.Delete(True)

            ' After the disk folder is gone, the in-memory data set is cleared and the file fields
            ' emptied. The first tab is selected, Delete is hidden again and the node loses its
            ' bold font, the reverse of what a save does.
            If _isSelectDrawingFolder Then
                _drawingData.Clear()
            Else
                Dim repData As Report = _reportData(CStr(tabBasicInf.Tag))
                repData.Clear()
            End If
            cboFileName.Text = String.Empty
            zuOrilblDrawInf8.Text = String.Empty
            zuOrilblDrawInf9.Text = String.Empty
            tabBasicInf.SelectedIndex = 0

            cmdDelete.Visible = False

            TreeView1.SelectedNode.NodeFont = SystemFonts.DefaultFont

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "cmdDelete_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Colours each cell by its error state. The grid's DataSource is cast to the list type this
    ''' grid is bound to, and the row index picks the entry. The column's DataPropertyName is passed
    ''' to GetErrorNumber, and Utility.GetErrorColor turns that number into the back colour. An
    ''' unbound grid is skipped.
    ''' </summary>
    Private Sub grdShiryoinfo_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdShiryoinfo.CellFormatting
        Try
            Dim dataSource As Object = grdShiryoinfo.DataSource
            If IsNothing(dataSource) Then
                Exit Sub
            End If

            Dim drawingData As BindingListExt(Of ReportInfo) = CType(dataSource, BindingListExt(Of ReportInfo))
            Dim data As ReportInfo = drawingData(e.RowIndex)

            Dim columnName As String = grdShiryoinfo.Columns.Item(e.ColumnIndex).DataPropertyName
            ' The system colour is overwritten on the next line, so the cell colour always comes
            ' from GetErrorColor.
            Dim backColor As Color = CalsEC2017.ComData.VAL_COLOR_SYSTEM
            backColor = Utility.GetErrorColor(data.GetErrorNumber(columnName))
            e.CellStyle.BackColor = backColor

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "grdShiryoinfo_CellFormatting", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same colouring as grdShiryoinfo, for drawing entries. The cast only succeeds while the grid
    ''' is bound to a list of DrawingInfo.
    ''' </summary>
    Private Sub grdDrawinfo_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdDrawinfo.CellFormatting
        Try
            Dim dataSource As Object = grdDrawinfo.DataSource
            If IsNothing(dataSource) Then
                Exit Sub
            End If

            Dim drawingData As BindingListExt(Of DrawingInfo) = CType(dataSource, BindingListExt(Of DrawingInfo))
            Dim data As DrawingInfo = drawingData(e.RowIndex)

            Dim columnName As String = grdDrawinfo.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim backColor As Color = CalsEC2017.ComData.VAL_COLOR_SYSTEM
            backColor = Utility.GetErrorColor(data.GetErrorNumber(columnName))
            e.CellStyle.BackColor = backColor

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "grdDrawinfo_CellFormatting", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same colouring again for the grid bound to a list of InstInfo entries.
    ''' </summary>
    Private Sub grdShisetu_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdShisetu.CellFormatting
        Try
            Dim dataSource As Object = grdShisetu.DataSource
            If IsNothing(dataSource) Then
                Exit Sub
            End If

            Dim drawingData As BindingListExt(Of InstInfo) = CType(dataSource, BindingListExt(Of InstInfo))
            Dim data As InstInfo = drawingData(e.RowIndex)

            Dim columnName As String = grdShisetu.Columns.Item(e.ColumnIndex).DataPropertyName
            Dim backColor As Color = CalsEC2017.ComData.VAL_COLOR_SYSTEM
            backColor = Utility.GetErrorColor(data.GetErrorNumber(columnName))
            e.CellStyle.BackColor = backColor

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "grdShisetu_CellFormatting", ex)
        End Try
    End Sub

#End Region


End Class
