' Sets up the main editing form for one electronic delivery medium. Each constructor stores the
' kind, agency, mode and ICON/BORING flags, styles every grid, sets the status bar text, gets the
' index, drawing and report data (either passed in or loaded from dataPath), builds the folder
' tree and combo items, starts a 100 ms status-strip timer, and creates the ICON and BORING
' folders when asked. Show then saves the index XML in Create mode or protects controls in Check
' mode, hides the first six tabs and displays the form. SetTreeView reads _drawingData and
' _reportData, so both constructors assign them before calling it. Any constructor exception is
' reported and sets DialogResult to Cancel.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label text fragments for folder size, total size and the megabyte unit, kept as fields
    ''' rather than constants.
    ''' </summary>
    Private FOLDERSIZE As String = "フォルダサイズ："
    Private TOTALSIZE As String = "合計サイズ："
    Private BYTE_NAME As String = "　MB"

    Private _initialised As Boolean = False
    Private _isSelectDrawingFolder As Boolean = False

    ''' <summary>
    ''' Builds the form from data the caller has already loaded, so dataPath is used only to place
    ''' the ICON and BORING folders; kind equal to ComData.EIZEN selects the IndexC path, any other
    ''' kind the IndexD path.
    ''' </summary>
    Public Sub New(ByVal kind As Integer, ByVal kikan As Integer, ByVal dataPath As String, ByVal mode As ComData.enmMode, icon As Boolean, boring As Boolean, cons As IndexC, gyou As IndexD, draw As Drawing, repo As System.Collections.Generic.Dictionary(Of String, Report))
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        Try

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            _isKoji = (kind = ComData.EIZEN)
            _kikan = kikan
            _mode = mode
            _icon = icon
            _boring = boring

            'DataGridView設定
            SetDataGridStyle()

            Me.Text = Utility.GetAppTitle()
            'ステータスバーに発注機関設定
            If _kikan = ComData.enmKikan.Eizen Then
                StatusStrip1.Items.Item(0).Text = "発注機関-国土交通省官庁営繕事業"
            Else
                StatusStrip1.Items.Item(0).Text = "発注機関-国土交通省官庁営繕事業以外"
            End If

            ' Only this constructor sets the flag; the checking overload leaves the field default
            ' of False.
            _multiChecked = True
            '画面試験のためにSizeは非表示とする
            KoujilblSize0.Visible = False
            gyomulblSize0.Visible = False
            lblSize1.Visible = False
            folderSize0.Visible = False
            zumenlblSize0.Visible = False
            folderSize2.Visible = False
            reportlblSize0.Visible = False
            folderSize1.Visible = False
            zumenlblSize1.Visible = False

            ' Only the index object that matches kind is touched below, so the other argument is
            ' never dereferenced here.
            _constData = cons
            _gyomuData = gyou

            _drawingData = draw
            _reportData = repo
            ' Here the combo becomes a fixed list whenever the agency is Eizen, whatever the mode;
            ' the loading overload also requires Create mode.
            If _kikan = ComData.enmKikan.Eizen Then
                cmbKoji.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                cmbKoji.DropDownStyle = ComboBoxStyle.DropDown
            End If
            '機関設定
            If _isKoji Then
                _constData.chgKikan(_kikan)
            Else
                _gyomuData.chgKikan(_kikan)
            End If

            ' Must follow the data assignments above, because SetTreeView reads the Hash values of
            ' the drawing and report data to bold nodes.
            SetTreeView(kind)
            SetComboItems()

            ' The Windows Forms timer raises Tick on the UI thread, so UpdateStatusStrip_Tick
            ' cannot run before this constructor returns to the message loop, even though the
            ' timer is enabled before the handler is attached.
            _timer = New Windows.Forms.Timer()
            _timer.Interval = 100
            _timer.Enabled = True
            AddHandler _timer.Tick, AddressOf UpdateStatusStrip_Tick

            'ICON、BORINGフォルダ作成
            Dim icondir As String = System.IO.Path.Combine(dataPath, "ICON")
            ' A folder is created only when its flag is set and it does not yet exist; an existing
            ' folder is left unchanged.
            If _icon AndAlso Not System.IO.Directory.Exists(icondir) Then
                System.IO.Directory.CreateDirectory(icondir)
            End If
            Dim boringdir As String = System.IO.Path.Combine(dataPath, "BORING")
            If _boring AndAlso Not System.IO.Directory.Exists(boringdir) Then
                System.IO.Directory.CreateDirectory(boringdir)
            End If

        Catch ex As Exception
            ' A failure skips every remaining setup step; the location string passed along is the
            ' form name plus "/New".
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "New", ex)
            '親フォームにコールバックを返す
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>確認用コンストラクタ</summary>
    ''' <param name="kind"></param>
    ''' <param name="dataPath"></param>
    ''' <param name="mode"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal kind As Integer, ByVal kikan As Integer, ByVal dataPath As String, ByVal mode As ComData.enmMode, icon As Boolean, boring As Boolean)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' This overload reads everything itself from dataPath (the index file for the kind, then
        ' drawing and report data) and otherwise follows the same order as the other constructor.
        Try

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            _isKoji = (kind = ComData.EIZEN)
            _kikan = kikan
            _mode = mode
            _icon = icon
            _boring = boring

            'DataGridView設定
            SetDataGridStyle()

            Me.Text = Utility.GetAppTitle()
            'ステータスバーに発注機関設定
            If kikan = ComData.enmKikan.Eizen Then
                StatusStrip1.Items.Item(0).Text = "発注機関-国土交通省官庁営繕事業"
            Else
                StatusStrip1.Items.Item(0).Text = "発注機関-国土交通省官庁営繕事業以外"
            End If

            'データ読込
            If _isKoji Then
                _constData = Utility.LoadIndexCData(dataPath)
                ' The combo is locked to its list only when creating for Eizen; in any other mode
                ' or agency the user can type free text.
                If _mode = ComData.enmMode.Create AndAlso _kikan = ComData.enmKikan.Eizen Then
                    cmbKoji.DropDownStyle = ComboBoxStyle.DropDownList
                Else
                    cmbKoji.DropDownStyle = ComboBoxStyle.DropDown
                End If
                _constData.chgKikan(_kikan)
            Else
                _gyomuData = Utility.LoadIndexDData(dataPath)
                _gyomuData.chgKikan(_kikan)
            End If

            ' Drawing and report data are loaded for both kinds, and _isKoji chooses which layout
            ' is read.
            _drawingData = Utility.LoadDrawingData(dataPath, _isKoji)
            _reportData = Utility.LoadReportData(dataPath, _isKoji)


            SetTreeView(kind)

            SetComboItems()

            _timer = New Windows.Forms.Timer()
            _timer.Interval = 100
            _timer.Enabled = True
            AddHandler _timer.Tick, AddressOf UpdateStatusStrip_Tick

            'ICON、BORINGフォルダ作成
            Dim icondir As String = System.IO.Path.Combine(dataPath, "ICON")
            If _icon AndAlso Not System.IO.Directory.Exists(icondir) Then
                System.IO.Directory.CreateDirectory(icondir)
            End If
            Dim boringdir As String = System.IO.Path.Combine(dataPath, "BORING")
            If _boring AndAlso Not System.IO.Directory.Exists(boringdir) Then
                System.IO.Directory.CreateDirectory(boringdir)
            End If

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/" & "New", ex)
            '親フォームにコールバックを返す
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>
    ''' Declared with Overloads and the same signature as Form.Show, so this setup runs only when
    ''' Show is called through a frmMain reference, not through a Form-typed variable.
    ''' </summary>
    Public Overloads Sub Show(ByVal owner As IWin32Window)
        'XML保存
        If _mode = ComData.enmMode.Create Then
            If _isKoji Then
                _constData.SaveXml()
            Else
                _gyomuData.SaveXml()
            End If
        ElseIf _mode = ComData.enmMode.Check Then
            ProtectControl()
        End If
        'タブ設定
        _tabPageManager = New TabPageManager(Me.tabBasicInf)
        _tabPageManager.ChangeTabPageVisible(0, False)
        _tabPageManager.ChangeTabPageVisible(1, False)
        _tabPageManager.ChangeTabPageVisible(2, False)
        _tabPageManager.ChangeTabPageVisible(3, False)
        _tabPageManager.ChangeTabPageVisible(4, False)
        _tabPageManager.ChangeTabPageVisible(5, False)

        Me.ActiveControl = Me.cmdBack

        MyBase.Show(owner)
    End Sub

    Private _multiChecked As Boolean = False

    ''' <summary>
    ''' A frmCheck instance is created with every frmMain, before the constructor body runs.
    ''' </summary>
    Private _fChek As New frmCheck

    ''' <summary>
    ''' DataGridView表示設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataGridStyle()
        Dim c As Control
        For Each c In Utility.GetAllControls(Me)
            If TypeOf c Is DataGridView Then
                With DirectCast(c, DataGridView)
                    .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
                    .EnableHeadersVisualStyles = False
                    With .ColumnHeadersDefaultCellStyle
                        .Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' Sets the default header colour for the whole grid; per-column HeaderCell
                        ' styles set below take precedence over it.
                        If c.Name = "grdOriginal" Then
                            .ForeColor = Color.Green
                        Else
                            .ForeColor = Color.Blue
                        End If
                    End With
                    '何故かヘッダーが\\nで表示されてしまうので書き換え
                    If .Name = "grdShiryoinfo" Then
                        For Each cell As DataGridViewColumn In .Columns
                            ' In VB "\n" is a literal backslash followed by n, so a header such as
                            ' "A\nB" becomes two real lines.
                            cell.HeaderText = cell.HeaderText.Replace("\n", vbCrLf)
                            ' Relies on _isKoji, which both constructors set before calling
                            ' SetDataGridStyle.
                            If _isKoji Then
                                '工事管理ファイルの場合はCALSINDEX_12,23,30項目を緑色とする
                                Select Case cell.Name
                                    Case "MaterialSKind", "MaterialSKind1", "SubTitle"
                                        cell.HeaderCell.Style.ForeColor = Color.Green
                                End Select
                            Else
                                '業務管理ファイルの場合はCALSINDEX_12,23,30項目を緑色とする
                                Select Case cell.Name
                                    Case "CreateDate", "SubTitle"
                                        cell.HeaderCell.Style.ForeColor = Color.Green
                                End Select
                            End If
                        Next
                    ' The grdKenchiku headers get no line-break replacement, only the green colour
                    ' on the latitude and longitude columns.
                    ElseIf .Name = "grdKenchiku" Then
                        '緯度・経度はxsdが下位互換を認めてくれたため削除を取りやめる
                        For Each cell As DataGridViewColumn In .Columns
                            Select Case cell.Name
                                Case "BuildLati", "BuildLong"
                                    cell.HeaderCell.Style.ForeColor = Color.Green
                            End Select
                        Next
                    Else
                        '改行が立て表示となっている\nを一行に表示
                        For Each cell As DataGridViewColumn In .Columns
                            cell.HeaderText = cell.HeaderText.Replace("\n", vbCrLf)
                        Next
                    End If
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' TreeView設定
    ''' </summary>
    ''' <param name="kind"></param>
    ''' <remarks></remarks>
    Private Sub SetTreeView(ByVal kind As Integer)
        TreeView1.Nodes.Clear()
        Dim tn0 As TreeNode = Nothing
        Dim nodes As New List(Of String())
        ' EIZEN yields INDEX plus ten folder nodes and KENCHIKU yields INDEX plus two, each keyed
        ' by its folder name.
        Select Case kind
            Case ComData.EIZEN
                Label1.Text = "営繕工事"
                tn0 = New TreeNode("電子媒体（営繕工事)", 0, 0)
                tn0.Nodes.Add("INDEX", "INDEX_C.XML(工事管理ファイル)", 1, 1)
                nodes.Add(New String() {"DRAWINGF", "完成図フォルダ"})
                nodes.Add(New String() {"MAINT", "保全関係資料フォルダ"})
                nodes.Add(New String() {"PLAN", "施工計画書フォルダ"})
                nodes.Add(New String() {"SCHEDULE", "工程表フォルダ"})
                nodes.Add(New String() {"MEET", "打合せ簿フォルダ"})
                nodes.Add(New String() {"MATERIAL", "機材関係資料フォルダ"})
                nodes.Add(New String() {"PROCESS", "施工関係資料フォルダ"})
                nodes.Add(New String() {"INSPECT", "検査関係資料フォルダ"})
                nodes.Add(New String() {"SALVAGE", "発生材関係資料フォルダ"})
                nodes.Add(New String() {"OTHRS", "その他資料フォルダ"})
                For i As Integer = 0 To nodes.Count - 1
                    ' Each folder node's key also serves as its tooltip; image index 3 is used
                    ' normally and 2 when selected.
                    tn0.Nodes.Add(nodes(i)(0), nodes(i)(1), 3, 2)
                    tn0.Nodes.Item(nodes(i)(0)).ToolTipText = nodes(i)(0)
                Next
            Case ComData.KENCHIKU
                Label1.Text = "建築設計業務等"
                tn0 = New TreeNode("電子媒体（建築設計業務等）", 0, 0)
                tn0.Nodes.Add("INDEX", "INDEX_D.XML(業務管理ファイル)", 1, 1)
                nodes.Add(New String() {"DRAWING", "図面フォルダ"})
                nodes.Add(New String() {"REPORT", "資料フォルダ"})
                For i As Integer = 0 To nodes.Count - 1
                    tn0.Nodes.Add(nodes(i)(0), nodes(i)(1), 3, 2)
                    tn0.Nodes.Item(nodes(i)(0)).ToolTipText = nodes(i)(0)
                Next
            Case Else

        End Select

        TreeView1.Nodes.Add(tn0)
        TreeView1.ExpandAll()

        'フォルダ下の要素の見出しをBold
        For Each cn As Object In TreeView1.Nodes(0).Nodes
            Select Case cn.name
                Case "INDEX"
                Case "DRAWING", "DRAWINGF"
                    ' The drawing folder node is bolded when the drawing data carries a non-empty
                    ' hash.
                    If _drawingData.Hash <> String.Empty Then
                        cn.NodeFont = New Font(SystemFonts.DefaultFont, FontStyle.Bold)
                    End If
                Case Else
                    ' Every other folder key is looked up in the report dictionary, so each such
                    ' key in the tree must exist there, or the indexer throws
                    ' KeyNotFoundException.
                    If _reportData(cn.Name).Hash <> String.Empty Then
                        cn.NodeFont = New Font(SystemFonts.DefaultFont, FontStyle.Bold)
                    End If
            End Select
        Next
    End Sub
End Class
