Partial Class frmMain
	Inherits System.Windows.Forms.Form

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
