' Builds the start-up menu for one data folder and hands off to frmMain. Each constructor sets the
' two choice buttons and two option pairs from the mode and from what is already in the folder.
' cmdEizen and cmdKenchiku each build frmMain for their own category, show it owned by this form's
' owner, and close this menu. When the menu closes without that hand-off, FormClosing shows the
' owner again, so Owner must be set before the menu is shown.
Option Strict On

Public Class frmMenu
    ''' <summary>
    ''' Set to True by the constructor that receives preloaded data and to False by the one that
    ''' takes only a path.
    ''' </summary>
    Private _multiChecked As Boolean = False
    ''' <summary>
    ''' This and the next two fields are filled only by the first constructor and are Nothing
    ''' otherwise; cmdEizen_Click passes them to frmMain when frmStart.MultiChecked is set.
    ''' </summary>
    Private _reportData As Dictionary(Of String, Report)
    Private _drawingData As Drawing
    Private _constData As IndexC
    Private _gyomuData As IndexD
    ''' <summary>
    ''' Set just before a successful hand-off to frmMain, so FormClosing does not show the owner
    ''' again while frmMain takes its place.
    ''' </summary>
    Private _closeByCode As Boolean = False

    Private _mode As ComData.enmMode
    Private _datapath As String

    ''' <summary>
    ''' Takes data already loaded by the caller. The control setup is the same as in the path-only
    ''' constructor, and any exception is shown as a message, leaving the form half set up.
    ''' </summary>
    Public Sub New(ByVal dataPath As String, ByVal mode As ComData.enmMode,
                   ByVal cons As IndexC, ByVal gyou As IndexD, ByVal draw As Drawing, ByVal repo As Dictionary(Of String, Report))
        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        Me.InitializeComponent()

        Try
            ' APPタイトル挿入
            Me.Text = Utility.GetAppTitle()
            _datapath = dataPath
            _mode = mode
            _multiChecked = True
            _constData = cons
            _gyomuData = gyou
            _drawingData = draw
            _reportData = repo
            ' A new data set has no files yet, so both buttons are enabled and both pairs default
            ' to the unchecked-first options (OptMitekiyou, OptNasi) while staying editable.
            If mode = ComData.enmMode.Create Then
                Me.cmdEizen.Enabled = True
                Me.cmdKenchiku.Enabled = True
                Me.OptTekiyou.Enabled = True
                Me.OptMitekiyou.Enabled = True
                Me.OptTekiyou.Checked = False
                Me.OptMitekiyou.Checked = True
                Me.OptAri.Enabled = True
                Me.OptNasi.Enabled = True
                Me.OptAri.Checked = False
                Me.OptNasi.Checked = True
            Else
                ' Outside Create mode, a button is enabled only if its index file exists in the
                ' folder, so a folder with neither file leaves both buttons in their designer
                ' state.
                If IO.File.Exists(IO.Path.Combine(dataPath, "INDEX_C.XML")) = True Then
                    Me.cmdEizen.Enabled = True
                    Me.ActiveControl = Me.cmdEizen
                End If
                If IO.File.Exists(System.IO.Path.Combine(dataPath, "INDEX_D.XML")) = True Then
                    Me.cmdKenchiku.Enabled = True
                    ' If both files exist, this later assignment wins and focus starts on
                    ' cmdKenchiku.
                    Me.ActiveControl = Me.cmdKenchiku
                End If

                ' An existing ICON folder fixes the choice to OptTekiyou and locks the pair so it
                ' cannot be undone.
                If IO.Directory.Exists(IO.Path.Combine(dataPath, "ICON")) = True Then
                    Me.OptTekiyou.Checked = True
                    Me.OptMitekiyou.Checked = False
                    Me.OptTekiyou.Enabled = False
                    Me.OptMitekiyou.Enabled = False
                Else
                    Me.OptTekiyou.Checked = False
                    Me.OptMitekiyou.Checked = True
                    ' With no ICON folder, the pair is editable only in Edit mode and locked in
                    ' Check mode. Any other mode keeps the designer's Enabled setting.
                    If mode = ComData.enmMode.Edit Then
                        Me.OptTekiyou.Enabled = True
                        Me.OptMitekiyou.Enabled = True
                    ElseIf mode = ComData.enmMode.Check Then
                        Me.OptTekiyou.Enabled = False
                        Me.OptMitekiyou.Enabled = False
                    End If
                End If

                ' The BORING folder decides OptAri/OptNasi by the same rule as ICON decides
                ' OptTekiyou/OptMitekiyou.
                If IO.Directory.Exists(IO.Path.Combine(dataPath, "BORING")) = True Then
                    Me.OptAri.Checked = True
                    Me.OptNasi.Checked = False
                    Me.OptAri.Enabled = False
                    Me.OptNasi.Enabled = False
                Else
                    Me.OptAri.Checked = False
                    Me.OptNasi.Checked = True
                    If mode = ComData.enmMode.Edit Then
                        Me.OptAri.Enabled = True
                        Me.OptNasi.Enabled = True
                    ElseIf mode = ComData.enmMode.Check Then
                        Me.OptAri.Enabled = False
                        Me.OptNasi.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/New", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Path-only variant: the same control setup, but the data fields stay Nothing and frmMain is
    ''' expected to load its own data.
    ''' </summary>
    Public Sub New(ByVal dataPath As String, ByVal mode As ComData.enmMode)
        ' この呼び出しは、デザイナで必要です。
        Call Me.InitializeComponent()

        Try
            ' APPタイトル挿入
            Me.Text = Utility.GetAppTitle()
            _datapath = dataPath
            _mode = mode
            _multiChecked = False
            If mode = ComData.enmMode.Create Then
                Me.cmdEizen.Enabled = True
                Me.cmdKenchiku.Enabled = True
                Me.OptTekiyou.Enabled = True
                Me.OptMitekiyou.Enabled = True
                Me.OptTekiyou.Checked = False
                Me.OptMitekiyou.Checked = True
                Me.OptAri.Enabled = True
                Me.OptNasi.Enabled = True
                Me.OptAri.Checked = False
                Me.OptNasi.Checked = True
            Else

                If IO.File.Exists(IO.Path.Combine(dataPath, "INDEX_C.XML")) = True Then
                    Me.cmdEizen.Enabled = True
                    Me.ActiveControl = Me.cmdEizen
                End If

                If IO.File.Exists(System.IO.Path.Combine(dataPath, "INDEX_D.XML")) = True Then
                    Me.cmdKenchiku.Enabled = True
                    Me.ActiveControl = Me.cmdKenchiku
                End If

                If IO.Directory.Exists(IO.Path.Combine(dataPath, "ICON")) = True Then
                    Me.OptTekiyou.Checked = True
                    Me.OptMitekiyou.Checked = False
                    Me.OptTekiyou.Enabled = False
                    Me.OptMitekiyou.Enabled = False
                Else
                    Me.OptTekiyou.Checked = False
                    Me.OptMitekiyou.Checked = True
                    If mode = ComData.enmMode.Edit Then
                        Me.OptTekiyou.Enabled = True
                        Me.OptMitekiyou.Enabled = True
                    ElseIf mode = ComData.enmMode.Check Then
                        Me.OptTekiyou.Enabled = False
                        Me.OptMitekiyou.Enabled = False
                    End If
                End If

                If IO.Directory.Exists(IO.Path.Combine(dataPath, "BORING")) = True Then
                    Me.OptAri.Checked = True
                    Me.OptNasi.Checked = False
                    Me.OptAri.Enabled = False
                    Me.OptNasi.Enabled = False
                Else
                    Me.OptAri.Checked = False
                    Me.OptNasi.Checked = True
                    If mode = ComData.enmMode.Edit Then
                        Me.OptAri.Enabled = True
                        Me.OptNasi.Enabled = True
                    ElseIf mode = ComData.enmMode.Check Then
                        Me.OptAri.Enabled = False
                        Me.OptNasi.Enabled = False
                    End If
                End If
            End If

        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/New", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns enmKikan.Eizen only when OptHachu1 is checked; any other state of the option group
    ''' gives NotEizen.
    ''' </summary>
    Public ReadOnly Property HachuKikan() As Integer
        Get
            If OptHachu1.Checked Then
                Return ComData.enmKikan.Eizen
            Else
                Return ComData.enmKikan.NotEizen
            End If
        End Get
    End Property

    Public ReadOnly Property Datapath() As String
        Get
            Return _datapath
        End Get
    End Property

    ''' <summary>
    ''' Shows the owner and then closes. Because _closeByCode is still False, FormClosing shows and
    ''' activates the owner as well.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.Owner.Show()
            Me.Close()
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdCancel_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every close, including a close by the user. It restores the owner only when no
    ''' frmMain has replaced this menu.
    ''' </summary>
    Private Sub frmMenu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If _closeByCode Then Exit Sub

            Me.Owner.Show()
            Me.Owner.Activate()
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdCancel_Click", ex)
        End Try
    End Sub

    Private Sub cmdEizen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEizen.Click
        Try
            ' Stores the chosen folder in the application settings before frmMain is built.
            My.Settings("DataPath") = _datapath

            Cursor.Current = Cursors.WaitCursor

            Dim frmMain As frmMain
            ' Chooses the constructor by frmStart.MultiChecked, not by this form's _multiChecked.
            ' The preloaded data is forwarded from this form's own fields.
            If frmStart.MultiChecked Then
                frmMain = New frmMain(ComData.EIZEN, Me.HachuKikan, _datapath, _mode, Me.OptTekiyou.Checked, Me.OptAri.Checked, _constData, _gyomuData, _drawingData, _reportData)
            Else
                frmMain = New frmMain(ComData.EIZEN, Me.HachuKikan, _datapath, _mode, Me.OptTekiyou.Checked, Me.OptAri.Checked)
            End If

            ' After frmMain is built, each pair whose first option is checked is locked, matching
            ' the state the constructor gives a folder that already has ICON or BORING.
            If OptTekiyou.Checked Then
                OptTekiyou.Enabled = False
                OptMitekiyou.Enabled = False
            End If

            If OptAri.Checked Then
                OptAri.Enabled = False
                OptNasi.Enabled = False
            End If

            ' frmMain is shown only if its DialogResult is not Cancel right after construction.
            ' Otherwise this menu stays open and frmMain is never shown.
            If frmMain.DialogResult <> DialogResult.Cancel Then
                frmMain.Show(Me.Owner)
                _closeByCode = True
                Me.Close()
            End If
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdEizen_Click", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub cmdKenchiku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKenchiku.Click
        Try
            My.Settings("DataPath") = _datapath

            Cursor.Current = Cursors.WaitCursor

            Dim frmMain As frmMain
            ' CType throws if the owner is not a frmStart; the catch below reports it and the menu
            ' stays open.
            Dim parent As frmStart = CType(Me.Owner, frmStart)
            ' Unlike cmdEizen_Click, this takes the preloaded data from the owner's properties
            ' instead of this form's fields, and it does not lock the option pairs.
            If frmStart.MultiChecked Then
                frmMain = New frmMain(ComData.KENCHIKU, Me.HachuKikan, _datapath, _mode, Me.OptTekiyou.Checked, Me.OptAri.Checked,
                                      parent.Construction, parent.Gyoumu, parent.Draw, parent.Report)
            Else
                frmMain = New frmMain(ComData.KENCHIKU, Me.HachuKikan, _datapath, _mode, Me.OptTekiyou.Checked, Me.OptAri.Checked)
            End If

            ' The same Cancel check as in cmdEizen_Click decides whether the hand-off happens.
            If frmMain.DialogResult <> DialogResult.Cancel Then
                Call frmMain.Show(Me.Owner)
                _closeByCode = True
                Call Me.Close()
            End If
        Catch ex As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/cmdKenchiku_Click", ex)
        Finally
            ' Restores the cursor whether frmMain was shown, skipped or failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Has no body; all setup is done in the constructors.
    ''' </summary>
    Private Sub frmMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Has no body; OptAri is read only when a category button is clicked.
    ''' </summary>
    Private Sub OptAri_CheckedChanged(sender As Object, e As EventArgs) Handles OptAri.CheckedChanged

    End Sub
End Class
