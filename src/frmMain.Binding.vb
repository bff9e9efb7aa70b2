' Fills the main form's drop-down lists and binds the loaded item's data to its grids and
' Tag-bound controls. The item is a report, drawing, construction index (IndexC) or work index
' (IndexD). Each Set…Data method runs the same sequence: it may validate into a CheckResult, binds
' the data, fills cboFileName and the size labels, then shows the _fChek dialog and
' ShowErrorDetail when that dialog's Flag is set. The shared state they read is _mode, _isKoji,
' frmStart.MultiChecked and _fChek. Because WinForms throws when a second binding targets a
' control property that is already bound, ClearDataBind must run before controls are bound again.
' ProtectControl, EndEditAllGrid and SetControlBackColor act afterwards on every control the form
' holds.
Imports System.IO
Imports CalsEC2017.ComData

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' プルダウンリスト設定
    ''' </summary>
    Private Sub SetComboItems()

        ' The four combo columns of the drawing grid get their item lists here, so grdDrawinfo
        ' shows DrawKind, DrawScale, DrawConstKind and DrawExist values as choices from fixed
        ' lists.
        With grdDrawinfo
            Call Utility.SetComboItems(CType(.Columns("DrawKind"), DataGridViewComboBoxColumn), ComData.enmComboListKind.DrawKind)
            Call Utility.SetComboItems(CType(.Columns("DrawScale"), DataGridViewComboBoxColumn), ComData.enmComboListKind.DrawScale)
            Call Utility.SetComboItems(CType(.Columns("DrawConstKind"), DataGridViewComboBoxColumn), ComData.enmComboListKind.DrawConstKind)
            Call Utility.SetComboItems(CType(.Columns("DrawExist"), DataGridViewComboBoxColumn), ComData.enmComboListKind.DrawExist)
        End With

        With grdShiryoinfo
            ' Each mode keeps exactly one of the two sub-kind columns. Outside _isKoji,
            ' MaterialSKind1 is removed and both material columns get fixed lists. In _isKoji
            ' mode, MaterialSKind is removed and the MaterialBKind list is left for SetReportData
            ' to choose per folder. Columns.Remove(name) throws when the column is absent, so the
            ' grid must still hold the column at this point.
            If Not _isKoji Then
                .Columns.Remove("MaterialSKind1")
                Call Utility.SetComboItems(CType(.Columns("MaterialBKind"), DataGridViewComboBoxColumn), ComData.enmComboListKind.MaterialBKind)
                Call Utility.SetComboItems(CType(.Columns("MaterialSKind"), DataGridViewComboBoxColumn), ComData.enmComboListKind.MaterialSKind)
            Else
                .Columns.Remove("MaterialSKind")
            End If
        End With

        ' Both media combos draw on the same MediaKind list.
        Call Utility.SetComboItems(cmbMedia, ComData.enmComboListKind.MediaKind)
        Call Utility.SetComboItems(gyomuCmbMedia, ComData.enmComboListKind.MediaKind)
        Call Utility.SetComboItems(cmbKoji, ComData.enmComboListKind.DrawConstField)

    End Sub

    ''' <summary>
    ''' 全てのコントロールのデータバインドを解除
    ''' </summary>
    Private Sub ClearDataBind()

        ' Every control returned for the form is checked, but only controls that actually had a
        ' binding are touched.
        Dim c() As System.Windows.Forms.Control = Utility.GetAllControls(Me)
        For Each c2 As System.Windows.Forms.Control In c

            If c2.DataBindings.Count <> 0 Then
                ' Text is blanked after the bindings are removed, so the previous item's value is
                ' no longer displayed once the control is detached from its source.
                c2.DataBindings.Clear()
                c2.Text = String.Empty
            End If
        Next

        ' These two labels are blanked unconditionally, because the loop above only blanks bound
        ' controls.
        zuOrilblDrawInf8.Text = String.Empty
        zuOrilblDrawInf9.Text = String.Empty
    End Sub

    ''' <summary>
    ''' 帳票データをセット
    ''' </summary>
    Private Sub SetReportData(report As Report)
        ' The grid is detached before the MaterialBKind item list is replaced, and it is rebound
        ' to this report's ShiryoData further down.
        If _isKoji Then
            grdShiryoinfo.DataSource = Nothing
            Dim materialKind As ComData.enmComboListKind
            ' The report's folder name selects which material list is used. For example, a report
            ' in folder "PLAN" loads MaterialBKind2 and one in "SALVAGE" loads MaterialBKind8.
            Select Case report.FileInfo.FolderName
                Case "MAINT"
                    materialKind = ComData.enmComboListKind.MaterialBKind1
                Case "PLAN"
                    materialKind = ComData.enmComboListKind.MaterialBKind2
                Case "SCHEDULE"
                    materialKind = ComData.enmComboListKind.MaterialBKind3
                Case "MEET"
                    materialKind = ComData.enmComboListKind.MaterialBKind4
                Case "MATERIAL"
                    materialKind = ComData.enmComboListKind.MaterialBKind5
                Case "PROCESS"
                    materialKind = ComData.enmComboListKind.MaterialBKind6
                Case "INSPECT"
                    materialKind = ComData.enmComboListKind.MaterialBKind7
                Case "SALVAGE"
                    materialKind = ComData.enmComboListKind.MaterialBKind8
                Case "OTHRS"
                    materialKind = ComData.enmComboListKind.MaterialBKind9
            End Select
            Call Utility.SetComboItems(CType(grdShiryoinfo.Columns("MaterialBKind"), DataGridViewComboBoxColumn), materialKind)
        End If

        ' checkResult stays Nothing unless validation runs. It is handed to the dialog only under
        ' a condition that implies validation ran, so the dialog never receives Nothing.
        Dim checkResult As CheckResult = Nothing
        ' Outside check mode every report is validated. In check mode only a report already marked
        ' Checked, or one read from a merged set of discs, is validated; otherwise checkResult
        ' stays Nothing.
        If _mode <> ComData.enmMode.Check OrElse report.Checked _
            OrElse (frmStart.MultiChecked And report.Hash <> String.Empty) Then
            '入力チェック実施
            checkResult = New CheckResult
            ' Validate records its findings into the CheckResult passed in. The same object is
            ' later shown by _fChek and ShowErrorDetail.
            Call report.Validate(checkResult)
        End If

        With grdShiryoinfo
            ' AutoGenerateColumns is off, so only the designer's columns are shown.
            ' DataSourceNullValue makes a cleared cell write an empty string back to the source
            ' instead of DBNull.
            .AutoGenerateColumns = False
            .DataSource = report.ShiryoData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        ' The file list is emptied and refilled, so no entry from the previously loaded item
        ' survives. When files exist, the first one is selected. When there are none, the
        ' original-file grids and the memo box are detached and disabled.
        With cboFileName
            .Text = String.Empty
            .Items.Clear()
            .Items.AddRange(report.GetFileNameList())
            If .Items.Count <> 0 Then
                .SelectedIndex = 0
                ' In Check mode the original-file buttons and memo box are not enabled here.
                If _mode <> ComData.enmMode.Check Then
                    Call ChangeOriButtonEnable(True)
                    zmentxtInput23.Enabled = True '図面修正メモ20210507
                End If
            Else
                grdOriginal.DataSource = Nothing
                OrigrdReserved.DataSource = Nothing
                zmentxtInput23.DataBindings.Clear() '20210507
                Call ChangeOriButtonEnable(False)
                zmentxtInput23.Enabled = False '図面修正メモ20210507
            End If
        End With

        '容量を取得
        Dim rootDir As New System.IO.DirectoryInfo(report.FileInfo.RootPath)
        ' The total is formatted with a thousands separator and two decimals, so a size of
        ' 1234567.5 shows as "1,234,567.50".
        reportlblSize0.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME 'ADD 2025/11/17
        ' zumenlblSize1 and folderSize1 are also written by SetDrawingData, so they show whichever
        ' item was loaded last.
        zumenlblSize1.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME

        ' The folder size covers only the report's own folder under the root. For example,
        ' RootPath "D:\disc" with FolderName "PLAN" measures "D:\disc\PLAN".
        Dim folderDir As New System.IO.DirectoryInfo(Path.Combine(report.FileInfo.RootPath, report.FileInfo.FolderName))
        '2025/11/17 ADD
        folderSize2.Text = FOLDERSIZE & Utility.GetFolderSize(folderDir, True).ToString("#,0.00") & BYTE_NAME
        folderSize1.Text = FOLDERSIZE & Utility.GetFolderSize(folderDir, True).ToString("#,0.00") & BYTE_NAME

        ''2025/08/19 フォルダ名に合わせて表示を変更
        With grdOriginal
            ' grdOriginal is shared with the drawing view, which sets its own headers, so each
            ' load rewrites the first two headers. The grid must therefore have at least two
            ' columns.
            .Columns.Item(0).HeaderText = "資料オリジナルファイル名"
            .Columns.Item(1).HeaderText = "資料オリジナルファイル作成ソフトウェア名"
        End With

        '入力チェック実施
        If (report.FolderExists AndAlso (_mode <> ComData.enmMode.Check OrElse report.Checked)) _
            Or (frmStart.MultiChecked And report.Hash <> String.Empty) Then '複数選択チェック
            _fChek.StartPosition = FormStartPosition.CenterParent
            Call _fChek.ShowDialog(Me, checkResult)
            ' Flag is read only after the modal dialog has closed, and the detail view receives
            ' the same checkResult.
            If _fChek.Flag Then
                Call ShowErrorDetail(checkResult)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 図面
    ''' </summary>
    ''' <param name="drawing"></param>
    Private Sub SetDrawingData(drawing As Drawing)

        Dim checkResult As CheckResult = Nothing
        ' The same rule applies as for reports: in check mode an unchecked drawing is not
        ' validated unless it was read from a merged set of discs.
        If _mode <> ComData.enmMode.Check OrElse drawing.Checked _
            OrElse (frmStart.MultiChecked And drawing.Hash <> String.Empty) Then
            '入力チェック実施
            checkResult = New CheckResult
            Call drawing.Validate(checkResult)
        End If

        ' The values shown in grdDrawinfo's combo columns come from the item lists set by
        ' SetComboItems.
        With grdDrawinfo
            .AutoGenerateColumns = False
            .DataSource = drawing.DrawData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        ' This uses the same file-list and button handling as SetReportData, applied to the
        ' drawing's own file names.
        With cboFileName
            .Text = String.Empty
            .Items.Clear()
            .Items.AddRange(drawing.GetFileNameList())
            If .Items.Count <> 0 Then
                .SelectedIndex = 0
                If _mode <> ComData.enmMode.Check Then
                    Call ChangeOriButtonEnable(True)
                    zmentxtInput23.Enabled = True '図面修正メモ20210507
                End If
            Else
                grdOriginal.DataSource = Nothing
                OrigrdReserved.DataSource = Nothing
                zmentxtInput23.DataBindings.Clear() '20210507
                Call ChangeOriButtonEnable(False)
                zmentxtInput23.Enabled = False '図面修正メモ20210507
            End If
        End With

        '容量を取得
        Dim rootDir As New System.IO.DirectoryInfo(drawing.FileInfo.RootPath)
        ' The drawing's totals go to zumenlblSize0 as well as to zumenlblSize1, which
        ' SetReportData also writes.
        zumenlblSize0.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME
        zumenlblSize1.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME

        Dim folderDir As New System.IO.DirectoryInfo(Path.Combine(drawing.FileInfo.RootPath, drawing.FileInfo.FolderName))
        '2025/11/17 ADD
        folderSize0.Text = FOLDERSIZE & Utility.GetFolderSize(folderDir, True).ToString("#,0.00") & BYTE_NAME
        ' folderSize0 is written only for drawings. folderSize1 is shared with reports and is
        ' overwritten by whichever loads later.
        folderSize1.Text = FOLDERSIZE & Utility.GetFolderSize(folderDir, True).ToString("#,0.00") & BYTE_NAME


        ''2025/08/19 フォルダ名に合わせて表示を変更
        With grdOriginal
            ' These restore the drawing captions on the grid that SetReportData relabels for
            ' reports.
            .Columns.Item(0).HeaderText = "図面オリジナルファイル名"
            .Columns.Item(1).HeaderText = "図面オリジナルファイル作成ソフトウェア名"
        End With


        '入力チェック実施
        If (drawing.FolderExists AndAlso (_mode <> ComData.enmMode.Check OrElse drawing.Checked)) _
            Or (frmStart.MultiChecked And drawing.Hash <> String.Empty) Then '複数選択チェック
            _fChek.StartPosition = FormStartPosition.CenterParent
            Call _fChek.ShowDialog(Me, checkResult)
            If _fChek.Flag Then
                Call ShowErrorDetail(checkResult)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 工事管理資料
    ''' </summary>
    ''' <param name="indexC"></param>
    ''' <remarks></remarks>
    Private Sub SetIndexCData(indexC As IndexC)
        Dim checkResult As CheckResult = Nothing
        ' Unlike reports and drawings, the merged-disc case does not trigger validation here.
        ' Validation runs only outside Check mode or when indexC is marked Checked.
        If _mode <> ComData.enmMode.Check OrElse indexC.Checked Then
            '入力チェック実施
            checkResult = New CheckResult
            Call indexC.Validate(checkResult)
        End If

        ' Outside Check mode, every text box, combo box and date picker on TabPage1 is first reset
        ' to white. Controls that get no error color below therefore lose any color left from the
        ' previous item.
        If _mode <> ComData.enmMode.Check Then
            Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(Me.tabBasicInf.TabPages("TabPage1"))
            For Each ctrl As System.Windows.Forms.Control In ctrls

                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).BackColor = Color.White
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).BackColor = Color.White
                ElseIf TypeOf ctrl Is DateTimePicker Then
                    CType(ctrl, DateTimePicker).BackColor = Color.White
                End If
            Next
        End If

        ' Each group box is bound to one data object chosen by its name, and fraKoujiMedia and
        ' fraKouji share ConstData. Case Else leaves notifyData Nothing, but all four listed
        ' groups are matched.
        Dim tgtCtrl() As GroupBox = New GroupBox() {fraKoujiMedia, fraKouji, fraKoujiHacyu, fraKoujiJyuchu}
        For Each tgtGroup As GroupBox In tgtCtrl
            Dim notifyData As NotifyPropertyChanged = Nothing
            Select Case tgtGroup.Name
                Case "fraKoujiMedia", "fraKouji"
                    notifyData = indexC.ConstData
                Case "fraKoujiHacyu"
                    notifyData = indexC.ConstData.OrderData
                Case "fraKoujiJyuchu"
                    notifyData = indexC.ConstData.ContData
                Case Else

            End Select

            Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(tgtGroup)
            For Each ctrl As System.Windows.Forms.Control In ctrls

                If TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox Then

                    ' A control's Tag names the property it binds to. Controls with no Tag or an
                    ' empty Tag are skipped, so the designer's Tags decide what gets bound.
                    Dim binding As String = If(IsNothing(ctrl.Tag), "", ctrl.Tag.ToString())
                    If binding <> String.Empty Then
                        Call ctrl.DataBindings.Add("Text", notifyData, binding)

                        If _mode <> ComData.enmMode.Check OrElse indexC.Checked Then
                            ' The two date text boxes koujiImDate1 and koujiImDate2 show their
                            ' error color on their labels rather than on themselves. Every other
                            ' bound control is colored directly.
                            Select Case ctrl.Name
                                Case "koujiImDate1"
                                    ' The bound property's error number is mapped to a background
                                    ' color by Utility.GetErrorColor.
                                    Me.LabelKoujiImDate1.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                                Case "koujiImDate2"
                                    Me.LabelKoujiImDate2.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                                Case Else
                                    ctrl.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                            End Select
                        End If
                    End If

                ElseIf TypeOf ctrl Is DateTimePicker Then
                    Dim binding As String = If(IsNothing(ctrl.Tag), "", ctrl.Tag.ToString())
                    If binding <> String.Empty Then

                        ''DateTimePickerに空の日付が渡されないように初期値をセット
                        Select Case binding
                            Case "ConstStart"   '工事開始年月日
                                If Not IsDate(CType(notifyData, IndexCInfo).ConstStart) Then
                                    CType(notifyData, IndexCInfo).ConstStart = Utility.GetDateTimeFromPicker(Now.ToString)
                                End If
                            Case "ConstEnd"     '工事完成予定年月日
                                If Not IsDate(CType(notifyData, IndexCInfo).ConstEnd) Then
                                    CType(notifyData, IndexCInfo).ConstEnd = Utility.GetDateTimeFromPicker(Now.ToString)
                                End If
                        End Select

                        ' Pickers bind through Value rather than Text.
                        Call ctrl.DataBindings.Add("Value", notifyData, binding)

                        If _mode <> ComData.enmMode.Check OrElse indexC.Checked Then
                            ctrl.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                        End If
                    End If
                End If

            Next
        Next

        '施設分類項目--------------------------------------------------------------------------------

        With grdShisetu
            .AutoGenerateColumns = False
            .DataSource = indexC.ConstData.InstData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        ' No DataSource is assigned to grdKenchiku here, so it keeps whatever source it already
        ' had.
        With grdKenchiku
            .AutoGenerateColumns = False
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        With grdReservedData
            .AutoGenerateColumns = False
            .DataSource = indexC.ConstData.Other.ReservedData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        '容量を取得
        Dim rootDir As New System.IO.DirectoryInfo(indexC.FileInfo.RootPath)
        KoujilblSize0.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME
        ' lblSize1 is also written by SetIndexDData.
        lblSize1.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME

        '入力チェック実施
        If _mode <> ComData.enmMode.Check OrElse indexC.Checked Then
            _fChek.StartPosition = FormStartPosition.CenterParent
            Call _fChek.ShowDialog(Me, checkResult)
            If _fChek.Flag Then
                Call ShowErrorDetail(checkResult)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 成果情報
    ''' </summary>
    ''' <param name="indexD"></param>
    Private Sub SetIndexDData(indexD As IndexD)
        Dim checkResult As CheckResult = Nothing
        ' The same rule as in SetIndexCData applies: the merged-disc case does not cause
        ' validation.
        If _mode <> ComData.enmMode.Check OrElse indexD.Checked Then
            '入力チェック実施
            checkResult = New CheckResult
            Call indexD.Validate(checkResult)
        End If

        ' On TabPage2 only text boxes are reset to white. Combo boxes and pickers keep their
        ' previous color unless they are recolored below.
        If _mode <> ComData.enmMode.Check Then
            Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(Me.tabBasicInf.TabPages("TabPage2"))
            For Each ctrl As System.Windows.Forms.Control In ctrls

                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).BackColor = Color.White
                End If
            Next
        End If

        ' gyomufraMedia and fraGyomu share GyomuData, and fraFreeMemo is bound to ContData.
        Dim tgtCtrl() As GroupBox = New GroupBox() {gyomufraMedia, fraGyomu, gyomufraHacyu, fraFreeMemo}
        For Each tgtGroup As GroupBox In tgtCtrl
            Dim notifyData As NotifyPropertyChanged = Nothing
            Select Case tgtGroup.Name
                Case "gyomufraMedia", "fraGyomu"
                    notifyData = indexD.GyomuData
                Case "gyomufraHacyu"
                    notifyData = indexD.GyomuData.OrderData
                Case "fraFreeMemo"
                    notifyData = indexD.GyomuData.ContData
                Case Else

            End Select

            Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(tgtGroup)
            For Each ctrl As System.Windows.Forms.Control In ctrls

                If TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox Then
                    Dim binding As String = If(IsNothing(ctrl.Tag), "", ctrl.Tag.ToString())
                    If binding <> String.Empty Then
                        Call ctrl.DataBindings.Add("Text", notifyData, binding)

                        If _mode <> ComData.enmMode.Check OrElse indexD.Checked Then
                            ' Here every bound text or combo box colors itself, because TabPage2
                            ' has no label exception.
                            ctrl.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                        End If

                    End If
                ElseIf TypeOf ctrl Is DateTimePicker Then
                    Dim binding As String = If(IsNothing(ctrl.Tag), "", ctrl.Tag.ToString())
                    If binding <> String.Empty Then

                        ''DateTimePickerに空の日付が渡されないように初期値をセット
                        Select Case binding
                            Case "PeriodStart"  '業務実施期間始期
                                If Not IsDate(CType(notifyData, IndexDInfo).PeriodStart) Then
                                    CType(notifyData, IndexDInfo).PeriodStart = Utility.GetDateTimeFromPicker(Now.ToString)
                                End If
                            Case "PeriodEnd"    '業務実施期間終期
                                If Not IsDate(CType(notifyData, IndexDInfo).PeriodEnd) Then
                                    CType(notifyData, IndexDInfo).PeriodEnd = Utility.GetDateTimeFromPicker(Now.ToString)
                                End If
                        End Select

                        Call ctrl.DataBindings.Add("Value", notifyData, binding)

                        If _mode <> ComData.enmMode.Check OrElse indexD.Checked Then
                            ctrl.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(binding))
                        End If

                    End If

                End If

            Next
        Next

        '施設分類項目--------------------------------------------------------------------------------

        With grdShisetu
            .AutoGenerateColumns = False
            .DataSource = indexD.GyomuData.InstData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        With grdKenchiku
            .AutoGenerateColumns = False
            ' The building grid shows the first facility's BuildData, so InstData must hold at
            ' least one element.
            .DataSource = indexD.GyomuData.InstData(0).BuildData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        With grdReservedData
            .AutoGenerateColumns = False
            .DataSource = indexD.GyomuData.Other.ReservedData
            .DefaultCellStyle.DataSourceNullValue = String.Empty
        End With

        '容量を取得
        Dim rootDir As New System.IO.DirectoryInfo(indexD.FileInfo.RootPath)
        gyomulblSize0.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME
        lblSize1.Text = TOTALSIZE & Utility.GetFolderSize(rootDir, True).ToString("#,0.00") & BYTE_NAME

        '入力チェック実施
        If _mode <> ComData.enmMode.Check OrElse indexD.Checked Then
            _fChek.StartPosition = FormStartPosition.CenterParent
            Call _fChek.ShowDialog(Me, checkResult)
            If _fChek.Flag Then
                Call ShowErrorDetail(checkResult)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 編集中のグリッドを全て確定
    ''' </summary>
    Private Sub EndEditAllGrid()
        ' Each grid's EndEdit commits a cell that is still in edit mode, so its value reaches the
        ' bound source.
        Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(Me)
        For Each ctrl As System.Windows.Forms.Control In ctrls
            If TypeOf ctrl Is DataGridView Then
                CType(ctrl, DataGridView).EndEdit()
            End If
        Next
    End Sub

    ''' <summary>
    ''' コントロールの保護
    ''' </summary>
    Private Sub ProtectControl()
        ' This makes the whole form view-only. Grids and text boxes become read-only, and combo
        ' boxes and pickers are disabled.
        Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(Me)
        For Each ctrl As System.Windows.Forms.Control In ctrls
            If TypeOf ctrl Is DataGridView Then
                CType(ctrl, DataGridView).ReadOnly = True
            ElseIf TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).ReadOnly = True
            ElseIf TypeOf ctrl Is ComboBox Then
                ' cboFileName stays enabled so other files can still be chosen, but DropDownList
                ' stops typing into it.
                If ctrl.Name = "cboFileName" Then
                    CType(ctrl, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList
                Else
                    CType(ctrl, ComboBox).Enabled = False
                End If
            ElseIf TypeOf ctrl Is Button Then
                Select Case ctrl.Name
                    ' The buttons listed here are left enabled because this Case is empty. Every
                    ' other button is disabled.
                    Case "cmdPDF1", "cmdPDF2", "cmdBack", "cmdXmlFileDisplay", "cmdCheck", "cmdRet"

                    Case Else
                        CType(ctrl, Button).Enabled = False
                End Select

            ElseIf TypeOf ctrl Is DateTimePicker Then
                CType(ctrl, DateTimePicker).Enabled = False

            End If
        Next
    End Sub

    ''' <summary>
    ''' ロード時のエラーをコントロールに反映
    ''' </summary>
    Private Sub SetControlBackColor()
        ' Only text boxes and combo boxes are recolored, and only from their first binding.
        ' Pickers keep whatever color they already had.
        Dim ctrls() As System.Windows.Forms.Control = Utility.GetAllControls(Me)
        For Each ctrl As System.Windows.Forms.Control In ctrls
            If TypeOf ctrl Is TextBox OrElse TypeOf ctrl Is ComboBox Then
                If ctrl.DataBindings.Count <> 0 Then
                    With ctrl.DataBindings(0)
                        ' The cast requires the bound source to be a NotifyPropertyChanged.
                        ' BindingField gives the bound property name, for example "ConstStart" for
                        ' a control bound to ConstStart, and that name is used to look up the
                        ' error number.
                        Dim notifyData As NotifyPropertyChanged = CType(.DataSource, NotifyPropertyChanged)
                        Dim field As String = .BindingMemberInfo.BindingField
                        ctrl.BackColor = Utility.GetErrorColor(notifyData.GetErrorNumber(field))
                    End With
                End If
            End If
        Next
    End Sub

End Class
