''' <summary>
''' Holds one original-file entry, a file name and the name of the software that created it, with
''' change notification and per-field validation. A shared table of two DataInfo rules, built by the
''' first constructor call, defines the fields. Each instance keeps one error code per rule key,
''' reset to no-error by the constructor and by Clone. Validate fills these codes and adds to a
''' CheckResult, and GetErrorNumber and GetErrorInfo read them, so they reflect the last Validate
''' call.
''' </summary>
Public Class OriginalInfo
    Inherits NotifyPropertyChanged

    Private _fileName As String = String.Empty
    Private _softName As String = String.Empty
    ''' <summary>
    ''' Keyed like _datainfos ("FileName", "SoftName"); each value is a ComData check code.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    Public Property FileName() As String
        Set(ByVal value As String)
            ' The value must not be Nothing, because Trim is called on it. The change notification
            ' is raised after the new value is stored.
            If Me._fileName <> value.Trim Then
                Me._fileName = value.Trim
                OnPropertyChanged("FileName")
            End If
        End Set
        Get
            Return _fileName
        End Get
    End Property
    Public Property SoftName() As String
        Set(ByVal value As String)
            ' As with FileName, a Nothing value fails on Trim, and notification fires only when
            ' the trimmed value differs.
            If Me._softName <> value.Trim Then
                Me._softName = value.Trim
                OnPropertyChanged("SoftName")
            End If
        End Set
        Get
            Return Me._softName
        End Get
    End Property

    ''' <summary>
    ''' The concatenation is empty only when both fields are empty, so this is True if either one
    ''' holds text.
    ''' </summary>
    Public ReadOnly Property HasValues() As Boolean
        Get
            Dim val As String = Me._fileName + Me._softName
            Return (val <> String.Empty)
        End Get
    End Property

    ''' <summary>
    ''' Shared by all instances and filled once; every instance's error codes are keyed from it.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    Public Sub New()
        If IsNothing(_datainfos) Then
            _datainfos = New Dictionary(Of String, DataInfo)()
            'Name                           "PARAMETER NAME "
            'Type                           "VALUE TPYE "
            'Size                           "MAX SIZE "
            'Require                        "M/C/O/R"
            'Parent                         "この内容を含むリスト番号"
            'Tab                            "タブ"
            'Category                       "大分類"
            'Row                            "セル位置"
            'BiKou                          "備考欄"
            _datainfos.Add("FileName", New DataInfo(
                           "資料オリジナルファイル名",        'パラメータ名
                           DataInfo.VAL_CHARCHK_SLAN,
                           32,                         'バイト数
                           DataInfo.enmRequirement.reqConditional,
                           -1,
                           "図面オリジナル情報",
                           "図面オリジナルファイル情報",
                           -1,
                           ""))
            _datainfos.Add("SoftName", New DataInfo(
                           "資料オリジナルファイル作成ソフトウェア名",        'パラメータ名
                           DataInfo.VAL_CHARCHK_MSAN,
                           128,                         'バイト数
                           DataInfo.enmRequirement.reqConditional,
                           -1,
                           "図面オリジナル情報",
                           "図面オリジナルファイル情報",
                           -1,
                           ""))
        End If

        ' One entry per rule key, so later lookups by "FileName" or "SoftName" find a key.
        For Each ky As String In _datainfos.Keys
            _errNumber.Add(ky, ComData.VAL_NO_ERROR)
        Next

        ' Both fields already start empty, so these assignments raise no PropertyChanged.
        Me.FileName = String.Empty
        Me.SoftName = String.Empty

    End Sub

    Public Function Clone() As OriginalInfo
        ' MemberwiseClone would leave the clone sharing _errNumber, so it gets a new all-OK
        ' dictionary; a clone carries no error state.
        Dim rtn As OriginalInfo = Me.MemberwiseClone()

        rtn._errNumber = New Dictionary(Of String, Short)
        For Each ky As String In _datainfos.Keys
            rtn._errNumber.Add(ky, ComData.VAL_NO_ERROR)
        Next
        Return rtn
    End Function

    Public Function Validate(ByVal info As FileInfo, ByRef chkRlt As CheckResult,
                             Optional ByVal fileNamesOrg As Dictionary(Of String, Short) = Nothing) As Boolean
        Dim rtn As Boolean = True
        For Each ky As String In _datainfos.Keys
            Dim num As Short
            Dim val As String = ""
            Select Case ky
                Case "FileName"
                    val = Me.FileName.Trim
                Case "SoftName"
                    val = Me.SoftName.Trim
                ' Any other key is checked as an empty string.
                Case Else
            End Select
            num = Validation.CheckValue(val, _datainfos(ky))

            If num <> ComData.VAL_NO_ERROR Then rtn = False

            Select Case num
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
                Case ComData.VAL_NO_ERROR
                    ' A file is looked up only when the name passed the format check and is not
                    ' empty.
                    If ky = "FileName" AndAlso Not val = String.Empty Then
                        If frmStart.MultiChecked Then
                            ' In multi-check mode the name must be a key of fileNamesOrg, so the
                            ' caller must supply that dictionary whenever frmStart.MultiChecked is
                            ' True.
                            If Not fileNamesOrg.ContainsKey(val) Then
                                num = ComData.VAL_NOTFOUND_ERROR
                                chkRlt.NotFoundFileCount += 1
                            End If
                        Else
                            ' For example, root "R", folder "ORG" and name "a.pdf" combine to
                            ' "R\ORG\a.pdf".
                            Dim path As String = System.IO.Path.Combine(info.RootPath,
                                                                        info.OriginalFileFolderName,
                                                                        val)
                            If Not System.IO.File.Exists(path) Then
                                num = ComData.VAL_NOTFOUND_ERROR
                                chkRlt.NotFoundFileCount += 1
                            End If
                        End If
                    End If
                Case Else
            End Select

            ' Overwrites the code from any earlier call, including a not-found code that was set
            ' above.
            _errNumber(ky) = num
        Next

        Return rtn
    End Function

    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        ' Any name other than the two rule keys raises KeyNotFoundException.
        Return _errNumber(name)
    End Function

    ''' <summary>
    ''' Builds one comma-joined line per failing field: code, tab, category, field name, the
    ''' caller's row and the selected file label. For example, a missing file at row 3 gives
    ''' "4,図面オリジナル情報,図面オリジナルファイル情報,資料オリジナルファイル名,3,選択ファイル名：…".
    ''' </summary>
    Public Function GetErrorInfo(ByVal rowNum As Integer, ByVal filename As String) As ArrayList
        Dim rtn As New ArrayList
        Dim num As Short
        For Each ky As String In _datainfos.Keys
            num = _errNumber(ky)
            If num <> ComData.VAL_NO_ERROR Then
                rtn.Add(String.Join(",", {num,
                                          _datainfos(ky).Tab,
                                          _datainfos(ky).Category,
                                          _datainfos(ky).Name,
                                          rowNum.ToString(),
                                          "選択ファイル名：" & filename}))
            End If
        Next
        Return rtn
    End Function

End Class
