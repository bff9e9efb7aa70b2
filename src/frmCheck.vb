''' <summary>
''' Fills a check summary dialog from a CheckResult and tells the caller which button closed it. The
''' overloaded ShowDialog writes the counts into text boxes, enables the error button only when
''' ErrorCount is nonzero, then shows the form modally; both buttons set DialogResult to OK, so
''' afterwards the caller reads Flag, True after the error button and False after the return button.
''' </summary>
Public Class frmCheck
    Private _flag As Boolean = False
    Public Property Flag() As Boolean
        Get
            Return _flag
        End Get
        Set(ByVal value As Boolean)
            _flag = value
        End Set
    End Property

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal result As CheckResult) As DialogResult
        With result
            Text11.Text = .NonWriteCount
            Text12.Text = .NotUsedCharCount
            Text13.Text = .OverLengthCount

            ' Adds one when ExistsKanriFile is false, so 2 missing files and no such file show 3.
            Text14.Text = .NotFoundFileCount + If(.ExistsKanriFile, 0, 1)
            ' Shows 1 when the layer list is missing and 0 when it exists.
            TextLayerList.Text = If(.ExistsLayerList, 0, 1)
            If result.ErrorCount = 0 Then
                lblcheckrlt.Text = "エラーはありません"
                CmdShowErr.Enabled = False
            Else
                lblcheckrlt.Text = String.Empty
                CmdShowErr.Enabled = True
            End If
        End With
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub CmdRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRet.Click
        Try
            _flag = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch oExcept As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/CmdRet_Click", oExcept)
        End Try
    End Sub

    Private Sub CmdShowErr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdShowErr.Click
        Try
            _flag = True
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch oExcept As Exception
            Utility.ShowExceptionErrMsg(Me.Name & "/CmdShowErr_Click", oExcept)
        End Try
    End Sub

 End Class
