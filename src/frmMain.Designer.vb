Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("INDEX_D.XML（業務管理ファイル）", 1, 1)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("図面フォルダ", 3, 2)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("資料フォルダ", 3, 2)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("電子媒体（建築設計業務等）", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdRet = New System.Windows.Forms.Button()
        Me.cmdCheck = New System.Windows.Forms.Button()
        Me.cmdXmlFileDisplay = New System.Windows.Forms.Button()
        Me.cmdXmlFileSave = New System.Windows.Forms.Button()
        Me.cmdPDF2 = New System.Windows.Forms.Button()
        Me.cmdPDF1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.folderSize1 = New System.Windows.Forms.Label()
        Me.zumenlblSize1 = New System.Windows.Forms.Label()
        Me.fraOther = New System.Windows.Forms.GroupBox()
        Me.cmdOriYobiMoveUp = New System.Windows.Forms.Button()
        Me.cmdOriYobiMoveDown = New System.Windows.Forms.Button()
        Me.OrigrdReserved = New System.Windows.Forms.DataGridView()
        Me.Other = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdOriYobiDelete = New System.Windows.Forms.Button()
        Me.cmdOriYobiInsert = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.zmentxtInput23 = New System.Windows.Forms.TextBox()
        Me.lblJyuchuShaCommen = New System.Windows.Forms.Label()
        Me.fraOriginal = New System.Windows.Forms.GroupBox()
        Me.cmdOriMoveUp = New System.Windows.Forms.Button()
        Me.cmdOriMoveDown = New System.Windows.Forms.Button()
        Me.grdOriginal = New System.Windows.Forms.DataGridView()
        Me.Filename1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoftName1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdOriDelete = New System.Windows.Forms.Button()
        Me.cmdOriInsert = New System.Windows.Forms.Button()
        Me.cmdOriCopy = New System.Windows.Forms.Button()
        Me.fraDispFileInf = New System.Windows.Forms.GroupBox()
        Me.zumenLabel5 = New System.Windows.Forms.Label()
        Me.zumenLabel4 = New System.Windows.Forms.Label()
        Me.cboFileName = New System.Windows.Forms.ComboBox()
        Me.zuOrilblDrawInf9 = New System.Windows.Forms.TextBox()
        Me.zuOrilblDrawInf8 = New System.Windows.Forms.TextBox()
        Me.zumenLabel3 = New System.Windows.Forms.Label()
        Me.zumenLabel10 = New System.Windows.Forms.Label()
        Me.zumenLabel1 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.folderSize0 = New System.Windows.Forms.Label()
        Me.zumenlblSize0 = New System.Windows.Forms.Label()
        Me.fraShiryo = New System.Windows.Forms.GroupBox()
        Me.cmdDrawMoveUp = New System.Windows.Forms.Button()
        Me.cmdDrawMoveDown = New System.Windows.Forms.Button()
        Me.cmdDrawIkkatsu = New System.Windows.Forms.Button()
        Me.grdDrawinfo = New System.Windows.Forms.DataGridView()
        Me.DrawName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawKind = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DrawFloor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawScale = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DrawInstCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawBuildCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrawConstKind = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DrawExist = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DrawFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdDrawDelete = New System.Windows.Forms.Button()
        Me.cmdDrawInsert = New System.Windows.Forms.Button()
        Me.cmdDrawCopy = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.fraYobi = New System.Windows.Forms.GroupBox()
        Me.cmdSYobiMoveUp = New System.Windows.Forms.Button()
        Me.cmdSYobiMoveDown = New System.Windows.Forms.Button()
        Me.grdReservedData = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSYobiDelete = New System.Windows.Forms.Button()
        Me.cmdSYobiInsert = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdKenchikuMoveUp = New System.Windows.Forms.Button()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.cmdKenchikuMoveDown = New System.Windows.Forms.Button()
        Me.Label6_2 = New System.Windows.Forms.Label()
        Me.cmdKenchikuDelete = New System.Windows.Forms.Button()
        Me.cmdKenchikuInsert = New System.Windows.Forms.Button()
        Me.grdKenchiku = New System.Windows.Forms.DataGridView()
        Me.BuildCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildPlace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildLati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildLong = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSize1 = New System.Windows.Forms.Label()
        Me.fraShisetu = New System.Windows.Forms.GroupBox()
        Me.cmdShisetuMoveUp = New System.Windows.Forms.Button()
        Me.cmdShisetuMoveDown = New System.Windows.Forms.Button()
        Me.cmdShisetuDelete = New System.Windows.Forms.Button()
        Me.cmdShisetuInsert = New System.Windows.Forms.Button()
        Me.grdShisetu = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gyomulblSize0 = New System.Windows.Forms.Label()
        Me.gyomufraHacyu = New System.Windows.Forms.GroupBox()
        Me.GyomucmdHachusha = New System.Windows.Forms.Button()
        Me.gyomutxtInput26 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput25 = New System.Windows.Forms.TextBox()
        Me.GyomuLabel21 = New System.Windows.Forms.Label()
        Me.GyomuLabel20 = New System.Windows.Forms.Label()
        Me.fraFreeMemo = New System.Windows.Forms.GroupBox()
        Me.gyomutxtInput29 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput28 = New System.Windows.Forms.TextBox()
        Me.GyomuLabel15 = New System.Windows.Forms.Label()
        Me.Gyomulabel14 = New System.Windows.Forms.Label()
        Me.fraGyomu = New System.Windows.Forms.GroupBox()
        Me.txtGyomuType = New System.Windows.Forms.TextBox()
        Me.ImDate2 = New System.Windows.Forms.DateTimePicker()
        Me.ImDate1 = New System.Windows.Forms.DateTimePicker()
        Me.cmdGyoshu = New System.Windows.Forms.Button()
        Me.gyomutxtInput23 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput20 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput18 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput17 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.gyomufraMedia = New System.Windows.Forms.GroupBox()
        Me.gyomuCmbMedia = New System.Windows.Forms.ComboBox()
        Me.gyomutxtInput5 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput3 = New System.Windows.Forms.TextBox()
        Me.gyomutxtInput2 = New System.Windows.Forms.TextBox()
        Me.GyomuLabel4 = New System.Windows.Forms.Label()
        Me.GyomuLabel3 = New System.Windows.Forms.Label()
        Me.GyomuLabel2 = New System.Windows.Forms.Label()
        Me.GyomuLabel1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.KoujilblSize0 = New System.Windows.Forms.Label()
        Me.fraKoujiHacyu = New System.Windows.Forms.GroupBox()
        Me.cmdHachusha = New System.Windows.Forms.Button()
        Me.koujitxtInput45 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput44 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.fraKoujiJyuchu = New System.Windows.Forms.GroupBox()
        Me.koujitxtInput48 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput47 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.fraKouji = New System.Windows.Forms.GroupBox()
        Me.LabelKoujiImDate2 = New System.Windows.Forms.Label()
        Me.LabelKoujiImDate1 = New System.Windows.Forms.Label()
        Me.koujiImDate2 = New System.Windows.Forms.DateTimePicker()
        Me.koujiImDate1 = New System.Windows.Forms.DateTimePicker()
        Me.cmdKouhou = New System.Windows.Forms.Button()
        Me.cmdKoshu = New System.Windows.Forms.Button()
        Me.cmdGyoushu = New System.Windows.Forms.Button()
        Me.cmbKoji = New System.Windows.Forms.ComboBox()
        Me.koujitxtInput42 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput39 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput38 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput37 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput36 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput34 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput33 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.fraKoujiMedia = New System.Windows.Forms.GroupBox()
        Me.cmbMedia = New System.Windows.Forms.ComboBox()
        Me.koujitxtInput5 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput3 = New System.Windows.Forms.TextBox()
        Me.koujitxtInput2 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.tabBasicInf = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdRepMoveUp = New System.Windows.Forms.Button()
        Me.cmdRepMoveDown = New System.Windows.Forms.Button()
        Me.cmdRepIkkatsu = New System.Windows.Forms.Button()
        Me.grdShiryoinfo = New System.Windows.Forms.DataGridView()
        Me.MaterialBKind = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.MaterialSKind1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaterialSKind = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.MaterialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoftName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdRepDelete = New System.Windows.Forms.Button()
        Me.cmdRepInsert = New System.Windows.Forms.Button()
        Me.cmdRepCopy = New System.Windows.Forms.Button()
        Me.folderSize2 = New System.Windows.Forms.Label()
        Me.reportlblSize0 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.fraOther.SuspendLayout()
        CType(Me.OrigrdReserved, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraOriginal.SuspendLayout()
        CType(Me.grdOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDispFileInf.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.fraShiryo.SuspendLayout()
        CType(Me.grdDrawinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.fraYobi.SuspendLayout()
        CType(Me.grdReservedData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdKenchiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraShisetu.SuspendLayout()
        CType(Me.grdShisetu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gyomufraHacyu.SuspendLayout()
        Me.fraFreeMemo.SuspendLayout()
        Me.fraGyomu.SuspendLayout()
        Me.gyomufraMedia.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraKoujiHacyu.SuspendLayout()
        Me.fraKoujiJyuchu.SuspendLayout()
        Me.fraKouji.SuspendLayout()
        Me.fraKoujiMedia.SuspendLayout()
        Me.tabBasicInf.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdShiryoinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRet
        '
        Me.cmdRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRet.Location = New System.Drawing.Point(914, 622)
        Me.cmdRet.Name = "cmdRet"
        Me.cmdRet.Size = New System.Drawing.Size(117, 26)
        Me.cmdRet.TabIndex = 8
        Me.cmdRet.Text = "閉じる"
        Me.cmdRet.UseVisualStyleBackColor = True
        Me.cmdRet.Visible = False
        '
        'cmdCheck
        '
        Me.cmdCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCheck.Location = New System.Drawing.Point(759, 622)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(117, 26)
        Me.cmdCheck.TabIndex = 7
        Me.cmdCheck.Text = "入力項目チェック"
        Me.cmdCheck.UseVisualStyleBackColor = True
        Me.cmdCheck.Visible = False
        '
        'cmdXmlFileDisplay
        '
        Me.cmdXmlFileDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXmlFileDisplay.Location = New System.Drawing.Point(636, 622)
        Me.cmdXmlFileDisplay.Name = "cmdXmlFileDisplay"
        Me.cmdXmlFileDisplay.Size = New System.Drawing.Size(117, 26)
        Me.cmdXmlFileDisplay.TabIndex = 6
        Me.cmdXmlFileDisplay.Text = "管理ファイル表示"
        Me.cmdXmlFileDisplay.UseVisualStyleBackColor = True
        Me.cmdXmlFileDisplay.Visible = False
        '
        'cmdXmlFileSave
        '
        Me.cmdXmlFileSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdXmlFileSave.Location = New System.Drawing.Point(513, 622)
        Me.cmdXmlFileSave.Name = "cmdXmlFileSave"
        Me.cmdXmlFileSave.Size = New System.Drawing.Size(117, 26)
        Me.cmdXmlFileSave.TabIndex = 5
        Me.cmdXmlFileSave.Text = "管理ファイル保存"
        Me.cmdXmlFileSave.UseVisualStyleBackColor = True
        Me.cmdXmlFileSave.Visible = False
        '
        'cmdPDF2
        '
        Me.cmdPDF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPDF2.Location = New System.Drawing.Point(893, 8)
        Me.cmdPDF2.Name = "cmdPDF2"
        Me.cmdPDF2.Size = New System.Drawing.Size(142, 22)
        Me.cmdPDF2.TabIndex = 3
        Me.cmdPDF2.Text = "電子納品運用ガイドライン"
        Me.cmdPDF2.UseVisualStyleBackColor = True
        Me.cmdPDF2.Visible = False
        '
        'cmdPDF1
        '
        Me.cmdPDF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPDF1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdPDF1.Location = New System.Drawing.Point(745, 8)
        Me.cmdPDF1.Name = "cmdPDF1"
        Me.cmdPDF1.Size = New System.Drawing.Size(142, 22)
        Me.cmdPDF1.TabIndex = 2
        Me.cmdPDF1.Text = "電子納品要領"
        Me.cmdPDF1.UseVisualStyleBackColor = True
        Me.cmdPDF1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 29)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 661)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1043, 23)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(868, 18)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "発注機関-国土交通省官庁営繕事業"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(100, 18)
        Me.ToolStripStatusLabel2.Text = "日付"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(60, 18)
        Me.ToolStripStatusLabel3.Text = "時間"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CDROM01.ICO")
        Me.ImageList1.Images.SetKeyName(1, "XML.ico")
        Me.ImageList1.Images.SetKeyName(2, "FOLDER03.ICO")
        Me.ImageList1.Images.SetKeyName(3, "CLSDFOLD.ICO")
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(12, 43)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.ImageIndex = 1
        TreeNode1.Name = "ノード1"
        TreeNode1.SelectedImageIndex = 1
        TreeNode1.Text = "INDEX_D.XML（業務管理ファイル）"
        TreeNode2.ImageIndex = 3
        TreeNode2.Name = "ノード2"
        TreeNode2.SelectedImageIndex = 2
        TreeNode2.Text = "図面フォルダ"
        TreeNode3.ImageIndex = 3
        TreeNode3.Name = "ノード4"
        TreeNode3.SelectedImageIndex = 2
        TreeNode3.Text = "資料フォルダ"
        TreeNode4.Checked = True
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = "ノード0"
        TreeNode4.SelectedImageIndex = 0
        TreeNode4.Text = "電子媒体（建築設計業務等）"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowPlusMinus = False
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(267, 573)
        Me.TreeView1.TabIndex = 1
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Location = New System.Drawing.Point(12, 622)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(267, 32)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "前画面に戻る"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.folderSize1)
        Me.TabPage6.Controls.Add(Me.zumenlblSize1)
        Me.TabPage6.Controls.Add(Me.fraOther)
        Me.TabPage6.Controls.Add(Me.fraOriginal)
        Me.TabPage6.Controls.Add(Me.fraDispFileInf)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(738, 578)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "オリジナル情報"
        Me.ToolTip2.SetToolTip(Me.TabPage6, "資料オリジナルファイル情報の管理情報を入力する")
        Me.ToolTip1.SetToolTip(Me.TabPage6, "図面オリジナル情報の管理項目を設定する")
        '
        'folderSize1
        '
        Me.folderSize1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.folderSize1.Location = New System.Drawing.Point(420, 3)
        Me.folderSize1.Name = "folderSize1"
        Me.folderSize1.Size = New System.Drawing.Size(160, 17)
        Me.folderSize1.TabIndex = 5
        Me.folderSize1.Text = "フォルダサイズ："
        Me.folderSize1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zumenlblSize1
        '
        Me.zumenlblSize1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenlblSize1.Location = New System.Drawing.Point(580, 3)
        Me.zumenlblSize1.Name = "zumenlblSize1"
        Me.zumenlblSize1.Size = New System.Drawing.Size(150, 17)
        Me.zumenlblSize1.TabIndex = 4
        Me.zumenlblSize1.Text = "合計サイズ："
        Me.zumenlblSize1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraOther
        '
        Me.fraOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraOther.Controls.Add(Me.cmdOriYobiMoveUp)
        Me.fraOther.Controls.Add(Me.cmdOriYobiMoveDown)
        Me.fraOther.Controls.Add(Me.OrigrdReserved)
        Me.fraOther.Controls.Add(Me.cmdOriYobiDelete)
        Me.fraOther.Controls.Add(Me.cmdOriYobiInsert)
        Me.fraOther.Controls.Add(Me.Label6)
        Me.fraOther.Controls.Add(Me.zmentxtInput23)
        Me.fraOther.Controls.Add(Me.lblJyuchuShaCommen)
        Me.fraOther.Location = New System.Drawing.Point(14, 392)
        Me.fraOther.Name = "fraOther"
        Me.fraOther.Size = New System.Drawing.Size(710, 183)
        Me.fraOther.TabIndex = 3
        Me.fraOther.TabStop = False
        Me.fraOther.Text = "その他"
        '
        'cmdOriYobiMoveUp
        '
        Me.cmdOriYobiMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriYobiMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOriYobiMoveUp.Location = New System.Drawing.Point(262, 70)
        Me.cmdOriYobiMoveUp.Name = "cmdOriYobiMoveUp"
        Me.cmdOriYobiMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriYobiMoveUp.TabIndex = 609
        Me.cmdOriYobiMoveUp.Text = "行移動（上）"
        Me.cmdOriYobiMoveUp.UseVisualStyleBackColor = True
        '
        'cmdOriYobiMoveDown
        '
        Me.cmdOriYobiMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriYobiMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOriYobiMoveDown.Location = New System.Drawing.Point(350, 70)
        Me.cmdOriYobiMoveDown.Name = "cmdOriYobiMoveDown"
        Me.cmdOriYobiMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriYobiMoveDown.TabIndex = 610
        Me.cmdOriYobiMoveDown.Text = "行移動（下）"
        Me.cmdOriYobiMoveDown.UseVisualStyleBackColor = True
        '
        'OrigrdReserved
        '
        Me.OrigrdReserved.AllowUserToAddRows = False
        Me.OrigrdReserved.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrigrdReserved.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.OrigrdReserved.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrigrdReserved.ColumnHeadersVisible = False
        Me.OrigrdReserved.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Other})
        Me.OrigrdReserved.Location = New System.Drawing.Point(8, 98)
        Me.OrigrdReserved.Name = "OrigrdReserved"
        Me.OrigrdReserved.RowTemplate.Height = 21
        Me.OrigrdReserved.Size = New System.Drawing.Size(694, 75)
        Me.OrigrdReserved.TabIndex = 613
        '
        'Other
        '
        Me.Other.DataPropertyName = "Text"
        Me.Other.HeaderText = "Column20"
        Me.Other.Name = "Other"
        Me.Other.ToolTipText = "説明文以外で特記すべき事項があれば記入する"
        '
        'cmdOriYobiDelete
        '
        Me.cmdOriYobiDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriYobiDelete.Location = New System.Drawing.Point(614, 70)
        Me.cmdOriYobiDelete.Name = "cmdOriYobiDelete"
        Me.cmdOriYobiDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriYobiDelete.TabIndex = 612
        Me.cmdOriYobiDelete.Text = "行削除"
        Me.cmdOriYobiDelete.UseVisualStyleBackColor = True
        '
        'cmdOriYobiInsert
        '
        Me.cmdOriYobiInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriYobiInsert.Location = New System.Drawing.Point(526, 70)
        Me.cmdOriYobiInsert.Name = "cmdOriYobiInsert"
        Me.cmdOriYobiInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriYobiInsert.TabIndex = 611
        Me.cmdOriYobiInsert.Text = "行挿入"
        Me.cmdOriYobiInsert.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "予備"
        '
        'zmentxtInput23
        '
        Me.zmentxtInput23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zmentxtInput23.Location = New System.Drawing.Point(6, 32)
        Me.zmentxtInput23.Multiline = True
        Me.zmentxtInput23.Name = "zmentxtInput23"
        Me.zmentxtInput23.Size = New System.Drawing.Size(698, 34)
        Me.zmentxtInput23.TabIndex = 608
        '
        'lblJyuchuShaCommen
        '
        Me.lblJyuchuShaCommen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJyuchuShaCommen.AutoSize = True
        Me.lblJyuchuShaCommen.Location = New System.Drawing.Point(6, 17)
        Me.lblJyuchuShaCommen.Name = "lblJyuchuShaCommen"
        Me.lblJyuchuShaCommen.Size = New System.Drawing.Size(77, 12)
        Me.lblJyuchuShaCommen.TabIndex = 2
        Me.lblJyuchuShaCommen.Text = "受注者説明文"
        '
        'fraOriginal
        '
        Me.fraOriginal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraOriginal.Controls.Add(Me.cmdOriMoveUp)
        Me.fraOriginal.Controls.Add(Me.cmdOriMoveDown)
        Me.fraOriginal.Controls.Add(Me.grdOriginal)
        Me.fraOriginal.Controls.Add(Me.cmdOriDelete)
        Me.fraOriginal.Controls.Add(Me.cmdOriInsert)
        Me.fraOriginal.Controls.Add(Me.cmdOriCopy)
        Me.fraOriginal.Location = New System.Drawing.Point(14, 150)
        Me.fraOriginal.Name = "fraOriginal"
        Me.fraOriginal.Size = New System.Drawing.Size(710, 234)
        Me.fraOriginal.TabIndex = 1
        Me.fraOriginal.TabStop = False
        Me.fraOriginal.Text = "図面オリジナルファイル情報"
        '
        'cmdOriMoveUp
        '
        Me.cmdOriMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOriMoveUp.Location = New System.Drawing.Point(262, 18)
        Me.cmdOriMoveUp.Name = "cmdOriMoveUp"
        Me.cmdOriMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriMoveUp.TabIndex = 602
        Me.cmdOriMoveUp.Text = "行移動（上）"
        Me.cmdOriMoveUp.UseVisualStyleBackColor = True
        '
        'cmdOriMoveDown
        '
        Me.cmdOriMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOriMoveDown.Location = New System.Drawing.Point(350, 18)
        Me.cmdOriMoveDown.Name = "cmdOriMoveDown"
        Me.cmdOriMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriMoveDown.TabIndex = 603
        Me.cmdOriMoveDown.Text = "行移動（下）"
        Me.cmdOriMoveDown.UseVisualStyleBackColor = True
        '
        'grdOriginal
        '
        Me.grdOriginal.AllowUserToAddRows = False
        Me.grdOriginal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOriginal.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOriginal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOriginal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOriginal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Filename1, Me.SoftName1})
        Me.grdOriginal.Location = New System.Drawing.Point(6, 46)
        Me.grdOriginal.Name = "grdOriginal"
        Me.grdOriginal.RowTemplate.Height = 21
        Me.grdOriginal.Size = New System.Drawing.Size(697, 175)
        Me.grdOriginal.TabIndex = 607
        '
        'Filename1
        '
        Me.Filename1.DataPropertyName = "FileName"
        Me.Filename1.HeaderText = "図面オリジナルファイル名"
        Me.Filename1.Name = "Filename1"
        '
        'SoftName1
        '
        Me.SoftName1.DataPropertyName = "SoftName"
        Me.SoftName1.HeaderText = "図面オリジナルファイル作成ソフトウェア"
        Me.SoftName1.Name = "SoftName1"
        '
        'cmdOriDelete
        '
        Me.cmdOriDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriDelete.Location = New System.Drawing.Point(614, 18)
        Me.cmdOriDelete.Name = "cmdOriDelete"
        Me.cmdOriDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriDelete.TabIndex = 606
        Me.cmdOriDelete.Text = "行削除"
        Me.cmdOriDelete.UseVisualStyleBackColor = True
        '
        'cmdOriInsert
        '
        Me.cmdOriInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriInsert.Location = New System.Drawing.Point(526, 18)
        Me.cmdOriInsert.Name = "cmdOriInsert"
        Me.cmdOriInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriInsert.TabIndex = 605
        Me.cmdOriInsert.Text = "行挿入"
        Me.cmdOriInsert.UseVisualStyleBackColor = True
        '
        'cmdOriCopy
        '
        Me.cmdOriCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOriCopy.Location = New System.Drawing.Point(438, 18)
        Me.cmdOriCopy.Name = "cmdOriCopy"
        Me.cmdOriCopy.Size = New System.Drawing.Size(82, 22)
        Me.cmdOriCopy.TabIndex = 604
        Me.cmdOriCopy.Text = "行複写"
        Me.cmdOriCopy.UseVisualStyleBackColor = True
        '
        'fraDispFileInf
        '
        Me.fraDispFileInf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraDispFileInf.Controls.Add(Me.zumenLabel5)
        Me.fraDispFileInf.Controls.Add(Me.zumenLabel4)
        Me.fraDispFileInf.Controls.Add(Me.cboFileName)
        Me.fraDispFileInf.Controls.Add(Me.zuOrilblDrawInf9)
        Me.fraDispFileInf.Controls.Add(Me.zuOrilblDrawInf8)
        Me.fraDispFileInf.Controls.Add(Me.zumenLabel3)
        Me.fraDispFileInf.Controls.Add(Me.zumenLabel10)
        Me.fraDispFileInf.Controls.Add(Me.zumenLabel1)
        Me.fraDispFileInf.Location = New System.Drawing.Point(14, 16)
        Me.fraDispFileInf.Name = "fraDispFileInf"
        Me.fraDispFileInf.Size = New System.Drawing.Size(710, 126)
        Me.fraDispFileInf.TabIndex = 0
        Me.fraDispFileInf.TabStop = False
        Me.fraDispFileInf.Text = "図面ファイル情報"
        '
        'zumenLabel5
        '
        Me.zumenLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenLabel5.AutoSize = True
        Me.zumenLabel5.Location = New System.Drawing.Point(119, 105)
        Me.zumenLabel5.Name = "zumenLabel5"
        Me.zumenLabel5.Size = New System.Drawing.Size(328, 12)
        Me.zumenLabel5.TabIndex = 7
        Me.zumenLabel5.Text = "図面ファイルを選択してから図面オリジナルファイルを入力してください。"
        '
        'zumenLabel4
        '
        Me.zumenLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenLabel4.AutoSize = True
        Me.zumenLabel4.Location = New System.Drawing.Point(119, 88)
        Me.zumenLabel4.Name = "zumenLabel4"
        Me.zumenLabel4.Size = New System.Drawing.Size(347, 12)
        Me.zumenLabel4.TabIndex = 6
        Me.zumenLabel4.Text = "図面ファイル毎に図面オリジナルファイル情報を入力するシートがあります。"
        '
        'cboFileName
        '
        Me.cboFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFileName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFileName.FormattingEnabled = True
        Me.cboFileName.Location = New System.Drawing.Point(118, 15)
        Me.cboFileName.Name = "cboFileName"
        Me.cboFileName.Size = New System.Drawing.Size(570, 20)
        Me.cboFileName.TabIndex = 601
        Me.ToolTip2.SetToolTip(Me.cboFileName, "資料ファイル名を選択する")
        Me.ToolTip1.SetToolTip(Me.cboFileName, "図面ファイル名を選択する")
        '
        'zuOrilblDrawInf9
        '
        Me.zuOrilblDrawInf9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zuOrilblDrawInf9.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.zuOrilblDrawInf9.Location = New System.Drawing.Point(118, 61)
        Me.zuOrilblDrawInf9.Name = "zuOrilblDrawInf9"
        Me.zuOrilblDrawInf9.ReadOnly = True
        Me.zuOrilblDrawInf9.Size = New System.Drawing.Size(571, 19)
        Me.zuOrilblDrawInf9.TabIndex = 4
        Me.zuOrilblDrawInf9.TabStop = False
        '
        'zuOrilblDrawInf8
        '
        Me.zuOrilblDrawInf8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zuOrilblDrawInf8.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.zuOrilblDrawInf8.Location = New System.Drawing.Point(118, 39)
        Me.zuOrilblDrawInf8.Name = "zuOrilblDrawInf8"
        Me.zuOrilblDrawInf8.ReadOnly = True
        Me.zuOrilblDrawInf8.Size = New System.Drawing.Size(571, 19)
        Me.zuOrilblDrawInf8.TabIndex = 3
        Me.zuOrilblDrawInf8.TabStop = False
        '
        'zumenLabel3
        '
        Me.zumenLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenLabel3.AutoSize = True
        Me.zumenLabel3.Location = New System.Drawing.Point(21, 68)
        Me.zumenLabel3.Name = "zumenLabel3"
        Me.zumenLabel3.Size = New System.Drawing.Size(53, 12)
        Me.zumenLabel3.TabIndex = 2
        Me.zumenLabel3.Text = "図面種類"
        '
        'zumenLabel10
        '
        Me.zumenLabel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenLabel10.AutoSize = True
        Me.zumenLabel10.Location = New System.Drawing.Point(21, 46)
        Me.zumenLabel10.Name = "zumenLabel10"
        Me.zumenLabel10.Size = New System.Drawing.Size(53, 12)
        Me.zumenLabel10.TabIndex = 1
        Me.zumenLabel10.Text = "図面名称"
        '
        'zumenLabel1
        '
        Me.zumenLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenLabel1.AutoSize = True
        Me.zumenLabel1.ForeColor = System.Drawing.Color.Blue
        Me.zumenLabel1.Location = New System.Drawing.Point(21, 23)
        Me.zumenLabel1.Name = "zumenLabel1"
        Me.zumenLabel1.Size = New System.Drawing.Size(75, 12)
        Me.zumenLabel1.TabIndex = 0
        Me.zumenLabel1.Text = "図面ファイル名"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.folderSize0)
        Me.TabPage4.Controls.Add(Me.zumenlblSize0)
        Me.TabPage4.Controls.Add(Me.fraShiryo)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(738, 578)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "図面情報"
        Me.ToolTip2.SetToolTip(Me.TabPage4, "資料ファイル情報の管理項目を設定する")
        Me.ToolTip1.SetToolTip(Me.TabPage4, "図面情報の管理項目を設定する")
        '
        'folderSize0
        '
        Me.folderSize0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.folderSize0.Location = New System.Drawing.Point(420, 3)
        Me.folderSize0.Name = "folderSize0"
        Me.folderSize0.Size = New System.Drawing.Size(160, 17)
        Me.folderSize0.TabIndex = 2
        Me.folderSize0.Text = "フォルダサイズ："
        Me.folderSize0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zumenlblSize0
        '
        Me.zumenlblSize0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zumenlblSize0.Location = New System.Drawing.Point(580, 3)
        Me.zumenlblSize0.Name = "zumenlblSize0"
        Me.zumenlblSize0.Size = New System.Drawing.Size(150, 17)
        Me.zumenlblSize0.TabIndex = 1
        Me.zumenlblSize0.Text = "合計サイズ："
        Me.zumenlblSize0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraShiryo
        '
        Me.fraShiryo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraShiryo.Controls.Add(Me.cmdDrawMoveUp)
        Me.fraShiryo.Controls.Add(Me.cmdDrawMoveDown)
        Me.fraShiryo.Controls.Add(Me.cmdDrawIkkatsu)
        Me.fraShiryo.Controls.Add(Me.grdDrawinfo)
        Me.fraShiryo.Controls.Add(Me.cmdDrawDelete)
        Me.fraShiryo.Controls.Add(Me.cmdDrawInsert)
        Me.fraShiryo.Controls.Add(Me.cmdDrawCopy)
        Me.fraShiryo.Location = New System.Drawing.Point(14, 16)
        Me.fraShiryo.Name = "fraShiryo"
        Me.fraShiryo.Size = New System.Drawing.Size(710, 545)
        Me.fraShiryo.TabIndex = 0
        Me.fraShiryo.TabStop = False
        Me.fraShiryo.Text = "図面情報"
        '
        'cmdDrawMoveUp
        '
        Me.cmdDrawMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDrawMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDrawMoveUp.Location = New System.Drawing.Point(270, 18)
        Me.cmdDrawMoveUp.Name = "cmdDrawMoveUp"
        Me.cmdDrawMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdDrawMoveUp.TabIndex = 402
        Me.cmdDrawMoveUp.Text = "行移動（上）"
        Me.cmdDrawMoveUp.UseVisualStyleBackColor = True
        '
        'cmdDrawMoveDown
        '
        Me.cmdDrawMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDrawMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDrawMoveDown.Location = New System.Drawing.Point(358, 18)
        Me.cmdDrawMoveDown.Name = "cmdDrawMoveDown"
        Me.cmdDrawMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdDrawMoveDown.TabIndex = 403
        Me.cmdDrawMoveDown.Text = "行移動（下）"
        Me.cmdDrawMoveDown.UseVisualStyleBackColor = True
        '
        'cmdDrawIkkatsu
        '
        Me.cmdDrawIkkatsu.Location = New System.Drawing.Point(6, 18)
        Me.cmdDrawIkkatsu.Name = "cmdDrawIkkatsu"
        Me.cmdDrawIkkatsu.Size = New System.Drawing.Size(90, 22)
        Me.cmdDrawIkkatsu.TabIndex = 401
        Me.cmdDrawIkkatsu.Text = "一括取得"
        Me.cmdDrawIkkatsu.UseVisualStyleBackColor = True
        '
        'grdDrawinfo
        '
        Me.grdDrawinfo.AllowUserToAddRows = False
        Me.grdDrawinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDrawinfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDrawinfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDrawinfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DrawName, Me.DrawKind, Me.DrawFloor, Me.DrawNum, Me.DrawNo, Me.DrawScale, Me.DrawInstCode, Me.DrawBuildCode, Me.DrawConstKind, Me.DrawExist, Me.DrawFile})
        Me.grdDrawinfo.Location = New System.Drawing.Point(6, 46)
        Me.grdDrawinfo.Name = "grdDrawinfo"
        Me.grdDrawinfo.RowTemplate.Height = 21
        Me.grdDrawinfo.Size = New System.Drawing.Size(698, 480)
        Me.grdDrawinfo.TabIndex = 407
        '
        'DrawName
        '
        Me.DrawName.DataPropertyName = "DrawName"
        Me.DrawName.HeaderText = "図面名称"
        Me.DrawName.MaxInputLength = 127
        Me.DrawName.Name = "DrawName"
        Me.DrawName.ToolTipText = "表題欄に記述する図面名を記入する"
        '
        'DrawKind
        '
        Me.DrawKind.DataPropertyName = "DrawKind"
        Me.DrawKind.DisplayStyleForCurrentCellOnly = True
        Me.DrawKind.HeaderText = "図面種類"
        Me.DrawKind.Name = "DrawKind"
        Me.DrawKind.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DrawKind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DrawKind.ToolTipText = "図面の種類を記入する"
        '
        'DrawFloor
        '
        Me.DrawFloor.DataPropertyName = "DrawFloor"
        Me.DrawFloor.HeaderText = "階数"
        Me.DrawFloor.MaxInputLength = 127
        Me.DrawFloor.Name = "DrawFloor"
        Me.DrawFloor.ToolTipText = "図面に記載されている階数を記入する"
        '
        'DrawNum
        '
        Me.DrawNum.DataPropertyName = "DrawNum"
        Me.DrawNum.HeaderText = "図面総数"
        Me.DrawNum.MaxInputLength = 4
        Me.DrawNum.Name = "DrawNum"
        Me.DrawNum.ToolTipText = "図面の総数を記入する"
        '
        'DrawNo
        '
        Me.DrawNo.DataPropertyName = "DrawNo"
        Me.DrawNo.HeaderText = "図面番号"
        Me.DrawNo.MaxInputLength = 4
        Me.DrawNo.Name = "DrawNo"
        Me.DrawNo.ToolTipText = "表題欄に記述する図面番号を記入する"
        '
        'DrawScale
        '
        Me.DrawScale.DataPropertyName = "DrawScale"
        Me.DrawScale.DisplayStyleForCurrentCellOnly = True
        Me.DrawScale.HeaderText = "図面尺度"
        Me.DrawScale.Name = "DrawScale"
        Me.DrawScale.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DrawScale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DrawScale.ToolTipText = "図面尺度を記入する。複数の尺度が混在する場合は、代表尺度を記入する"
        '
        'DrawInstCode
        '
        Me.DrawInstCode.DataPropertyName = "DrawInstCode"
        Me.DrawInstCode.HeaderText = "施設識別" & Global.Microsoft.VisualBasic.ChrW(10) & "コード"
        Me.DrawInstCode.MaxInputLength = 127
        Me.DrawInstCode.Name = "DrawInstCode"
        Me.DrawInstCode.ToolTipText = "発注者より提示されたコードを記入する"
        '
        'DrawBuildCode
        '
        Me.DrawBuildCode.DataPropertyName = "DrawBuildCode"
        Me.DrawBuildCode.HeaderText = "建築物識別" & Global.Microsoft.VisualBasic.ChrW(10) & "コード"
        Me.DrawBuildCode.MaxInputLength = 127
        Me.DrawBuildCode.Name = "DrawBuildCode"
        Me.DrawBuildCode.ToolTipText = "発注者より提示されたコードを記入する"
        '
        'DrawConstKind
        '
        Me.DrawConstKind.DataPropertyName = "DrawConstKind"
        Me.DrawConstKind.DisplayStyleForCurrentCellOnly = True
        Me.DrawConstKind.HeaderText = "工事種別"
        Me.DrawConstKind.Name = "DrawConstKind"
        Me.DrawConstKind.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DrawConstKind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DrawConstKind.ToolTipText = "意匠、構造、電気設備、機械設備、エレベーター設備、外構の工事種別を記入する"
        '
        'DrawExist
        '
        Me.DrawExist.DataPropertyName = "DrawExist"
        Me.DrawExist.DisplayStyleForCurrentCellOnly = True
        Me.DrawExist.HeaderText = "電子成果品" & Global.Microsoft.VisualBasic.ChrW(10) & "の有無"
        Me.DrawExist.Name = "DrawExist"
        Me.DrawExist.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DrawExist.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DrawExist.ToolTipText = "電子納品の場合は「1」を記入する"
        '
        'DrawFile
        '
        Me.DrawFile.DataPropertyName = "DrawFile"
        Me.DrawFile.HeaderText = "図面ファイル名"
        Me.DrawFile.MaxInputLength = 12
        Me.DrawFile.Name = "DrawFile"
        Me.DrawFile.ToolTipText = "図面ファイルのファイル名を、拡張子を含めて記入する"
        '
        'cmdDrawDelete
        '
        Me.cmdDrawDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDrawDelete.Location = New System.Drawing.Point(622, 18)
        Me.cmdDrawDelete.Name = "cmdDrawDelete"
        Me.cmdDrawDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdDrawDelete.TabIndex = 406
        Me.cmdDrawDelete.Text = "行削除"
        Me.cmdDrawDelete.UseVisualStyleBackColor = True
        '
        'cmdDrawInsert
        '
        Me.cmdDrawInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDrawInsert.Location = New System.Drawing.Point(534, 18)
        Me.cmdDrawInsert.Name = "cmdDrawInsert"
        Me.cmdDrawInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdDrawInsert.TabIndex = 405
        Me.cmdDrawInsert.Text = "行挿入"
        Me.cmdDrawInsert.UseVisualStyleBackColor = True
        '
        'cmdDrawCopy
        '
        Me.cmdDrawCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDrawCopy.Location = New System.Drawing.Point(446, 18)
        Me.cmdDrawCopy.Name = "cmdDrawCopy"
        Me.cmdDrawCopy.Size = New System.Drawing.Size(82, 22)
        Me.cmdDrawCopy.TabIndex = 404
        Me.cmdDrawCopy.Text = "行複写"
        Me.cmdDrawCopy.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.fraYobi)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.lblSize1)
        Me.TabPage3.Controls.Add(Me.fraShisetu)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(738, 578)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "施設情報"
        Me.ToolTip2.SetToolTip(Me.TabPage3, "施設情報の管理項目を設定する")
        Me.ToolTip1.SetToolTip(Me.TabPage3, "施設情報の管理項目を設定する")
        '
        'fraYobi
        '
        Me.fraYobi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraYobi.Controls.Add(Me.cmdSYobiMoveUp)
        Me.fraYobi.Controls.Add(Me.cmdSYobiMoveDown)
        Me.fraYobi.Controls.Add(Me.grdReservedData)
        Me.fraYobi.Controls.Add(Me.cmdSYobiDelete)
        Me.fraYobi.Controls.Add(Me.cmdSYobiInsert)
        Me.fraYobi.Location = New System.Drawing.Point(14, 429)
        Me.fraYobi.Name = "fraYobi"
        Me.fraYobi.Size = New System.Drawing.Size(710, 134)
        Me.fraYobi.TabIndex = 3
        Me.fraYobi.TabStop = False
        Me.fraYobi.Text = "予備"
        '
        'cmdSYobiMoveUp
        '
        Me.cmdSYobiMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSYobiMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSYobiMoveUp.Location = New System.Drawing.Point(270, 18)
        Me.cmdSYobiMoveUp.Name = "cmdSYobiMoveUp"
        Me.cmdSYobiMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdSYobiMoveUp.TabIndex = 320
        Me.cmdSYobiMoveUp.Text = "行移動（上）"
        Me.cmdSYobiMoveUp.UseVisualStyleBackColor = True
        '
        'cmdSYobiMoveDown
        '
        Me.cmdSYobiMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSYobiMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSYobiMoveDown.Location = New System.Drawing.Point(358, 18)
        Me.cmdSYobiMoveDown.Name = "cmdSYobiMoveDown"
        Me.cmdSYobiMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdSYobiMoveDown.TabIndex = 321
        Me.cmdSYobiMoveDown.Text = "行移動（下）"
        Me.cmdSYobiMoveDown.UseVisualStyleBackColor = True
        '
        'grdReservedData
        '
        Me.grdReservedData.AllowUserToAddRows = False
        Me.grdReservedData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdReservedData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdReservedData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdReservedData.ColumnHeadersVisible = False
        Me.grdReservedData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10})
        Me.grdReservedData.Location = New System.Drawing.Point(5, 44)
        Me.grdReservedData.Name = "grdReservedData"
        Me.grdReservedData.RowTemplate.Height = 21
        Me.grdReservedData.Size = New System.Drawing.Size(699, 75)
        Me.grdReservedData.TabIndex = 324
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "Text"
        Me.Column10.HeaderText = "Column10"
        Me.Column10.Name = "Column10"
        Me.Column10.ToolTipText = "説明文以外で特記すべき事項があれば記入する"
        '
        'cmdSYobiDelete
        '
        Me.cmdSYobiDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSYobiDelete.Location = New System.Drawing.Point(622, 18)
        Me.cmdSYobiDelete.Name = "cmdSYobiDelete"
        Me.cmdSYobiDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdSYobiDelete.TabIndex = 323
        Me.cmdSYobiDelete.Text = "行削除"
        Me.cmdSYobiDelete.UseVisualStyleBackColor = True
        '
        'cmdSYobiInsert
        '
        Me.cmdSYobiInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSYobiInsert.Location = New System.Drawing.Point(534, 18)
        Me.cmdSYobiInsert.Name = "cmdSYobiInsert"
        Me.cmdSYobiInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdSYobiInsert.TabIndex = 322
        Me.cmdSYobiInsert.Text = "行挿入"
        Me.cmdSYobiInsert.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdKenchikuMoveUp)
        Me.GroupBox2.Controls.Add(Me.lblIndex)
        Me.GroupBox2.Controls.Add(Me.cmdKenchikuMoveDown)
        Me.GroupBox2.Controls.Add(Me.Label6_2)
        Me.GroupBox2.Controls.Add(Me.cmdKenchikuDelete)
        Me.GroupBox2.Controls.Add(Me.cmdKenchikuInsert)
        Me.GroupBox2.Controls.Add(Me.grdKenchiku)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(710, 199)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "建築物情報"
        '
        'cmdKenchikuMoveUp
        '
        Me.cmdKenchikuMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKenchikuMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKenchikuMoveUp.Location = New System.Drawing.Point(270, 17)
        Me.cmdKenchikuMoveUp.Name = "cmdKenchikuMoveUp"
        Me.cmdKenchikuMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdKenchikuMoveUp.TabIndex = 310
        Me.cmdKenchikuMoveUp.Text = "行移動（上）"
        Me.cmdKenchikuMoveUp.UseVisualStyleBackColor = True
        '
        'lblIndex
        '
        Me.lblIndex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIndex.Location = New System.Drawing.Point(71, 21)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(195, 11)
        Me.lblIndex.TabIndex = 12
        Me.lblIndex.Text = "999"
        '
        'cmdKenchikuMoveDown
        '
        Me.cmdKenchikuMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKenchikuMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKenchikuMoveDown.Location = New System.Drawing.Point(358, 17)
        Me.cmdKenchikuMoveDown.Name = "cmdKenchikuMoveDown"
        Me.cmdKenchikuMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdKenchikuMoveDown.TabIndex = 311
        Me.cmdKenchikuMoveDown.Text = "行移動（下）"
        Me.cmdKenchikuMoveDown.UseVisualStyleBackColor = True
        '
        'Label6_2
        '
        Me.Label6_2.AutoSize = True
        Me.Label6_2.Location = New System.Drawing.Point(6, 21)
        Me.Label6_2.Name = "Label6_2"
        Me.Label6_2.Size = New System.Drawing.Size(59, 12)
        Me.Label6_2.TabIndex = 11
        Me.Label6_2.Text = "施設情報："
        '
        'cmdKenchikuDelete
        '
        Me.cmdKenchikuDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKenchikuDelete.Location = New System.Drawing.Point(622, 17)
        Me.cmdKenchikuDelete.Name = "cmdKenchikuDelete"
        Me.cmdKenchikuDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdKenchikuDelete.TabIndex = 313
        Me.cmdKenchikuDelete.Text = "行削除"
        Me.cmdKenchikuDelete.UseVisualStyleBackColor = True
        '
        'cmdKenchikuInsert
        '
        Me.cmdKenchikuInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKenchikuInsert.Location = New System.Drawing.Point(534, 17)
        Me.cmdKenchikuInsert.Name = "cmdKenchikuInsert"
        Me.cmdKenchikuInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdKenchikuInsert.TabIndex = 312
        Me.cmdKenchikuInsert.Text = "行挿入"
        Me.cmdKenchikuInsert.UseVisualStyleBackColor = True
        '
        'grdKenchiku
        '
        Me.grdKenchiku.AllowUserToAddRows = False
        Me.grdKenchiku.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdKenchiku.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdKenchiku.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdKenchiku.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdKenchiku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdKenchiku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BuildCode, Me.BuildName, Me.BuildPlace, Me.BuildLati, Me.BuildLong})
        Me.grdKenchiku.Location = New System.Drawing.Point(6, 43)
        Me.grdKenchiku.Name = "grdKenchiku"
        Me.grdKenchiku.RowTemplate.Height = 21
        Me.grdKenchiku.Size = New System.Drawing.Size(698, 150)
        Me.grdKenchiku.TabIndex = 314
        '
        'BuildCode
        '
        Me.BuildCode.DataPropertyName = "BuildCode"
        Me.BuildCode.HeaderText = "建築物識別コード"
        Me.BuildCode.Name = "BuildCode"
        Me.BuildCode.ToolTipText = "発注者より提示されたコードを記入する"
        '
        'BuildName
        '
        Me.BuildName.DataPropertyName = "BuildName"
        Me.BuildName.HeaderText = "建築物名称"
        Me.BuildName.Name = "BuildName"
        Me.BuildName.ToolTipText = "発注者より提示された建築物の名称を記入する"
        '
        'BuildPlace
        '
        Me.BuildPlace.DataPropertyName = "BuildPlace"
        Me.BuildPlace.HeaderText = "所在地"
        Me.BuildPlace.Name = "BuildPlace"
        Me.BuildPlace.ToolTipText = "建築物の所在地を記入する"
        '
        'BuildLati
        '
        Me.BuildLati.DataPropertyName = "BuildLati"
        Me.BuildLati.HeaderText = "建築物基準点緯度"
        Me.BuildLati.Name = "BuildLati"
        Me.BuildLati.ToolTipText = "建築物基準点の緯度を小数点以下6桁で記入する"
        '
        'BuildLong
        '
        Me.BuildLong.DataPropertyName = "BuildLong"
        Me.BuildLong.HeaderText = "建築物基準点経度"
        Me.BuildLong.Name = "BuildLong"
        Me.BuildLong.ToolTipText = "建築物基準点の経度を小数点以下6桁で記入する"
        '
        'lblSize1
        '
        Me.lblSize1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSize1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSize1.Location = New System.Drawing.Point(580, 3)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.Size = New System.Drawing.Size(150, 17)
        Me.lblSize1.TabIndex = 1
        Me.lblSize1.Text = "合計サイズ："
        Me.lblSize1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraShisetu
        '
        Me.fraShisetu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraShisetu.Controls.Add(Me.cmdShisetuMoveUp)
        Me.fraShisetu.Controls.Add(Me.cmdShisetuMoveDown)
        Me.fraShisetu.Controls.Add(Me.cmdShisetuDelete)
        Me.fraShisetu.Controls.Add(Me.cmdShisetuInsert)
        Me.fraShisetu.Controls.Add(Me.grdShisetu)
        Me.fraShisetu.Location = New System.Drawing.Point(14, 16)
        Me.fraShisetu.Name = "fraShisetu"
        Me.fraShisetu.Size = New System.Drawing.Size(710, 202)
        Me.fraShisetu.TabIndex = 0
        Me.fraShisetu.TabStop = False
        Me.fraShisetu.Text = "施設情報"
        '
        'cmdShisetuMoveUp
        '
        Me.cmdShisetuMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShisetuMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdShisetuMoveUp.Location = New System.Drawing.Point(270, 18)
        Me.cmdShisetuMoveUp.Name = "cmdShisetuMoveUp"
        Me.cmdShisetuMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdShisetuMoveUp.TabIndex = 300
        Me.cmdShisetuMoveUp.Text = "行移動（上）"
        Me.cmdShisetuMoveUp.UseVisualStyleBackColor = True
        '
        'cmdShisetuMoveDown
        '
        Me.cmdShisetuMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShisetuMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdShisetuMoveDown.Location = New System.Drawing.Point(358, 18)
        Me.cmdShisetuMoveDown.Name = "cmdShisetuMoveDown"
        Me.cmdShisetuMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdShisetuMoveDown.TabIndex = 301
        Me.cmdShisetuMoveDown.Text = "行移動（下）"
        Me.cmdShisetuMoveDown.UseVisualStyleBackColor = True
        '
        'cmdShisetuDelete
        '
        Me.cmdShisetuDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShisetuDelete.Location = New System.Drawing.Point(622, 18)
        Me.cmdShisetuDelete.Name = "cmdShisetuDelete"
        Me.cmdShisetuDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdShisetuDelete.TabIndex = 303
        Me.cmdShisetuDelete.Text = "行削除"
        Me.cmdShisetuDelete.UseVisualStyleBackColor = True
        '
        'cmdShisetuInsert
        '
        Me.cmdShisetuInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShisetuInsert.Location = New System.Drawing.Point(534, 18)
        Me.cmdShisetuInsert.Name = "cmdShisetuInsert"
        Me.cmdShisetuInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdShisetuInsert.TabIndex = 302
        Me.cmdShisetuInsert.Text = "行挿入"
        Me.cmdShisetuInsert.UseVisualStyleBackColor = True
        '
        'grdShisetu
        '
        Me.grdShisetu.AllowUserToAddRows = False
        Me.grdShisetu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdShisetu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdShisetu.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdShisetu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdShisetu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdShisetu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.grdShisetu.Location = New System.Drawing.Point(6, 46)
        Me.grdShisetu.Name = "grdShisetu"
        Me.grdShisetu.RowTemplate.Height = 21
        Me.grdShisetu.Size = New System.Drawing.Size(698, 150)
        Me.grdShisetu.TabIndex = 304
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "InstCode"
        Me.Column1.HeaderText = "施設識別コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ToolTipText = "発注者より提示されたコードを記入する"
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "InstName"
        Me.Column2.HeaderText = "施設名称"
        Me.Column2.Name = "Column2"
        Me.Column2.ToolTipText = "発注者より提示された施設名称を記入する"
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "InstLati"
        Me.Column3.HeaderText = "施設基準点緯度"
        Me.Column3.Name = "Column3"
        Me.Column3.ToolTipText = "施設基準点の緯度を小数点以下6桁で記入する"
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "InstLong"
        Me.Column4.HeaderText = "施設基準点経度"
        Me.Column4.Name = "Column4"
        Me.Column4.ToolTipText = "施設基準点の経度を小数点以下6桁で記入する"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.gyomulblSize0)
        Me.TabPage2.Controls.Add(Me.gyomufraHacyu)
        Me.TabPage2.Controls.Add(Me.fraFreeMemo)
        Me.TabPage2.Controls.Add(Me.fraGyomu)
        Me.TabPage2.Controls.Add(Me.gyomufraMedia)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(738, 578)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "業務情報"
        Me.ToolTip1.SetToolTip(Me.TabPage2, "業務情報の管理項目を設定する")
        '
        'gyomulblSize0
        '
        Me.gyomulblSize0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomulblSize0.Location = New System.Drawing.Point(580, 3)
        Me.gyomulblSize0.Name = "gyomulblSize0"
        Me.gyomulblSize0.Size = New System.Drawing.Size(150, 17)
        Me.gyomulblSize0.TabIndex = 8
        Me.gyomulblSize0.Text = "合計サイズ："
        Me.gyomulblSize0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gyomufraHacyu
        '
        Me.gyomufraHacyu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomufraHacyu.Controls.Add(Me.GyomucmdHachusha)
        Me.gyomufraHacyu.Controls.Add(Me.gyomutxtInput26)
        Me.gyomufraHacyu.Controls.Add(Me.gyomutxtInput25)
        Me.gyomufraHacyu.Controls.Add(Me.GyomuLabel21)
        Me.gyomufraHacyu.Controls.Add(Me.GyomuLabel20)
        Me.gyomufraHacyu.Location = New System.Drawing.Point(14, 371)
        Me.gyomufraHacyu.Name = "gyomufraHacyu"
        Me.gyomufraHacyu.Size = New System.Drawing.Size(710, 72)
        Me.gyomufraHacyu.TabIndex = 6
        Me.gyomufraHacyu.TabStop = False
        Me.gyomufraHacyu.Text = "発注者情報"
        '
        'GyomucmdHachusha
        '
        Me.GyomucmdHachusha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomucmdHachusha.Location = New System.Drawing.Point(386, 17)
        Me.GyomucmdHachusha.Name = "GyomucmdHachusha"
        Me.GyomucmdHachusha.Size = New System.Drawing.Size(51, 19)
        Me.GyomucmdHachusha.TabIndex = 22
        Me.GyomucmdHachusha.Text = "選択"
        Me.GyomucmdHachusha.UseVisualStyleBackColor = True
        '
        'gyomutxtInput26
        '
        Me.gyomutxtInput26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput26.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput26.Location = New System.Drawing.Point(120, 42)
        Me.gyomutxtInput26.MaxLength = 127
        Me.gyomutxtInput26.Name = "gyomutxtInput26"
        Me.gyomutxtInput26.Size = New System.Drawing.Size(465, 19)
        Me.gyomutxtInput26.TabIndex = 23
        Me.gyomutxtInput26.Tag = "OrderName"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput26, "発注者の名称を記入する")
        '
        'gyomutxtInput25
        '
        Me.gyomutxtInput25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput25.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput25.Location = New System.Drawing.Point(120, 17)
        Me.gyomutxtInput25.MaxLength = 8
        Me.gyomutxtInput25.Name = "gyomutxtInput25"
        Me.gyomutxtInput25.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput25.TabIndex = 21
        Me.gyomutxtInput25.Tag = "OrderCode"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput25, "発注機関の発注者コードを記入する")
        '
        'GyomuLabel21
        '
        Me.GyomuLabel21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel21.AutoSize = True
        Me.GyomuLabel21.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel21.Location = New System.Drawing.Point(20, 45)
        Me.GyomuLabel21.Name = "GyomuLabel21"
        Me.GyomuLabel21.Size = New System.Drawing.Size(65, 12)
        Me.GyomuLabel21.TabIndex = 12
        Me.GyomuLabel21.Text = "発注者名称"
        '
        'GyomuLabel20
        '
        Me.GyomuLabel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel20.AutoSize = True
        Me.GyomuLabel20.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel20.Location = New System.Drawing.Point(20, 20)
        Me.GyomuLabel20.Name = "GyomuLabel20"
        Me.GyomuLabel20.Size = New System.Drawing.Size(68, 12)
        Me.GyomuLabel20.TabIndex = 11
        Me.GyomuLabel20.Text = "発注者コード"
        '
        'fraFreeMemo
        '
        Me.fraFreeMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraFreeMemo.Controls.Add(Me.gyomutxtInput29)
        Me.fraFreeMemo.Controls.Add(Me.gyomutxtInput28)
        Me.fraFreeMemo.Controls.Add(Me.GyomuLabel15)
        Me.fraFreeMemo.Controls.Add(Me.Gyomulabel14)
        Me.fraFreeMemo.Location = New System.Drawing.Point(14, 449)
        Me.fraFreeMemo.Name = "fraFreeMemo"
        Me.fraFreeMemo.Size = New System.Drawing.Size(710, 72)
        Me.fraFreeMemo.TabIndex = 7
        Me.fraFreeMemo.TabStop = False
        Me.fraFreeMemo.Text = "受注者情報"
        '
        'gyomutxtInput29
        '
        Me.gyomutxtInput29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput29.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput29.Location = New System.Drawing.Point(120, 42)
        Me.gyomutxtInput29.MaxLength = 127
        Me.gyomutxtInput29.Name = "gyomutxtInput29"
        Me.gyomutxtInput29.Size = New System.Drawing.Size(465, 19)
        Me.gyomutxtInput29.TabIndex = 25
        Me.gyomutxtInput29.Tag = "ContName"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput29, "受注者の正式名称を記入する")
        '
        'gyomutxtInput28
        '
        Me.gyomutxtInput28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput28.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput28.Location = New System.Drawing.Point(120, 17)
        Me.gyomutxtInput28.MaxLength = 127
        Me.gyomutxtInput28.Name = "gyomutxtInput28"
        Me.gyomutxtInput28.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput28.TabIndex = 24
        Me.gyomutxtInput28.Tag = "ContCode"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput28, "発注者が定める受注者コードを記入する")
        '
        'GyomuLabel15
        '
        Me.GyomuLabel15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel15.AutoSize = True
        Me.GyomuLabel15.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel15.Location = New System.Drawing.Point(20, 45)
        Me.GyomuLabel15.Name = "GyomuLabel15"
        Me.GyomuLabel15.Size = New System.Drawing.Size(65, 12)
        Me.GyomuLabel15.TabIndex = 14
        Me.GyomuLabel15.Text = "受注者名称"
        '
        'Gyomulabel14
        '
        Me.Gyomulabel14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Gyomulabel14.AutoSize = True
        Me.Gyomulabel14.ForeColor = System.Drawing.Color.Blue
        Me.Gyomulabel14.Location = New System.Drawing.Point(20, 20)
        Me.Gyomulabel14.Name = "Gyomulabel14"
        Me.Gyomulabel14.Size = New System.Drawing.Size(68, 12)
        Me.Gyomulabel14.TabIndex = 13
        Me.Gyomulabel14.Text = "受注者コード"
        '
        'fraGyomu
        '
        Me.fraGyomu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraGyomu.Controls.Add(Me.txtGyomuType)
        Me.fraGyomu.Controls.Add(Me.ImDate2)
        Me.fraGyomu.Controls.Add(Me.ImDate1)
        Me.fraGyomu.Controls.Add(Me.cmdGyoshu)
        Me.fraGyomu.Controls.Add(Me.gyomutxtInput23)
        Me.fraGyomu.Controls.Add(Me.gyomutxtInput20)
        Me.fraGyomu.Controls.Add(Me.gyomutxtInput18)
        Me.fraGyomu.Controls.Add(Me.gyomutxtInput17)
        Me.fraGyomu.Controls.Add(Me.Label13)
        Me.fraGyomu.Controls.Add(Me.Label14)
        Me.fraGyomu.Controls.Add(Me.Label15)
        Me.fraGyomu.Controls.Add(Me.Label16)
        Me.fraGyomu.Controls.Add(Me.Label20)
        Me.fraGyomu.Controls.Add(Me.Label22)
        Me.fraGyomu.Controls.Add(Me.Label23)
        Me.fraGyomu.Location = New System.Drawing.Point(14, 149)
        Me.fraGyomu.Name = "fraGyomu"
        Me.fraGyomu.Size = New System.Drawing.Size(710, 216)
        Me.fraGyomu.TabIndex = 5
        Me.fraGyomu.TabStop = False
        Me.fraGyomu.Text = "業務情報"
        '
        'txtGyomuType
        '
        Me.txtGyomuType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGyomuType.BackColor = System.Drawing.Color.Yellow
        Me.txtGyomuType.Location = New System.Drawing.Point(120, 67)
        Me.txtGyomuType.MaxLength = 64
        Me.txtGyomuType.Name = "txtGyomuType"
        Me.txtGyomuType.Size = New System.Drawing.Size(249, 19)
        Me.txtGyomuType.TabIndex = 13
        Me.txtGyomuType.Tag = "BusinessKind"
        Me.ToolTip1.SetToolTip(Me.txtGyomuType, "「設計」、「積算」、「工事監理」「設計意図伝達」、「敷地調査」「その他」の業務種別を記入する" & _
        "")
        '
        'ImDate2
        '
        Me.ImDate2.CustomFormat = "yyyy-MM-dd"
        Me.ImDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ImDate2.Location = New System.Drawing.Point(120, 140)
        Me.ImDate2.Name = "ImDate2"
        Me.ImDate2.Size = New System.Drawing.Size(100, 19)
        Me.ImDate2.TabIndex = 17
        Me.ImDate2.Tag = "PeriodEnd"
        '
        'ImDate1
        '
        Me.ImDate1.CustomFormat = "yyyy-MM-dd"
        Me.ImDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ImDate1.Location = New System.Drawing.Point(120, 115)
        Me.ImDate1.Name = "ImDate1"
        Me.ImDate1.Size = New System.Drawing.Size(100, 19)
        Me.ImDate1.TabIndex = 16
        Me.ImDate1.Tag = "PeriodStart"
        '
        'cmdGyoshu
        '
        Me.cmdGyoshu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGyoshu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGyoshu.Location = New System.Drawing.Point(386, 67)
        Me.cmdGyoshu.Name = "cmdGyoshu"
        Me.cmdGyoshu.Size = New System.Drawing.Size(51, 19)
        Me.cmdGyoshu.TabIndex = 14
        Me.cmdGyoshu.Text = "選択"
        Me.cmdGyoshu.UseVisualStyleBackColor = False
        '
        'gyomutxtInput23
        '
        Me.gyomutxtInput23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput23.BackColor = System.Drawing.Color.White
        Me.gyomutxtInput23.Location = New System.Drawing.Point(120, 167)
        Me.gyomutxtInput23.MaxLength = 127
        Me.gyomutxtInput23.Multiline = True
        Me.gyomutxtInput23.Name = "gyomutxtInput23"
        Me.gyomutxtInput23.Size = New System.Drawing.Size(556, 40)
        Me.gyomutxtInput23.TabIndex = 18
        Me.gyomutxtInput23.Tag = "FreeField"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput23, "業務内容などを記入する必要がある場合に記入する")
        '
        'gyomutxtInput20
        '
        Me.gyomutxtInput20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput20.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput20.Location = New System.Drawing.Point(120, 92)
        Me.gyomutxtInput20.MaxLength = 16
        Me.gyomutxtInput20.Name = "gyomutxtInput20"
        Me.gyomutxtInput20.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput20.TabIndex = 15
        Me.gyomutxtInput20.Tag = "ContractPrice"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput20, "契約金額（税込）を円単位の数値で記入する")
        '
        'gyomutxtInput18
        '
        Me.gyomutxtInput18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput18.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput18.Location = New System.Drawing.Point(120, 42)
        Me.gyomutxtInput18.MaxLength = 127
        Me.gyomutxtInput18.Name = "gyomutxtInput18"
        Me.gyomutxtInput18.Size = New System.Drawing.Size(465, 19)
        Me.gyomutxtInput18.TabIndex = 12
        Me.gyomutxtInput18.Tag = "BusinessName"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput18, "契約図書に記載されている正式の業務名称を記入する")
        '
        'gyomutxtInput17
        '
        Me.gyomutxtInput17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput17.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput17.Location = New System.Drawing.Point(120, 17)
        Me.gyomutxtInput17.MaxLength = 127
        Me.gyomutxtInput17.Name = "gyomutxtInput17"
        Me.gyomutxtInput17.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput17.TabIndex = 11
        Me.gyomutxtInput17.Tag = "BusinessCode"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput17, "発注者が定める業務番号を記入する")
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(21, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "業務内容"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(21, 145)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "履行終了日"
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(21, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "履行開始日"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(21, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 12)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "契約金額 （円）"
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(20, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "業務種別"
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(20, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "業務名称"
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(20, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "業務番号"
        '
        'gyomufraMedia
        '
        Me.gyomufraMedia.Controls.Add(Me.gyomuCmbMedia)
        Me.gyomufraMedia.Controls.Add(Me.gyomutxtInput5)
        Me.gyomufraMedia.Controls.Add(Me.gyomutxtInput3)
        Me.gyomufraMedia.Controls.Add(Me.gyomutxtInput2)
        Me.gyomufraMedia.Controls.Add(Me.GyomuLabel4)
        Me.gyomufraMedia.Controls.Add(Me.GyomuLabel3)
        Me.gyomufraMedia.Controls.Add(Me.GyomuLabel2)
        Me.gyomufraMedia.Controls.Add(Me.GyomuLabel1)
        Me.gyomufraMedia.Location = New System.Drawing.Point(14, 16)
        Me.gyomufraMedia.Name = "gyomufraMedia"
        Me.gyomufraMedia.Size = New System.Drawing.Size(710, 127)
        Me.gyomufraMedia.TabIndex = 4
        Me.gyomufraMedia.TabStop = False
        Me.gyomufraMedia.Text = "基礎情報"
        '
        'gyomuCmbMedia
        '
        Me.gyomuCmbMedia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomuCmbMedia.BackColor = System.Drawing.Color.Yellow
        Me.gyomuCmbMedia.FormattingEnabled = True
        Me.gyomuCmbMedia.Location = New System.Drawing.Point(120, 67)
        Me.gyomuCmbMedia.MaxLength = 127
        Me.gyomuCmbMedia.Name = "gyomuCmbMedia"
        Me.gyomuCmbMedia.Size = New System.Drawing.Size(249, 20)
        Me.gyomuCmbMedia.TabIndex = 6
        Me.gyomuCmbMedia.Tag = "MediaKind"
        '
        'gyomutxtInput5
        '
        Me.gyomutxtInput5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput5.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput5.Location = New System.Drawing.Point(120, 92)
        Me.gyomutxtInput5.MaxLength = 127
        Me.gyomutxtInput5.Name = "gyomutxtInput5"
        Me.gyomutxtInput5.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput5.TabIndex = 7
        Me.gyomutxtInput5.Tag = "MediaFormat"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput5, "JOLIET、UDF又はUDF2.6と記入する。")
        '
        'gyomutxtInput3
        '
        Me.gyomutxtInput3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput3.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput3.Location = New System.Drawing.Point(120, 42)
        Me.gyomutxtInput3.MaxLength = 8
        Me.gyomutxtInput3.Name = "gyomutxtInput3"
        Me.gyomutxtInput3.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput3.TabIndex = 5
        Me.gyomutxtInput3.Tag = "MediaNum"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput3, "提出する電子媒体の総枚数を記入する")
        '
        'gyomutxtInput2
        '
        Me.gyomutxtInput2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gyomutxtInput2.BackColor = System.Drawing.Color.Yellow
        Me.gyomutxtInput2.Location = New System.Drawing.Point(120, 17)
        Me.gyomutxtInput2.MaxLength = 8
        Me.gyomutxtInput2.Name = "gyomutxtInput2"
        Me.gyomutxtInput2.Size = New System.Drawing.Size(249, 19)
        Me.gyomutxtInput2.TabIndex = 4
        Me.gyomutxtInput2.Tag = "MediaNo"
        Me.ToolTip1.SetToolTip(Me.gyomutxtInput2, "提出する電子媒体の通し番号を記入する")
        '
        'GyomuLabel4
        '
        Me.GyomuLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel4.AutoSize = True
        Me.GyomuLabel4.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel4.Location = New System.Drawing.Point(20, 95)
        Me.GyomuLabel4.Name = "GyomuLabel4"
        Me.GyomuLabel4.Size = New System.Drawing.Size(89, 12)
        Me.GyomuLabel4.TabIndex = 3
        Me.GyomuLabel4.Text = "メディアフォーマット"
        '
        'GyomuLabel3
        '
        Me.GyomuLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel3.AutoSize = True
        Me.GyomuLabel3.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel3.Location = New System.Drawing.Point(20, 70)
        Me.GyomuLabel3.Name = "GyomuLabel3"
        Me.GyomuLabel3.Size = New System.Drawing.Size(63, 12)
        Me.GyomuLabel3.TabIndex = 2
        Me.GyomuLabel3.Text = "メディア種別"
        '
        'GyomuLabel2
        '
        Me.GyomuLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel2.AutoSize = True
        Me.GyomuLabel2.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel2.Location = New System.Drawing.Point(20, 45)
        Me.GyomuLabel2.Name = "GyomuLabel2"
        Me.GyomuLabel2.Size = New System.Drawing.Size(75, 12)
        Me.GyomuLabel2.TabIndex = 1
        Me.GyomuLabel2.Text = "メディア総枚数"
        '
        'GyomuLabel1
        '
        Me.GyomuLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GyomuLabel1.AutoSize = True
        Me.GyomuLabel1.ForeColor = System.Drawing.Color.Blue
        Me.GyomuLabel1.Location = New System.Drawing.Point(20, 20)
        Me.GyomuLabel1.Name = "GyomuLabel1"
        Me.GyomuLabel1.Size = New System.Drawing.Size(63, 12)
        Me.GyomuLabel1.TabIndex = 0
        Me.GyomuLabel1.Text = "メディア番号"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.KoujilblSize0)
        Me.TabPage1.Controls.Add(Me.fraKoujiHacyu)
        Me.TabPage1.Controls.Add(Me.fraKoujiJyuchu)
        Me.TabPage1.Controls.Add(Me.fraKouji)
        Me.TabPage1.Controls.Add(Me.fraKoujiMedia)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(738, 578)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "工事情報"
        Me.ToolTip2.SetToolTip(Me.TabPage1, "工事情報の管理項目を記入する")
        Me.ToolTip1.SetToolTip(Me.TabPage1, "工事情報の管理項目を記入する")
        '
        'KoujilblSize0
        '
        Me.KoujilblSize0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KoujilblSize0.Location = New System.Drawing.Point(580, 3)
        Me.KoujilblSize0.Name = "KoujilblSize0"
        Me.KoujilblSize0.Size = New System.Drawing.Size(150, 17)
        Me.KoujilblSize0.TabIndex = 4
        Me.KoujilblSize0.Text = "合計サイズ："
        Me.KoujilblSize0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraKoujiHacyu
        '
        Me.fraKoujiHacyu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraKoujiHacyu.Controls.Add(Me.cmdHachusha)
        Me.fraKoujiHacyu.Controls.Add(Me.koujitxtInput45)
        Me.fraKoujiHacyu.Controls.Add(Me.koujitxtInput44)
        Me.fraKoujiHacyu.Controls.Add(Me.Label21)
        Me.fraKoujiHacyu.Controls.Add(Me.Label201)
        Me.fraKoujiHacyu.Location = New System.Drawing.Point(14, 422)
        Me.fraKoujiHacyu.Name = "fraKoujiHacyu"
        Me.fraKoujiHacyu.Size = New System.Drawing.Size(710, 72)
        Me.fraKoujiHacyu.TabIndex = 2
        Me.fraKoujiHacyu.TabStop = False
        Me.fraKoujiHacyu.Text = "発注者情報"
        '
        'cmdHachusha
        '
        Me.cmdHachusha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHachusha.Location = New System.Drawing.Point(386, 17)
        Me.cmdHachusha.Name = "cmdHachusha"
        Me.cmdHachusha.Size = New System.Drawing.Size(51, 19)
        Me.cmdHachusha.TabIndex = 125
        Me.cmdHachusha.Text = "選択"
        Me.cmdHachusha.UseVisualStyleBackColor = True
        '
        'koujitxtInput45
        '
        Me.koujitxtInput45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput45.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput45.Location = New System.Drawing.Point(120, 42)
        Me.koujitxtInput45.MaxLength = 127
        Me.koujitxtInput45.Name = "koujitxtInput45"
        Me.koujitxtInput45.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput45.TabIndex = 126
        Me.koujitxtInput45.Tag = "OrderName"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput45, "発注者の名前を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput45, "発注者の名前を記入する")
        '
        'koujitxtInput44
        '
        Me.koujitxtInput44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput44.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput44.Location = New System.Drawing.Point(120, 17)
        Me.koujitxtInput44.MaxLength = 8
        Me.koujitxtInput44.Name = "koujitxtInput44"
        Me.koujitxtInput44.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput44.TabIndex = 124
        Me.koujitxtInput44.Tag = "OrderCode"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput44, "発注機関の発注者コードを記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput44, "発注機関の発注者コードを記入する")
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(20, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "発注者名称"
        '
        'Label201
        '
        Me.Label201.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label201.AutoSize = True
        Me.Label201.ForeColor = System.Drawing.Color.Blue
        Me.Label201.Location = New System.Drawing.Point(20, 20)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(68, 12)
        Me.Label201.TabIndex = 11
        Me.Label201.Text = "発注者コード"
        '
        'fraKoujiJyuchu
        '
        Me.fraKoujiJyuchu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraKoujiJyuchu.Controls.Add(Me.koujitxtInput48)
        Me.fraKoujiJyuchu.Controls.Add(Me.koujitxtInput47)
        Me.fraKoujiJyuchu.Controls.Add(Me.Label11)
        Me.fraKoujiJyuchu.Controls.Add(Me.Label101)
        Me.fraKoujiJyuchu.Location = New System.Drawing.Point(14, 500)
        Me.fraKoujiJyuchu.Name = "fraKoujiJyuchu"
        Me.fraKoujiJyuchu.Size = New System.Drawing.Size(710, 72)
        Me.fraKoujiJyuchu.TabIndex = 3
        Me.fraKoujiJyuchu.TabStop = False
        Me.fraKoujiJyuchu.Text = "受注者情報"
        '
        'koujitxtInput48
        '
        Me.koujitxtInput48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput48.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput48.Location = New System.Drawing.Point(120, 42)
        Me.koujitxtInput48.MaxLength = 127
        Me.koujitxtInput48.Name = "koujitxtInput48"
        Me.koujitxtInput48.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput48.TabIndex = 128
        Me.koujitxtInput48.Tag = "ContName"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput48, "受注者の正式名称を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput48, "受注者の正式名称を記入する")
        '
        'koujitxtInput47
        '
        Me.koujitxtInput47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput47.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput47.Location = New System.Drawing.Point(120, 17)
        Me.koujitxtInput47.MaxLength = 127
        Me.koujitxtInput47.Name = "koujitxtInput47"
        Me.koujitxtInput47.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput47.TabIndex = 127
        Me.koujitxtInput47.Tag = "ContCode"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput47, "発注者が定める受注者コードを記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput47, "発注者が定める受注者コードを記入する")
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(20, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "受注者名称"
        '
        'Label101
        '
        Me.Label101.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label101.AutoSize = True
        Me.Label101.ForeColor = System.Drawing.Color.Blue
        Me.Label101.Location = New System.Drawing.Point(20, 20)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(68, 12)
        Me.Label101.TabIndex = 13
        Me.Label101.Text = "受注者コード"
        '
        'fraKouji
        '
        Me.fraKouji.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraKouji.Controls.Add(Me.LabelKoujiImDate2)
        Me.fraKouji.Controls.Add(Me.LabelKoujiImDate1)
        Me.fraKouji.Controls.Add(Me.koujiImDate2)
        Me.fraKouji.Controls.Add(Me.koujiImDate1)
        Me.fraKouji.Controls.Add(Me.cmdKouhou)
        Me.fraKouji.Controls.Add(Me.cmdKoshu)
        Me.fraKouji.Controls.Add(Me.cmdGyoushu)
        Me.fraKouji.Controls.Add(Me.cmbKoji)
        Me.fraKouji.Controls.Add(Me.koujitxtInput42)
        Me.fraKouji.Controls.Add(Me.koujitxtInput39)
        Me.fraKouji.Controls.Add(Me.koujitxtInput38)
        Me.fraKouji.Controls.Add(Me.koujitxtInput37)
        Me.fraKouji.Controls.Add(Me.koujitxtInput36)
        Me.fraKouji.Controls.Add(Me.koujitxtInput34)
        Me.fraKouji.Controls.Add(Me.koujitxtInput33)
        Me.fraKouji.Controls.Add(Me.Label44)
        Me.fraKouji.Controls.Add(Me.Label9)
        Me.fraKouji.Controls.Add(Me.Label8)
        Me.fraKouji.Controls.Add(Me.Label7)
        Me.fraKouji.Controls.Add(Me.Label47)
        Me.fraKouji.Controls.Add(Me.Label46)
        Me.fraKouji.Controls.Add(Me.Label45)
        Me.fraKouji.Controls.Add(Me.Label43)
        Me.fraKouji.Controls.Add(Me.Label42)
        Me.fraKouji.Controls.Add(Me.Label41)
        Me.fraKouji.Location = New System.Drawing.Point(14, 149)
        Me.fraKouji.Name = "fraKouji"
        Me.fraKouji.Size = New System.Drawing.Size(710, 267)
        Me.fraKouji.TabIndex = 1
        Me.fraKouji.TabStop = False
        Me.fraKouji.Text = "工事情報"
        '
        'LabelKoujiImDate2
        '
        Me.LabelKoujiImDate2.AutoSize = True
        Me.LabelKoujiImDate2.Location = New System.Drawing.Point(226, 214)
        Me.LabelKoujiImDate2.Name = "LabelKoujiImDate2"
        Me.LabelKoujiImDate2.Size = New System.Drawing.Size(29, 12)
        Me.LabelKoujiImDate2.TabIndex = 24
        Me.LabelKoujiImDate2.Text = "　　　"
        '
        'LabelKoujiImDate1
        '
        Me.LabelKoujiImDate1.AutoSize = True
        Me.LabelKoujiImDate1.Location = New System.Drawing.Point(226, 190)
        Me.LabelKoujiImDate1.Name = "LabelKoujiImDate1"
        Me.LabelKoujiImDate1.Size = New System.Drawing.Size(29, 12)
        Me.LabelKoujiImDate1.TabIndex = 24
        Me.LabelKoujiImDate1.Text = "　　　"
        '
        'koujiImDate2
        '
        Me.koujiImDate2.CustomFormat = "yyyy-MM-dd"
        Me.koujiImDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.koujiImDate2.Location = New System.Drawing.Point(120, 209)
        Me.koujiImDate2.Name = "koujiImDate2"
        Me.koujiImDate2.Size = New System.Drawing.Size(100, 19)
        Me.koujiImDate2.TabIndex = 122
        Me.koujiImDate2.Tag = "ConstEnd"
        '
        'koujiImDate1
        '
        Me.koujiImDate1.CustomFormat = "yyyy-MM-dd"
        Me.koujiImDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.koujiImDate1.Location = New System.Drawing.Point(120, 185)
        Me.koujiImDate1.Name = "koujiImDate1"
        Me.koujiImDate1.Size = New System.Drawing.Size(100, 19)
        Me.koujiImDate1.TabIndex = 121
        Me.koujiImDate1.Tag = "ConstStart"
        '
        'cmdKouhou
        '
        Me.cmdKouhou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKouhou.Location = New System.Drawing.Point(602, 139)
        Me.cmdKouhou.Name = "cmdKouhou"
        Me.cmdKouhou.Size = New System.Drawing.Size(51, 19)
        Me.cmdKouhou.TabIndex = 119
        Me.cmdKouhou.Text = "選択"
        Me.cmdKouhou.UseVisualStyleBackColor = True
        '
        'cmdKoshu
        '
        Me.cmdKoshu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKoshu.Location = New System.Drawing.Point(602, 115)
        Me.cmdKoshu.Name = "cmdKoshu"
        Me.cmdKoshu.Size = New System.Drawing.Size(51, 19)
        Me.cmdKoshu.TabIndex = 117
        Me.cmdKoshu.Text = "選択"
        Me.cmdKoshu.UseVisualStyleBackColor = True
        '
        'cmdGyoushu
        '
        Me.cmdGyoushu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGyoushu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGyoushu.Location = New System.Drawing.Point(453, 89)
        Me.cmdGyoushu.Name = "cmdGyoushu"
        Me.cmdGyoushu.Size = New System.Drawing.Size(51, 19)
        Me.cmdGyoushu.TabIndex = 115
        Me.cmdGyoushu.Text = "選択"
        Me.cmdGyoushu.UseVisualStyleBackColor = False
        '
        'cmbKoji
        '
        Me.cmbKoji.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKoji.BackColor = System.Drawing.Color.Yellow
        Me.cmbKoji.FormattingEnabled = True
        Me.cmbKoji.Items.AddRange(New Object() {"建築"})
        Me.cmbKoji.Location = New System.Drawing.Point(120, 65)
        Me.cmbKoji.MaxLength = 16
        Me.cmbKoji.Name = "cmbKoji"
        Me.cmbKoji.Size = New System.Drawing.Size(249, 20)
        Me.cmbKoji.TabIndex = 113
        Me.cmbKoji.Tag = "ConstField"
        '
        'koujitxtInput42
        '
        Me.koujitxtInput42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput42.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput42.Location = New System.Drawing.Point(120, 235)
        Me.koujitxtInput42.MaxLength = 127
        Me.koujitxtInput42.Name = "koujitxtInput42"
        Me.koujitxtInput42.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput42.TabIndex = 123
        Me.koujitxtInput42.Tag = "ConstContent"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput42, "工事概要、主工種とその数量などを記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput42, "工事概要、主工種とその数量などを記入する")
        '
        'koujitxtInput39
        '
        Me.koujitxtInput39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput39.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput39.Location = New System.Drawing.Point(120, 163)
        Me.koujitxtInput39.MaxLength = 16
        Me.koujitxtInput39.Name = "koujitxtInput39"
        Me.koujitxtInput39.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput39.TabIndex = 120
        Me.koujitxtInput39.Tag = "ConstMoney"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput39, "契約金額（税込）を円単位の数値で記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput39, "契約金額（税込）を円単位の数値で記入する")
        '
        'koujitxtInput38
        '
        Me.koujitxtInput38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput38.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput38.Location = New System.Drawing.Point(120, 139)
        Me.koujitxtInput38.MaxLength = 64
        Me.koujitxtInput38.Name = "koujitxtInput38"
        Me.koujitxtInput38.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput38.TabIndex = 118
        Me.koujitxtInput38.Tag = "ConstForm"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput38, "CORINSの「工種、工法・形式」の「工法・型式」を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput38, "CORINSの「工種、工法・形式」の「工法・型式」を記入する")
        '
        'koujitxtInput37
        '
        Me.koujitxtInput37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput37.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput37.Location = New System.Drawing.Point(120, 115)
        Me.koujitxtInput37.MaxLength = 64
        Me.koujitxtInput37.Name = "koujitxtInput37"
        Me.koujitxtInput37.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput37.TabIndex = 116
        Me.koujitxtInput37.Tag = "ConstKind"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput37, "CORINSの「工種、工法・形式」の「工種」を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput37, "CORINSの「工種、工法・形式」の「工種」を記入する")
        '
        'koujitxtInput36
        '
        Me.koujitxtInput36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput36.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput36.Location = New System.Drawing.Point(120, 89)
        Me.koujitxtInput36.MaxLength = 16
        Me.koujitxtInput36.Name = "koujitxtInput36"
        Me.koujitxtInput36.Size = New System.Drawing.Size(317, 19)
        Me.koujitxtInput36.TabIndex = 114
        Me.koujitxtInput36.Tag = "ConstIndustry"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput36, "CORINSの「本件登録工事の受注に対応した建設業許可業種」に従って記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput36, "CORINSの「本件登録工事の受注に対応した建設業許可業種」に従って記入する")
        '
        'koujitxtInput34
        '
        Me.koujitxtInput34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput34.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput34.Location = New System.Drawing.Point(120, 41)
        Me.koujitxtInput34.Name = "koujitxtInput34"
        Me.koujitxtInput34.Size = New System.Drawing.Size(465, 19)
        Me.koujitxtInput34.TabIndex = 112
        Me.koujitxtInput34.Tag = "ConstName"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput34, "契約図書に記載されている正式の工事名称を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput34, "契約図書に記載されている正式の工事名称を記入する")
        '
        'koujitxtInput33
        '
        Me.koujitxtInput33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput33.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput33.Location = New System.Drawing.Point(120, 17)
        Me.koujitxtInput33.MaxLength = 127
        Me.koujitxtInput33.Name = "koujitxtInput33"
        Me.koujitxtInput33.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput33.TabIndex = 111
        Me.koujitxtInput33.Tag = "ConstNo"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput33, "発注者が定める工事番号を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput33, "発注者が定める工事番号を記入する")
        '
        'Label44
        '
        Me.Label44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(20, 238)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 10
        Me.Label44.Text = "工事内容"
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(20, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "工期終了日"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(20, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "工期開始日"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(20, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "契約金額 （円）"
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(20, 142)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 12)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "工法形式"
        '
        'Label46
        '
        Me.Label46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(20, 118)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "工種"
        '
        'Label45
        '
        Me.Label45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(20, 92)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 12)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "工事業種"
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(20, 68)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "工事分野"
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(20, 44)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "工事名称"
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(20, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "工事番号"
        '
        'fraKoujiMedia
        '
        Me.fraKoujiMedia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraKoujiMedia.Controls.Add(Me.cmbMedia)
        Me.fraKoujiMedia.Controls.Add(Me.koujitxtInput5)
        Me.fraKoujiMedia.Controls.Add(Me.koujitxtInput3)
        Me.fraKoujiMedia.Controls.Add(Me.koujitxtInput2)
        Me.fraKoujiMedia.Controls.Add(Me.Label48)
        Me.fraKoujiMedia.Controls.Add(Me.Label3)
        Me.fraKoujiMedia.Controls.Add(Me.Label51)
        Me.fraKoujiMedia.Controls.Add(Me.Label61)
        Me.fraKoujiMedia.Location = New System.Drawing.Point(14, 16)
        Me.fraKoujiMedia.Name = "fraKoujiMedia"
        Me.fraKoujiMedia.Size = New System.Drawing.Size(710, 127)
        Me.fraKoujiMedia.TabIndex = 0
        Me.fraKoujiMedia.TabStop = False
        Me.fraKoujiMedia.Text = "基礎情報"
        '
        'cmbMedia
        '
        Me.cmbMedia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMedia.BackColor = System.Drawing.Color.Yellow
        Me.cmbMedia.FormattingEnabled = True
        Me.cmbMedia.Location = New System.Drawing.Point(120, 67)
        Me.cmbMedia.Name = "cmbMedia"
        Me.cmbMedia.Size = New System.Drawing.Size(249, 20)
        Me.cmbMedia.TabIndex = 103
        Me.cmbMedia.Tag = "MediaKind"
        '
        'koujitxtInput5
        '
        Me.koujitxtInput5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput5.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput5.Location = New System.Drawing.Point(120, 92)
        Me.koujitxtInput5.MaxLength = 127
        Me.koujitxtInput5.Name = "koujitxtInput5"
        Me.koujitxtInput5.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput5.TabIndex = 104
        Me.koujitxtInput5.Tag = "MediaFormat"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput5, "JOLIET、UDF又はUDF2.6と記入する。")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput5, "JOLIET、UDF又はUDF2.6と記入する。")
        '
        'koujitxtInput3
        '
        Me.koujitxtInput3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput3.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput3.Location = New System.Drawing.Point(120, 42)
        Me.koujitxtInput3.MaxLength = 8
        Me.koujitxtInput3.Name = "koujitxtInput3"
        Me.koujitxtInput3.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput3.TabIndex = 102
        Me.koujitxtInput3.Tag = "MediaNum"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput3, "提出する媒体の総枚数を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput3, "提出する媒体の総枚数を記入する")
        '
        'koujitxtInput2
        '
        Me.koujitxtInput2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koujitxtInput2.BackColor = System.Drawing.Color.Yellow
        Me.koujitxtInput2.Location = New System.Drawing.Point(120, 17)
        Me.koujitxtInput2.MaxLength = 8
        Me.koujitxtInput2.Name = "koujitxtInput2"
        Me.koujitxtInput2.Size = New System.Drawing.Size(249, 19)
        Me.koujitxtInput2.TabIndex = 101
        Me.koujitxtInput2.Tag = "MediaNo"
        Me.ToolTip2.SetToolTip(Me.koujitxtInput2, "提出する電子媒体の通し番号を記入する")
        Me.ToolTip1.SetToolTip(Me.koujitxtInput2, "提出する電子媒体の通し番号を記入する")
        '
        'Label48
        '
        Me.Label48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(20, 95)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(89, 12)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "メディアフォーマット"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "メディア種別"
        '
        'Label51
        '
        Me.Label51.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Blue
        Me.Label51.Location = New System.Drawing.Point(20, 45)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(75, 12)
        Me.Label51.TabIndex = 1
        Me.Label51.Text = "メディア総枚数"
        '
        'Label61
        '
        Me.Label61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(20, 20)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(63, 12)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "メディア番号"
        '
        'tabBasicInf
        '
        Me.tabBasicInf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabBasicInf.Controls.Add(Me.TabPage1)
        Me.tabBasicInf.Controls.Add(Me.TabPage2)
        Me.tabBasicInf.Controls.Add(Me.TabPage3)
        Me.tabBasicInf.Controls.Add(Me.TabPage4)
        Me.tabBasicInf.Controls.Add(Me.TabPage5)
        Me.tabBasicInf.Controls.Add(Me.TabPage6)
        Me.tabBasicInf.Location = New System.Drawing.Point(289, 12)
        Me.tabBasicInf.Name = "tabBasicInf"
        Me.tabBasicInf.SelectedIndex = 0
        Me.tabBasicInf.Size = New System.Drawing.Size(746, 604)
        Me.tabBasicInf.TabIndex = 100
        Me.tabBasicInf.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.folderSize2)
        Me.TabPage5.Controls.Add(Me.reportlblSize0)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(738, 578)
        Me.TabPage5.TabIndex = 7
        Me.TabPage5.Text = "資料情報"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdRepMoveUp)
        Me.GroupBox1.Controls.Add(Me.cmdRepMoveDown)
        Me.GroupBox1.Controls.Add(Me.cmdRepIkkatsu)
        Me.GroupBox1.Controls.Add(Me.grdShiryoinfo)
        Me.GroupBox1.Controls.Add(Me.cmdRepDelete)
        Me.GroupBox1.Controls.Add(Me.cmdRepInsert)
        Me.GroupBox1.Controls.Add(Me.cmdRepCopy)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 545)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "資料情報"
        '
        'cmdRepMoveUp
        '
        Me.cmdRepMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRepMoveUp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRepMoveUp.Location = New System.Drawing.Point(270, 18)
        Me.cmdRepMoveUp.Name = "cmdRepMoveUp"
        Me.cmdRepMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.cmdRepMoveUp.TabIndex = 502
        Me.cmdRepMoveUp.Text = "行移動（上）"
        Me.cmdRepMoveUp.UseVisualStyleBackColor = True
        '
        'cmdRepMoveDown
        '
        Me.cmdRepMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRepMoveDown.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRepMoveDown.Location = New System.Drawing.Point(358, 18)
        Me.cmdRepMoveDown.Name = "cmdRepMoveDown"
        Me.cmdRepMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.cmdRepMoveDown.TabIndex = 503
        Me.cmdRepMoveDown.Text = "行移動（下）"
        Me.cmdRepMoveDown.UseVisualStyleBackColor = True
        '
        'cmdRepIkkatsu
        '
        Me.cmdRepIkkatsu.Location = New System.Drawing.Point(6, 18)
        Me.cmdRepIkkatsu.Name = "cmdRepIkkatsu"
        Me.cmdRepIkkatsu.Size = New System.Drawing.Size(90, 22)
        Me.cmdRepIkkatsu.TabIndex = 501
        Me.cmdRepIkkatsu.Text = "一括取得"
        Me.cmdRepIkkatsu.UseVisualStyleBackColor = True
        '
        'grdShiryoinfo
        '
        Me.grdShiryoinfo.AllowUserToAddRows = False
        Me.grdShiryoinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdShiryoinfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdShiryoinfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdShiryoinfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MaterialBKind, Me.MaterialSKind1, Me.MaterialSKind, Me.MaterialName, Me.CreateDate, Me.SubTitle, Me.Filename, Me.SoftName})
        Me.grdShiryoinfo.Location = New System.Drawing.Point(6, 46)
        Me.grdShiryoinfo.Name = "grdShiryoinfo"
        Me.grdShiryoinfo.RowTemplate.Height = 21
        Me.grdShiryoinfo.Size = New System.Drawing.Size(698, 480)
        Me.grdShiryoinfo.TabIndex = 507
        '
        'MaterialBKind
        '
        Me.MaterialBKind.DataPropertyName = "MaterialBKind"
        Me.MaterialBKind.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.MaterialBKind.DisplayStyleForCurrentCellOnly = True
        Me.MaterialBKind.HeaderText = "資料大分類"
        Me.MaterialBKind.Name = "MaterialBKind"
        Me.MaterialBKind.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MaterialBKind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.MaterialBKind.ToolTipText = "資料大分類を記入する"
        '
        'MaterialSKind1
        '
        Me.MaterialSKind1.DataPropertyName = "MaterialSKind"
        Me.MaterialSKind1.HeaderText = "資料小分類"
        Me.MaterialSKind1.MaxInputLength = 128
        Me.MaterialSKind1.Name = "MaterialSKind1"
        Me.MaterialSKind1.ToolTipText = "資料小分類を記入する"
        '
        'MaterialSKind
        '
        Me.MaterialSKind.DataPropertyName = "MaterialSKind"
        Me.MaterialSKind.DisplayStyleForCurrentCellOnly = True
        Me.MaterialSKind.HeaderText = "資料小分類"
        Me.MaterialSKind.Name = "MaterialSKind"
        Me.MaterialSKind.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MaterialSKind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.MaterialSKind.ToolTipText = "資料小分類を記入する"
        '
        'MaterialName
        '
        Me.MaterialName.DataPropertyName = "MaterialName"
        Me.MaterialName.HeaderText = "資料名称"
        Me.MaterialName.MaxInputLength = 128
        Me.MaterialName.Name = "MaterialName"
        Me.MaterialName.ToolTipText = "設計仕様書等に規定された資料名称を記入する"
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        Me.CreateDate.HeaderText = "資料作成日"
        Me.CreateDate.MaxInputLength = 10
        Me.CreateDate.Name = "CreateDate"
        Me.CreateDate.ToolTipText = "資料作成の年月日をCCYY-MM-DD方式で記入する"
        '
        'SubTitle
        '
        Me.SubTitle.DataPropertyName = "Subtitle"
        Me.SubTitle.HeaderText = "資料副題"
        Me.SubTitle.MaxInputLength = 128
        Me.SubTitle.Name = "SubTitle"
        Me.SubTitle.ToolTipText = "資料名が漠然としている場合は内容が分かる程度の副題を記入する"
        '
        'Filename
        '
        Me.Filename.DataPropertyName = "FileName"
        Me.Filename.HeaderText = "資料ファイル名"
        Me.Filename.MaxInputLength = 12
        Me.Filename.Name = "Filename"
        Me.Filename.ToolTipText = "資料ファイルのファイル名を、拡張子を含めて記入する"
        '
        'SoftName
        '
        Me.SoftName.DataPropertyName = "SoftName"
        Me.SoftName.HeaderText = "資料ファイル作成ソフトウェア"
        Me.SoftName.MaxInputLength = 128
        Me.SoftName.Name = "SoftName"
        Me.SoftName.ToolTipText = "資料ファイルを作成したソフトウェア名を、バージョンを含めて記入する"
        Me.SoftName.Width = 200
        '
        'cmdRepDelete
        '
        Me.cmdRepDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRepDelete.Location = New System.Drawing.Point(622, 18)
        Me.cmdRepDelete.Name = "cmdRepDelete"
        Me.cmdRepDelete.Size = New System.Drawing.Size(82, 22)
        Me.cmdRepDelete.TabIndex = 506
        Me.cmdRepDelete.Text = "行削除"
        Me.cmdRepDelete.UseVisualStyleBackColor = True
        '
        'cmdRepInsert
        '
        Me.cmdRepInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRepInsert.Location = New System.Drawing.Point(534, 18)
        Me.cmdRepInsert.Name = "cmdRepInsert"
        Me.cmdRepInsert.Size = New System.Drawing.Size(82, 22)
        Me.cmdRepInsert.TabIndex = 505
        Me.cmdRepInsert.Text = "行挿入"
        Me.cmdRepInsert.UseVisualStyleBackColor = True
        '
        'cmdRepCopy
        '
        Me.cmdRepCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRepCopy.Location = New System.Drawing.Point(446, 18)
        Me.cmdRepCopy.Name = "cmdRepCopy"
        Me.cmdRepCopy.Size = New System.Drawing.Size(82, 22)
        Me.cmdRepCopy.TabIndex = 504
        Me.cmdRepCopy.Text = "行複写"
        Me.cmdRepCopy.UseVisualStyleBackColor = True
        '
        'folderSize2
        '
        Me.folderSize2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.folderSize2.Location = New System.Drawing.Point(420, 3)
        Me.folderSize2.Name = "folderSize2"
        Me.folderSize2.Size = New System.Drawing.Size(160, 17)
        Me.folderSize2.TabIndex = 4
        Me.folderSize2.Text = "フォルダサイズ："
        Me.folderSize2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'reportlblSize0
        '
        Me.reportlblSize0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.reportlblSize0.Location = New System.Drawing.Point(580, 3)
        Me.reportlblSize0.Name = "reportlblSize0"
        Me.reportlblSize0.Size = New System.Drawing.Size(150, 17)
        Me.reportlblSize0.TabIndex = 3
        Me.reportlblSize0.Text = "合計サイズ："
        Me.reportlblSize0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(289, 622)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(117, 26)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "管理ファイル削除"
        Me.cmdDelete.UseVisualStyleBackColor = True
        Me.cmdDelete.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 684)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdRet)
        Me.Controls.Add(Me.cmdCheck)
        Me.Controls.Add(Me.cmdXmlFileDisplay)
        Me.Controls.Add(Me.cmdXmlFileSave)
        Me.Controls.Add(Me.cmdPDF2)
        Me.Controls.Add(Me.cmdPDF1)
        Me.Controls.Add(Me.tabBasicInf)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "frmMain"
        Me.ToolTip1.SetToolTip(Me, "図面情報の管理項目を入力する")
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.fraOther.ResumeLayout(False)
        Me.fraOther.PerformLayout()
        CType(Me.OrigrdReserved, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraOriginal.ResumeLayout(False)
        CType(Me.grdOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDispFileInf.ResumeLayout(False)
        Me.fraDispFileInf.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.fraShiryo.ResumeLayout(False)
        CType(Me.grdDrawinfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.fraYobi.ResumeLayout(False)
        CType(Me.grdReservedData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdKenchiku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraShisetu.ResumeLayout(False)
        CType(Me.grdShisetu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.gyomufraHacyu.ResumeLayout(False)
        Me.gyomufraHacyu.PerformLayout()
        Me.fraFreeMemo.ResumeLayout(False)
        Me.fraFreeMemo.PerformLayout()
        Me.fraGyomu.ResumeLayout(False)
        Me.fraGyomu.PerformLayout()
        Me.gyomufraMedia.ResumeLayout(False)
        Me.gyomufraMedia.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.fraKoujiHacyu.ResumeLayout(False)
        Me.fraKoujiHacyu.PerformLayout()
        Me.fraKoujiJyuchu.ResumeLayout(False)
        Me.fraKoujiJyuchu.PerformLayout()
        Me.fraKouji.ResumeLayout(False)
        Me.fraKouji.PerformLayout()
        Me.fraKoujiMedia.ResumeLayout(False)
        Me.fraKoujiMedia.PerformLayout()
        Me.tabBasicInf.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdShiryoinfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdRet As System.Windows.Forms.Button
    Friend WithEvents cmdCheck As System.Windows.Forms.Button
    Friend WithEvents cmdXmlFileDisplay As System.Windows.Forms.Button
    Friend WithEvents cmdXmlFileSave As System.Windows.Forms.Button
    Friend WithEvents cmdPDF2 As System.Windows.Forms.Button
    Friend WithEvents cmdPDF1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents folderSize1 As Label
    Friend WithEvents zumenlblSize1 As Label
    Friend WithEvents fraOther As Windows.Forms.GroupBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents zmentxtInput23 As Windows.Forms.TextBox
    Friend WithEvents lblJyuchuShaCommen As Windows.Forms.Label
    Friend WithEvents fraOriginal As Windows.Forms.GroupBox
    Friend WithEvents cmdOriDelete As Windows.Forms.Button
    Friend WithEvents cmdOriInsert As Windows.Forms.Button
    Friend WithEvents cmdOriCopy As Windows.Forms.Button
    Friend WithEvents fraDispFileInf As Windows.Forms.GroupBox
    Friend WithEvents zumenLabel5 As Windows.Forms.Label
    Friend WithEvents zumenLabel4 As Windows.Forms.Label
    Friend WithEvents cboFileName As Windows.Forms.ComboBox
    Friend WithEvents zuOrilblDrawInf9 As Windows.Forms.TextBox
    Friend WithEvents zuOrilblDrawInf8 As Windows.Forms.TextBox
    Friend WithEvents zumenLabel3 As Windows.Forms.Label
    Friend WithEvents zumenLabel10 As Windows.Forms.Label
    Friend WithEvents zumenLabel1 As Windows.Forms.Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents folderSize0 As Label
    Friend WithEvents zumenlblSize0 As Label
    Friend WithEvents fraShiryo As Windows.Forms.GroupBox
    Friend WithEvents cmdDrawDelete As Windows.Forms.Button
    Friend WithEvents cmdDrawInsert As Windows.Forms.Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents fraYobi As Windows.Forms.GroupBox
    Friend WithEvents cmdSYobiDelete As Windows.Forms.Button
    Friend WithEvents cmdSYobiInsert As Windows.Forms.Button
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents lblIndex As Windows.Forms.Label
    Friend WithEvents Label6_2 As Windows.Forms.Label
    Friend WithEvents cmdKenchikuDelete As Windows.Forms.Button
    Friend WithEvents cmdKenchikuInsert As Windows.Forms.Button
    Friend WithEvents grdKenchiku As Windows.Forms.DataGridView
    Friend WithEvents lblSize1 As Windows.Forms.Label
    Friend WithEvents fraShisetu As Windows.Forms.GroupBox
    Friend WithEvents cmdShisetuDelete As Windows.Forms.Button
    Friend WithEvents cmdShisetuInsert As Windows.Forms.Button
    Friend WithEvents grdShisetu As Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents KoujilblSize0 As Label
    Friend WithEvents fraKoujiHacyu As Windows.Forms.GroupBox
    Friend WithEvents cmdHachusha As Windows.Forms.Button
    Friend WithEvents koujitxtInput45 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput44 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents fraKoujiJyuchu As System.Windows.Forms.GroupBox
    Friend WithEvents koujitxtInput48 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput47 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents fraKouji As System.Windows.Forms.GroupBox
    Friend WithEvents cmdKouhou As System.Windows.Forms.Button
    Friend WithEvents cmdKoshu As System.Windows.Forms.Button
    Friend WithEvents cmdGyoushu As System.Windows.Forms.Button
    Friend WithEvents cmbKoji As System.Windows.Forms.ComboBox
    Friend WithEvents koujitxtInput42 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput39 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput38 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput37 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput36 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput34 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput33 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents fraKoujiMedia As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMedia As System.Windows.Forms.ComboBox
    Friend WithEvents koujitxtInput5 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput3 As System.Windows.Forms.TextBox
    Friend WithEvents koujitxtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents tabBasicInf As System.Windows.Forms.TabControl
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents koujiImDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents koujiImDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents gyomufraHacyu As System.Windows.Forms.GroupBox
    Friend WithEvents GyomucmdHachusha As System.Windows.Forms.Button
    Friend WithEvents gyomutxtInput26 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput25 As System.Windows.Forms.TextBox
    Friend WithEvents GyomuLabel21 As System.Windows.Forms.Label
    Friend WithEvents GyomuLabel20 As System.Windows.Forms.Label
    Friend WithEvents fraFreeMemo As System.Windows.Forms.GroupBox
    Friend WithEvents gyomutxtInput29 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput28 As System.Windows.Forms.TextBox
    Friend WithEvents GyomuLabel15 As System.Windows.Forms.Label
    Friend WithEvents Gyomulabel14 As System.Windows.Forms.Label
    Friend WithEvents fraGyomu As System.Windows.Forms.GroupBox
    Friend WithEvents ImDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdGyoshu As System.Windows.Forms.Button
    Friend WithEvents gyomutxtInput23 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput20 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput18 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput17 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents gyomufraMedia As System.Windows.Forms.GroupBox
    Friend WithEvents gyomuCmbMedia As System.Windows.Forms.ComboBox
    Friend WithEvents gyomutxtInput5 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput3 As System.Windows.Forms.TextBox
    Friend WithEvents gyomutxtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents GyomuLabel4 As System.Windows.Forms.Label
    Friend WithEvents GyomuLabel3 As System.Windows.Forms.Label
    Friend WithEvents GyomuLabel2 As System.Windows.Forms.Label
    Friend WithEvents GyomuLabel1 As System.Windows.Forms.Label
    Friend WithEvents ImDate2 As System.Windows.Forms.DateTimePicker
	Friend WithEvents gyomulblSize0 As System.Windows.Forms.Label
	Friend WithEvents cmdOriYobiDelete As System.Windows.Forms.Button
    Friend WithEvents cmdOriYobiInsert As System.Windows.Forms.Button
    Friend WithEvents grdReservedData As DataGridView                            'V4.2'
    Friend WithEvents OrigrdReserved As System.Windows.Forms.DataGridView
	Friend WithEvents grdOriginal As System.Windows.Forms.DataGridView
	Friend WithEvents grdDrawinfo As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdShiryoinfo As System.Windows.Forms.DataGridView
    Friend WithEvents cmdRepDelete As System.Windows.Forms.Button
    Friend WithEvents cmdRepInsert As System.Windows.Forms.Button
    Friend WithEvents cmdRepCopy As System.Windows.Forms.Button
    Friend WithEvents folderSize2 As System.Windows.Forms.Label
    Friend WithEvents reportlblSize0 As System.Windows.Forms.Label
    Friend WithEvents cmdRepMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdRepMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdRepIkkatsu As System.Windows.Forms.Button
    Friend WithEvents Filename1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents txtGyomuType As System.Windows.Forms.TextBox
    Friend WithEvents cmdDrawMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdDrawMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdDrawIkkatsu As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdShisetuMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdShisetuMoveDown As System.Windows.Forms.Button                            'V4.1.2
    Friend WithEvents cmdDrawCopy As System.Windows.Forms.Button                                   'V4.1.2
    Friend WithEvents cmdSYobiMoveUp As System.Windows.Forms.Button

End Class
