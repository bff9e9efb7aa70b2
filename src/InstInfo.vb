Imports System.Linq
Imports System.ComponentModel
''' <summary>
''' 施設情報クラス
''' </summary>
''' <remarks></remarks>
Public Class InstInfo
    Inherits NotifyPropertyChanged

    '施設識別コード
    Private _instCode As String = String.Empty
    '施設名称
    Private _instName As String = String.Empty
    '施設基準点緯度
    Private _instLati As String = String.Empty
    '施設基準点経度
    Private _instLong As String = String.Empty

    Property InstCode() As String
        Get
            Return _instCode
        End Get
        Set(ByVal value As String)
            ' The same trim-then-compare setter as in IndexDInfo, so changes of whitespace only
            ' raise no notification.
            If _instCode <> value.Trim() Then
                _instCode = value.Trim()
                OnPropertyChanged("InstCode")
            End If
        End Set
    End Property

    Property InstName() As String
        Get
            Return _instName
        End Get
        Set(ByVal value As String)
            If _instName <> value.Trim() Then
                _instName = value.Trim()
                OnPropertyChanged("InstName")
            End If
        End Set
    End Property

    Property InstLati() As String
        Get
            Return _instLati
        End Get
        Set(ByVal value As String)
            If _instLati <> value.Trim() Then
                _instLati = value.Trim()
                OnPropertyChanged("InstLati")
            End If
        End Set
    End Property

    Property InstLong() As String
        Get
            Return _instLong
        End Get
        Set(ByVal value As String)
            If _instLong <> value.Trim() Then
                _instLong = value.Trim()
                OnPropertyChanged("InstLong")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Created empty by the constructor. IndexDInfo.Validate reads its first element when it forces
    ''' structure checks.
    ''' </summary>
    Public Property BuildData() As BindingListExt(Of BuildInfo)

    ''' <summary>
    ''' True if any of the four fields is non-empty. Validate uses it to skip blank facility rows.
    ''' </summary>
    Public ReadOnly Property HasValues() As Boolean
        Get
            Dim temp As String
            temp = _instCode + _instName + _instLati + _instLong
            Return (temp <> String.Empty)
        End Get
    End Property

    ''' <summary>
    ''' Shared by every InstInfo and built on first construction, so chgKikan changes the InstCode
    ''' definition for all instances at once.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    Private _errNumber As New Dictionary(Of String, Short)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Each instance gets its own structure list before the shared-table check.
        BuildData = New BindingListExt(Of BuildInfo)

        ' Skips the rebuild, because adding the keys again would throw.
        If IsNothing(_datainfos) = False Then GoTo skip1

        _datainfos = New Dictionary(Of String, DataInfo)
        '施設情報
        _datainfos.Add("InstCode", New DataInfo("施設識別コード", 2, 8, DataInfo.enmRequirement.reqMust, -1, "施設情報", "施設情報", -1, String.Empty))
        _datainfos.Add("InstName", New DataInfo("施設名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, "施設情報", "施設情報", -1, String.Empty))
        _datainfos.Add("InstLati", New DataInfo("施設基準点緯度", 2, 9, DataInfo.enmRequirement.reqMust, -1, "施設情報", "施設情報", -1, String.Empty))
        _datainfos.Add("InstLong", New DataInfo("施設基準点経度", 2, 10, DataInfo.enmRequirement.reqMust, -1, "施設情報", "施設情報", -1, String.Empty))

skip1:

        For Each key In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next
    End Sub

    ''' <summary>
    ''' ディープコピー
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As InstInfo
        Dim newObj As InstInfo
        newObj = DirectCast(MemberwiseClone, InstInfo) '自身の複製を代入
        ' Copies the error codes so the clone validates independently. BuildData is then rebuilt
        ' from clones of each BuildInfo, while the strings stay shared as immutable values.
        newObj._errNumber = New Dictionary(Of String, Short)(_errNumber)

        Dim newBuildData As BindingListExt(Of BuildInfo)
        newBuildData = New BindingListExt(Of BuildInfo)
        For iLoop As Integer = 0 To newObj.BuildData.Count - 1 Step 1
            newBuildData.Add(newObj.BuildData(iLoop).Clone)
        Next
        newObj.BuildData = newBuildData

        Return newObj
    End Function

    ''' <summary>
    ''' 該当データクラスのチェック
    ''' </summary>
    ''' <param name="info">操作対象ディレクトリ情報</param>
    ''' <returns>[True]データクラス正常　[False]データクラス異常</returns>
    ''' <remarks></remarks>
    Public Function Validate(ByVal info As FileInfo, ByRef chkRlt As CheckResult, Optional ByVal noDataErr As Boolean = False) As Boolean

        Dim isValid As Boolean = True
        Dim retVal As Short

        ' A blank row is not an error unless the caller passes noDataErr True. Otherwise its codes
        ' are reset to 0 and True is returned without touching chkRlt. IndexDInfo passes True when
        ' no facility has been entered, so the first row's required fields are reported.
        If Not noDataErr AndAlso Not Me.HasValues() Then
            With _errNumber
                For i As Integer = 0 To .Count - 1
                    .Item(.Keys(i)) = 0
                Next
            End With
            Return True
        End If

        For Each key As String In _datainfos.Keys
            Dim val As String = ""

            Select Case key

                Case "InstCode"
                    val = Me.InstCode.Trim()
                Case "InstName"
                    val = Me.InstName.Trim()
                Case "InstLati"
                    val = Me.InstLati.Trim()
                Case "InstLong"
                    val = Me.InstLong.Trim()

            End Select

            '桁数チェック
            retVal = Validation.CheckValue(val, _datainfos(key))

            ' Latitude and longitude ranges are checked only after the length check passes, and
            ' only for non-empty text. A range result therefore replaces VAL_NO_ERROR but never
            ' overrides a length error.
            If retVal = ComData.VAL_NO_ERROR Then

                Select Case key

                    Case "InstLati"
                        If val.Trim <> String.Empty Then
                            retVal = Validation.chkLatitude(val)
                        End If
                    Case "InstLong"
                        If val.Trim <> String.Empty Then
                            retVal = Validation.chkLongitude(val)
                        End If

                End Select
            End If

            If retVal <> ComData.VAL_NO_ERROR Then
                isValid = False
            End If

            ' NonWrite, NotUsedChar and OverLength codes are tallied into chkRlt. Any other
            ' non-zero code marks the row invalid and is recorded, but adds to no counter here.
            Select Case retVal
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
                Case ComData.VAL_NOTFOUND_ERROR
                Case ComData.VAL_NO_ERROR
                    '正常
                    If key = "FileName" Then
                        'ファイル存在チェック
                        Dim filePath As String = IO.Path.Combine(info.RootPath, info.OriginalFileFolderName, val)
                        If IO.File.Exists(filePath) = False Then
                            retVal = ComData.VAL_NOTFOUND_ERROR
                            chkRlt.NotFoundFileCount += 1
                        End If
                    End If
            End Select

            ' The code is recorded per key for GetErrorNumber and GetErrorInfo, including a pass
            ' that clears an earlier error.
            _errNumber(key) = retVal

        Next

        Return isValid
    End Function

    ''' <summary>
    ''' kikan is compared with enmKikan.Eizen. Eizen passes 8 to setSize, which matches InstCode's
    ''' initial table value, and anything else passes 127. Because the table is shared, this changes
    ''' how InstCode is validated for every instance.
    ''' </summary>
    Public Sub chgKikan(ByVal kikan As Integer)
        If kikan = ComData.enmKikan.Eizen Then
            _datainfos.Item("InstCode").setSize(8)
        Else
            _datainfos.Item("InstCode").setSize(127)
        End If
    End Sub

    ''' <summary>
    ''' Throws KeyNotFoundException for names outside the four table keys.
    ''' </summary>
    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        Return _errNumber(name)
    End Function

    ''' <summary>
    ''' 該当データのエラー情報を取得
    ''' </summary>
    ''' <returns>エラー情報配列</returns>
    ''' <remarks></remarks>
    Public Function GetErrorInfo(ByVal rowNum As Integer) As ArrayList
        ' Works like IndexDInfo.GetErrorInfo, but appends rowNum as a fifth field so the caller
        ' can point at the failing row. For example, an error on row 2 yields an entry ending in
        ' ",2".
        Dim errInfo As New ArrayList
        For Each key As String In _datainfos.Keys
            Dim num As Short = _errNumber(key)
            If num <> ComData.VAL_NO_ERROR Then
                errInfo.Add(String.Join(",", {num, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name, rowNum.ToString}))
            End If
        Next

        Return errInfo
    End Function

End Class
