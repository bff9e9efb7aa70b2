' Presents the start screen where the user picks a data folder and opens frmMenu in create, edit
' or check mode, then hides itself. Each button first clears the loaded state with clearData. It
' then shows a FolderBrowserDialog that starts in the DataPath setting, or in the application base
' folder when that setting is empty, and validates the chosen folder before opening the menu.
' Editing and checking need a management-file status from Utility.ExistKanriFile other than 0 or
' 3, and only the expected DTD files. Checking also runs CheckMedia, which loads the first medium
' of a multi-medium set and merges each further medium the user selects. When that merge happens,
' the shared MultiChecked flag is set and the loaded index, drawing and report data are passed to
' frmMenu.
Imports System.IO

Public Class frmStart

    ''' <summary>
    ''' Set by CheckMedia from the management file status. True for status 1 selects the IndexC data
    ''' and the per-kind report entries; False for status 2 selects IndexD and the single "REPORT"
    ''' entry.
    ''' </summary>
    Private _isKoji As Boolean

    ''' <summary>
    ''' Shared across all instances. It becomes True only after CheckMedia has merged at least a
    ''' second medium, and clearData resets it, so cmdCheck_Click reads it right after CheckMedia.
    ''' </summary>
    Private Shared _multiChecked As Boolean = False

    ''' <summary>
    ''' Keyed by the folder name from Utility.GetReportFolderName for each file kind, or by "REPORT"
    ''' when _isKoji is False. These four fields stay Nothing until CheckMedia loads them.
    ''' </summary>
    Private _reportData As Dictionary(Of String, Report)
    Private _drawingData As Drawing
    Private _constData As IndexC
    Private _gyomuData As IndexD

    ''' <summary>
    ''' Returns the shared flag rather than instance data, so it reflects the latest CheckMedia or
    ''' clearData call on any frmStart.
    ''' </summary>
    Public Shared ReadOnly Property MultiChecked As Boolean
        Get
            Return _multiChecked
        End Get
    End Property

    ''' <summary>
    ''' These properties expose what CheckMedia loaded and return Nothing after clearData. Report
    ''' and Draw also stay Nothing for a single-medium check, because CheckMedia returns before
    ''' loading them.
    ''' </summary>
    Public ReadOnly Property Report As Dictionary(Of String, Report)
        Get
            Return _reportData
        End Get
    End Property

    Public ReadOnly Property Draw As Drawing
        Get
            Return _drawingData
        End Get
    End Property

    Public ReadOnly Property Construction As IndexC
        Get
            Return _constData
        End Get
    End Property

    Public ReadOnly Property Gyoumu As IndexD
        Get
            Return _gyomuData
        End Get
    End Property

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.Text = Utility.GetAppTitle

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs on every close, including the one from cmdExit; answering No sets e.Cancel so the form
    ''' stays open. If showing the prompt throws, the error is reported and the close proceeds
    ''' because e.Cancel is left unchanged.
    ''' </summary>
    Private Sub frmStart_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Dim msg As String = String.Format(My.Resources.INFMSG9999, My.Application.Info.Title)

            If Utility.ShowConfirmMsg(msg, "終了確認", messageBoxButtons:=MessageBoxButtons.YesNo, messageBoxIcon:=MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/frmStart_Closing", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Creating requires an empty folder, so the dialog shows the new-folder button, letting one be
    ''' made on the spot.
    ''' </summary>
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click

        Try
            ' 前回のデータをクリア
            clearData()

            'フォルダ参照ダイアログの表示
            Using fbd As New FolderBrowserDialog
                fbd.Description = "フォルダを指定してください。"
                'デフォルトのフォルダ
                fbd.SelectedPath = If(My.Settings("DataPath") = "", System.AppDomain.CurrentDomain.BaseDirectory, My.Settings("DataPath"))
                '新しいフォルダーを作成するボタンを表示する（デフォルトTrue）
                fbd.ShowNewFolderButton = True

                ' Re-shows the dialog after each rejected folder, so the loop ends only on Cancel
                ' or when an empty folder is accepted. A non-empty folder shows ERRMSG0001 with
                ' its path and loops again.
                While fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK

                    Dim folderPath As String = fbd.SelectedPath

                    If (Utility.IsDirectoryEmpty(folderPath)) Then
                        'カーソルを砂時計にする
                        Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        ' 新規作成の場合

                        'メニュー画面を表示
                        Dim frm As New frmMenu(folderPath, ComData.enmMode.Create)
                        ' frmMenu is shown modeless with this form as owner, and this form is
                        ' hidden instead of closed, so it stays alive behind the menu.
                        frm.Show(Me)
                        Me.Hide()
                        Exit While
                    Else
                        Dim msg As String = String.Format(My.Resources.ERRMSG0001, folderPath)
                        Utility.ShowErrMsg(msg)
                        Continue While
                    End If

                End While

            End Using

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdNew_Click", ex)

        Finally
            ' Runs on every exit path, including an exception or a cancelled dialog, so the wait
            ' cursor does not stay set.
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Editing opens an existing folder, so the new-folder button is hidden. Only the management
    ''' file status and the DTD set are checked, and frmMenu receives just the path, without
    ''' preloaded data.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

        Try
            ' 前回のデータをクリア
            clearData()

            Using fbd As New FolderBrowserDialog
                fbd.Description = "フォルダを指定してください。"
                fbd.SelectedPath = If(My.Settings("DataPath") = "", System.AppDomain.CurrentDomain.BaseDirectory, My.Settings("DataPath"))
                fbd.ShowNewFolderButton = False

                ' ダイアログボタン押下
                If (fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

                    ' フォルダパス取得
                    Dim folderPath As String = fbd.SelectedPath

                    ' 管理ファイルの状態
                    Dim manageStatus As Integer = Utility.ExistKanriFile(folderPath)

                    ' Only statuses 0 and 3 are rejected; any other status continues without
                    ' touching _isKoji.
                    If 0 = manageStatus Then
                        ' エラーメッセージ：管理ファイルが存在しない場合
                        Utility.ShowErrMsg(My.Resources.ERRMSG0005)
                        Exit Sub
                    ElseIf 3 = manageStatus Then
                        'マスタ登録されていないメディアの場合
                        Utility.ShowErrMsg(My.Resources.ERRMSG0004)
                        Exit Sub
                    End If

                    'DTDバージョン違いのメディアかどうか
                    If Not CheckDTDVersion(folderPath) Then
                        Exit Sub
                    End If

                    ' 編集の場合

                    'カーソルを砂時計にする
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' メニュー画面を表示
                    Dim frm As New frmMenu(folderPath, ComData.enmMode.Edit)
                    frm.Show(Me)
                    Me.Hide()

                End If

            End Using

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdEdit_Click", ex)

        Finally
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' The DTD set is validated before CheckMedia runs, so an unexpected DTD in the first folder
    ''' stops the check before any data is loaded.
    ''' </summary>
    Private Sub cmdCheck_Click(sender As Object, e As EventArgs) Handles cmdCheck.Click

        Try
            ' 前回のデータをクリア
            clearData()

            'フォルダ参照ダイアログの表示
            Using fbd As New FolderBrowserDialog
                fbd.Description = "フォルダを指定してください。"
                'デフォルトのフォルダ
                fbd.SelectedPath = If(My.Settings("DataPath") = "", System.AppDomain.CurrentDomain.BaseDirectory, My.Settings("DataPath"))
                '新しいフォルダーを作成するボタンを表示する（デフォルトTrue）
                fbd.ShowNewFolderButton = False

                ' ダイアログボタン押下
                If fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    ' フォルダパス取得
                    Dim folderPath As String = fbd.SelectedPath

                    'DTDバージョン違いのメディアかどうか
                    If Not CheckDTDVersion(folderPath) Then
                        Exit Sub
                    End If

                    'メディアチェック
                    If Not CheckMedia(folderPath) Then
                        Exit Sub
                    End If

                    'カーソルを砂時計にする
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' メニュー画面を表示
                    Dim frm As frmMenu
                    ' True only when CheckMedia merged two or more media just now, since clearData
                    ' reset the flag at the top. In that case frmMenu gets the merged data instead
                    ' of only the folder path.
                    If MultiChecked Then
                        frm = New frmMenu(folderPath, ComData.enmMode.Check, _constData, _gyomuData, _drawingData, _reportData)
                    Else
                        frm = New frmMenu(folderPath, ComData.enmMode.Check)
                    End If
                    frm.Show(Me)
                    Me.Hide()

                End If

            End Using

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdCheck_Click", ex)

        Finally
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Decides whether dataPath is a usable medium and, for a multi-medium set, loads and merges
    ''' all media. It returns False after showing a message on any rejection, or when the user
    ''' cancels a later folder prompt. It returns True for a single medium or after every further
    ''' medium has merged.
    ''' </summary>
    Private Function CheckMedia(dataPath As String) As Boolean

        Dim mediaNum As Integer
        Dim mediaNo As Integer

        Dim manageStatus As Integer = Utility.ExistKanriFile(dataPath)

        If 0 = manageStatus Then
            ' エラーメッセージ：管理ファイルが存在しない場合
            Utility.ShowErrMsg(My.Resources.ERRMSG0005)
            Return False
        ElseIf 3 = manageStatus Then
            'マスタ登録されていないメディアの場合
            Utility.ShowErrMsg(My.Resources.ERRMSG0004)
            Return False
        End If

        ' Status 1 selects IndexC and status 2 selects IndexD; this choice drives the loader, the
        ' Media fields read and the report keys used for the rest of the method.
        If 1 = manageStatus Then
            _isKoji = True
        ElseIf 2 = manageStatus Then
            _isKoji = False
        End If

        If _isKoji Then
            _constData = Utility.LoadIndexCData(dataPath)

            With _constData.ConstData
                ' An empty MediaNo or MediaNum counts as 1. Otherwise the string is converted
                ' implicitly to Integer, so a non-numeric value throws into the caller's Catch.
                If .MediaNo = String.Empty Then
                    mediaNo = 1
                Else
                    mediaNo = .MediaNo
                End If

                If .MediaNum = String.Empty Then
                    mediaNum = 1
                Else
                    mediaNum = .MediaNum
                End If
            End With

        Else
            _gyomuData = Utility.LoadIndexDData(dataPath)
            With _gyomuData.GyomuData
                If .MediaNo = String.Empty Then
                    mediaNo = 1
                Else
                    mediaNo = .MediaNo
                End If

                If .MediaNum = String.Empty Then
                    mediaNum = 1
                Else
                    mediaNum = .MediaNum
                End If
            End With

        End If

        ' Worked cases: MediaNum "" or "1" returns True at once, with only the index loaded.
        ' MediaNo "2" with MediaNum "3" shows ERRMSG0006 formatted with 1, 2, 3 and returns False,
        ' asking to start from the first medium. MediaNo "1" with MediaNum "3" continues and
        ' prompts for media 2 and 3.
        If mediaNum = 1 Then
            'メディアが一枚の時は終了
            Return True
        ElseIf mediaNo <> 1 Then
            '複数枚の時で2枚目以降は１枚目から再チェック
            Dim msg As String = String.Format(My.Resources.ERRMSG0006, 1, mediaNo, mediaNum)
            Utility.ShowErrMsg(msg)
            Return False
        End If

        'メディアは1番目のみチェック、表示は1枚目のデータとする
        _drawingData = Utility.LoadDrawingData(dataPath, _isKoji)
        ' Drawing and report data come from the first medium here. Later media add their file
        ' names and supply any XML that the first medium lacked.
        _drawingData.LoadFileNames(dataPath)
        _reportData = Utility.LoadReportData(dataPath, _isKoji)

        '最初のメディアの情報をロードしている状態
        If _isKoji Then
            ' Walks every file kind from FILE_PLAN to FILE_OTHRS and uses each kind's folder name
            ' as the dictionary key.
            For i As Integer = ComData.enmFileKind.FILE_PLAN To ComData.enmFileKind.FILE_OTHRS
                With _reportData(Utility.GetReportFolderName(CType(i, ComData.enmFileKind)))
                    .LoadFileNames(dataPath)
                End With
            Next
        Else
            With _reportData("REPORT")
                .LoadFileNames(dataPath)
            End With
        End If

        '2枚目以降の情報もメモリ上に載せる。
        For no As Integer = 2 To mediaNum
            ' Opens one dialog per remaining medium, its description formatted with the medium
            ' number and the total. Cancelling any dialog returns False, and the data merged so
            ' far stays in the fields.
            Using fsd As New FolderBrowserDialog
                'タイトル設定
                fsd.Description = String.Format(My.Resources.INFMSG0006, no, mediaNum)
                'デフォルトのフォルダ
                fsd.SelectedPath = If(My.Settings("DataPath") = "", System.AppDomain.CurrentDomain.BaseDirectory, My.Settings("DataPath"))
                '新しいフォルダーを作成するボタンを表示する（デフォルトTrue）
                fsd.ShowNewFolderButton = False

                ' ダイアログボタン押下
                If fsd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' フォルダパス取得
                    Dim folderPath As String = fsd.SelectedPath

                    '管理ファイルの場合分け
                    manageStatus = Utility.ExistKanriFile(folderPath)
                    ' A later folder must carry the same kind of management file as the first.
                    ' Status 0 or 3 is rejected as before. Status 1 while _isKoji is False, or
                    ' status 2 while it is True, is rejected as a mixed set with ERRMSG0007.
                    If manageStatus = 0 Then
                        'フォルダに管理ファイルがない場合
                        'ERRMSG0005=フォルダに管理ファイルが存在しません。
                        Utility.ShowErrMsg(My.Resources.ERRMSG0005)
                        Return False
                    ElseIf manageStatus = 3 Then
                        'マスタ登録されていないメディアの場合
                        Utility.ShowErrMsg(My.Resources.ERRMSG0004)
                        Return False
                    ElseIf (manageStatus = 1 And _isKoji = False) Or (manageStatus = 2 And _isKoji = True) Then
                        '土木と業務の管理ファイルが混在している場合
                        'ERRMSG0007=フォルダにシステムが認識できない管理ファイルが存在します。
                        Utility.ShowErrMsg(My.Resources.ERRMSG0007)
                        Return False
                    End If

                    'DTDバージョン違いのメディアかどうか
                    If Not CheckDTDVersion(folderPath) Then
                        Return False
                    End If

                    ' 2枚目以降のデータ追加
                    Dim fileName As String
                    If _isKoji Then

                        ' MergeXml receives the medium number and total. A False result ends the
                        ' check without a further message here.
                        If Not _constData.MergeXml(folderPath, no, mediaNum) Then
                            Return False
                        End If
                    Else
                        If Not _gyomuData.MergeXml(folderPath, no, mediaNum) Then
                            Return False
                        End If
                    End If

                    'DRAW
                    fileName = IO.Path.Combine(folderPath, _drawingData.FileInfo.FolderName, _drawingData.FileInfo.XmlFile)
                    If File.Exists(fileName) Then
                        ' An empty Hash means no drawing XML has been read yet, so this medium's
                        ' file is read and RootPath moves to this folder. Otherwise this copy must
                        ' match the stored Hash as computed by Utility.GetHash256, or ERRMSG0008
                        ' names DRAWINGF.XML and the check fails.
                        If _drawingData.Hash = String.Empty Then
                            _drawingData.ReadXml(fileName)
                            _drawingData.RootPath = folderPath
                        Else
                            If _drawingData.Hash <> Utility.GetHash256(fileName) Then
                                'エラーメッセージ：XMLとHASHが一致しない場合
                                Dim errMsg As String = String.Format(My.Resources.ERRMSG0008, "DRAWINGF.XML")
                                Utility.ShowErrMsg(errMsg)
                                Return False
                            End If
                        End If

                        _drawingData.LoadFileNames(folderPath)
                    End If

                    'REPORT
                    If _isKoji Then
                        For i As Integer = ComData.enmFileKind.FILE_PLAN To ComData.enmFileKind.FILE_OTHRS
                            'ロードした時点ですべてのReportが存在することを前提
                            With _reportData(Utility.GetReportFolderName(CType(i, ComData.enmFileKind)))
                                fileName = IO.Path.Combine(folderPath, .FileInfo.FolderName, .FileInfo.XmlFile)
                                ' Same rule as for the drawing: a missing report XML is skipped,
                                ' the first copy found is read and sets RootPath, and later copies
                                ' are compared with the stored hash. File names load before the
                                ' comparison, so they are added even when it then fails.
                                If File.Exists(fileName) Then
                                    .LoadFileNames(folderPath)
                                    If .Hash = String.Empty Then
                                        .ReadXml(fileName)
                                        .RootPath = folderPath
                                    Else
                                        If .Hash <> Utility.GetHash256(fileName) Then
                                            'エラーメッセージ：XMLとHASHが一致しない場合
                                            Dim errMsg As String = String.Format(My.Resources.ERRMSG0008, .FileInfo.XmlFile)
                                            Utility.ShowErrMsg(errMsg)
                                            Return False
                                        End If
                                    End If
                                End If
                            End With
                        Next
                    Else
                        With _reportData("REPORT")
                            fileName = IO.Path.Combine(folderPath, .FileInfo.FolderName, .FileInfo.XmlFile)
                            If File.Exists(fileName) Then
                                .LoadFileNames(folderPath)
                                If .Hash = String.Empty Then
                                    .ReadXml(fileName)
                                    .RootPath = folderPath
                                Else
                                    If .Hash <> Utility.GetHash256(fileName) Then
                                        'エラーメッセージ：XMLとHASHが一致しない場合
                                        Dim errMsg As String = String.Format(My.Resources.ERRMSG0008, .FileInfo.XmlFile)
                                        Utility.ShowErrMsg(errMsg)
                                        Return False
                                    End If
                                End If
                            End If
                        End With
                    End If
                    ' Set after each fully merged medium, so any True return from a multi-medium
                    ' set leaves the flag True.
                    _multiChecked = True
                Else
                    Return False
                End If
            End Using
        Next
        Return True

    End Function

    ''' <summary>
    ''' Scans dataPath and all its subfolders for files ending in .DTD. The folder is accepted only
    ''' if every such file outside BORING has a name in dtdList; the first other name shows
    ''' ERRMSG0002 and returns False. A folder with no DTD files passes.
    ''' </summary>
    Private Function CheckDTDVersion(dataPath As String) As Boolean

        Dim isBoring As Boolean = False
        Dim dtdFile As String

        '***処理手順***
        '全てのDTDファイルが存在するか確認
        Dim files As String() = Directory.GetFiles(dataPath, "*.DTD", SearchOption.AllDirectories)

        '登録データで存在すべきDTD一覧(ルート直下&Boringフォルダは含まない)
        Dim dtdList As String() = {"IDXC_B04.DTD", "PLAN_B04.DTD", "SCHD_B04.DTD", "MEET_B04.DTD",
                                     "MTRL_B04.DTD", "PROC_B04.DTD", "INSP_B04.DTD", "SLVG_B04.DTD",
                                     "MNT_B04.DTD", "OTHR_B04.DTD", "IDXD_B04.DTD", "REP_B04.DTD",
                                     "DRAW_B04.DTD", "DRAW_B04.DTD"}
        '保存各種(Boring内のDTDファイルは対象外)
        Dim boringPath As String = Path.Combine(dataPath, "BORING")

        For Each fileName As String In files
            ' isBoring serves as the per-file accepted flag. It is True for a file under BORING or
            ' for a listed name, and is reset for each file.
            isBoring = False

            'Boring内のファイルは存在チェックも含めて無視
            If fileName.IndexOf(boringPath) = 0 Then
                ' The test is a plain prefix match on the full path returned by
                ' Directory.GetFiles, which starts with dataPath, so any file below
                ' dataPath\BORING is exempt whatever its name.
                isBoring = True
            End If

            ' 存在すべきDTD一覧と比較
            If Not isBoring Then
                dtdFile = Path.GetFileName(fileName)

                For Each dtd As String In dtdList
                    If dtdFile = dtd Then
                        isBoring = True
                        Exit For
                    End If
                Next
            End If

            If Not isBoring Then
                Dim errMsg As String = String.Format(My.Resources.ERRMSG0002, dtdFile)
                Utility.ShowErrMsg(errMsg)
                Return False
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Public, and it also clears the shared MultiChecked flag seen by every instance. Each button
    ''' handler calls it first, so data from an earlier check is not passed to a new frmMenu.
    ''' </summary>
    Public Sub clearData()
        _isKoji = False
        _multiChecked = False
        _reportData = Nothing
        _drawingData = Nothing
        _constData = Nothing
        _gyomuData = Nothing

    End Sub

End Class
