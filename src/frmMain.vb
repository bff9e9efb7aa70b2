' Declares the designer-generated part of the frmMain Windows Forms window. It holds the form's
' buttons, labels and DataGridView column fields, two fixed paths for HTML error output, and
' private state fields. These include report, drawing and parameter data, tab-page management,
' tree selection and display flags. Because the class is Partial, every field here belongs to the
' same frmMain type as any other Partial frmMain declaration.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any method with a Handles clause naming one of these buttons is
    ''' attached automatically whenever the field is assigned. Each Up/Down button is a separate
    ''' control and needs its own handler binding.
    ''' </summary>
    Friend WithEvents cmdSYobiMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdKenchikuMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdKenchikuMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdOriYobiMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdOriYobiMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdOriMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdOriMoveDown As System.Windows.Forms.Button
    ''' <summary>
    ''' Grid columns are WithEvents fields too. Being Friend, they can be reached from any code in
    ''' the same assembly, not only from this form.
    ''' </summary>
    Friend WithEvents BuildCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BuildName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BuildPlace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BuildLati As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BuildLong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelKoujiImDate2 As System.Windows.Forms.Label
    Friend WithEvents LabelKoujiImDate1 As System.Windows.Forms.Label
    Friend WithEvents Other As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ComboBox columns let a cell's value be chosen from a drop-down list of items, unlike the
    ''' text-box columns around them.
    ''' </summary>
    Friend WithEvents DrawKind As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DrawFloor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawScale As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DrawInstCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawBuildCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrawConstKind As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DrawExist As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DrawFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaterialBKind As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents MaterialSKind1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaterialSKind As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents MaterialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftName As System.Windows.Forms.DataGridViewTextBoxColumn

    ' エラーテンプレートファイルパス
    Const ERROR_TEMPLATE_PATH As String = "template\error_template.htm"

    ' エラー出力ファイルパス
    Const ERROR_OUTPUT_PATH As String = "template\error.htm"

    ''' <summary>
    ''' タブページ管理クラス
    ''' </summary>
    Private _tabPageManager As TabPageManager

    ''' <summary>
    ''' ツリーの選択インデックス
    ''' </summary>
    Private _selectedNodeIndex As Short
    ''' <summary>
    ''' Boolean fields start as False and stay so until code assigns them.
    ''' </summary>
    Private _isKoji As Boolean
    ''' <summary>
    ''' Until assigned, this holds the enmMode value whose underlying number is 0.
    ''' </summary>
    Private _mode As ComData.enmMode

    ''' <summary>
    ''' アイコン表示フラグ
    ''' </summary>
    Private _icon As Boolean

    ''' <summary>
    ''' ボーリング柱状図から呼び出しフラグ
    ''' </summary>
    Private _boring As Boolean

    ''' <summary>
    ''' 報告書ファイル名とデータ
    ''' </summary>
    Private _reportData As System.Collections.Generic.Dictionary(Of String, Report)

    ''' <summary>
    ''' 図面データ保有
    ''' </summary>
    Private _drawingData As Drawing

    ''' <summary>
    ''' パラメータ管理（インデックスC）データ保有
    ''' </summary>
    Private _constData As IndexC

    ''' <summary>
    ''' パラメータ管理（インデックスD）データ保有
    ''' </summary>
    Private _gyomuData As IndexD

    Private _kikan As Integer

    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update controls
    ''' directly. It only ticks after Start is called or Enabled is set to True.
    ''' </summary>
    Private _timer As System.Windows.Forms.Timer

End Class
