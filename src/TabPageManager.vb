' Hides and shows pages of a TabControl while keeping their first order. The constructor records
' each page present at that time as visible. ChangeTabPageVisible flips one flag, then rebuilds
' the control's pages from that record.
Imports System.Windows.Forms

Public Class TabPageManager
    Private Class TabPageInfo

        Public TabPage As TabPage
        Public Visible As Boolean

        Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
            TabPage = page
            Visible = v
        End Sub
    End Class
#Region "定数宣言"
#End Region

#Region "メンバー変数宣言"
    Dim _tabPageInfos As TabPageInfo() = Nothing
    Dim _tabControl As TabControl = Nothing
#End Region

#Region "コンストラクタ/デストラクタ処理"
    Public Sub New(ByVal crl As TabControl)
        _tabControl = crl
        ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
        Dim i As Integer
        For i = 0 To _tabControl.TabPages.Count - 1
            _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
        Next
    End Sub
#End Region

#Region "外部インターフェイス"
    ''' <summary>
    ''' index is the page's position at construction, not in the current TabPages. An unchanged flag
    ''' returns before the rebuild. The rebuild drops any page added to the control later.
    ''' </summary>
    Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
        If _tabPageInfos(index).Visible = v Then Return
        _tabPageInfos(index).Visible = v

        _tabControl.SuspendLayout()
        _tabControl.TabPages.Clear()
        Dim i As Integer
        For i = 0 To _tabPageInfos.Length - 1
            If _tabPageInfos(i).Visible Then
                _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
            End If
        Next
        _tabControl.ResumeLayout()
    End Sub
#End Region


End Class
