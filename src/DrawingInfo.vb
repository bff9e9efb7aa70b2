' Holds one drawing's eleven text attributes, raising change notifications as they are set,
' together with its list of original-file entries and its other-menu info. A shared table of field
' rules, built by the first instance, drives both Validate and GetErrorInfo and keys each
' instance's map of error codes. Validate checks each field against its rule, tallies failures
' into the caller's CheckResult, records each field's code, and then validates the original
' entries and the other info. GetErrorInfo reads the recorded codes afterward, so it reflects the
' latest Validate call.
Option Explicit On

''' <summary>
''' 図面情報クラス
''' </summary>
Public Class DrawingInfo
    Inherits NotifyPropertyChanged

    Private _drawName As String = String.Empty          ' 図面名称
    Private _drawKind As String = String.Empty          ' 図面種類
    Private _drawFloor As String = String.Empty         ' 階数
    Private _drawNum As String = String.Empty           ' 図面総数
    Private _drawNo As String = String.Empty            ' 図面番号
    Private _drawScale As String = String.Empty         ' 図面尺度
    Private _drawInstCode As String = String.Empty      ' 施設識別コード
    Private _drawBuildCode As String = String.Empty     ' 建築物識別コード
    Private _drawConstKind As String = String.Empty     ' 工事種別
    Private _drawExist As String = String.Empty         ' 電子成果品の有無
    Private _drawFile As String = String.Empty          ' 図面ファイル
    ''' <summary>
    ''' Last error code for each field, keyed by the same names as _datainfos; reset to no-error on
    ''' construction, on Clone and when Validate finds no data.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Int16)
    ''' <summary>
    ''' Field rules shared by every instance; Validate changes the DrawFile entry's requirement in
    ''' place, so that change is seen by all instances until the next Validate call.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)
    Public Property DrawName As String
        Get
            Return _drawName
        End Get
        Set(value As String)
            ' Stores the trimmed value and raises a notification only when it differs, so setting
            ' "abc " over "abc" raises nothing; a Nothing value throws when Trim is called. The
            ' other setters follow the same pattern.
            If _drawName <> value.Trim Then
                _drawName = value.Trim
                OnPropertyChanged("DrawName")
            End If
        End Set
    End Property
    Public Property DrawKind As String
        Get
            Return _drawKind
        End Get
        Set(value As String)
            If _drawKind <> value.Trim Then
                _drawKind = value.Trim
                OnPropertyChanged("DrawKind")
            End If
        End Set
    End Property
    Public Property DrawFloor As String
        Get
            Return _drawFloor
        End Get
        Set(value As String)
            If _drawFloor <> value.Trim Then
                _drawFloor = value.Trim
                OnPropertyChanged("DrawFloor")
            End If
        End Set
    End Property
    Public Property DrawNum As String
        Get
            Return _drawNum
        End Get
        Set(value As String)
            If _drawNum <> value.Trim Then
                _drawNum = value.Trim
                OnPropertyChanged("DrawNum")
            End If
        End Set
    End Property
    Public Property DrawNo As String
        Get
            Return _drawNo
        End Get
        Set(value As String)
            If _drawNo <> value.Trim Then
                _drawNo = value.Trim
                OnPropertyChanged("DrawNo")
            End If
        End Set
    End Property
    Public Property DrawScale As String
        Get
            Return _drawScale
        End Get
        Set(value As String)
            If _drawScale <> value.Trim Then
                _drawScale = value.Trim
                OnPropertyChanged("DrawScale")
            End If
        End Set
    End Property
    Public Property DrawInstCode As String
        Get
            Return _drawInstCode
        End Get
        Set(value As String)
            If _drawInstCode <> value.Trim Then
                _drawInstCode = value.Trim
                OnPropertyChanged("DrawInstCode")
            End If
        End Set
    End Property
    Public Property DrawBuildCode As String
        Get
            Return _drawBuildCode
        End Get
        Set(value As String)
            If _drawBuildCode <> value.Trim Then
                _drawBuildCode = value.Trim
                OnPropertyChanged("DrawBuildCode")
            End If
        End Set
    End Property
    Public Property DrawConstKind As String
        Get
            Return _drawConstKind
        End Get
        Set(value As String)
            If _drawConstKind <> value.Trim Then
                _drawConstKind = value.Trim
                OnPropertyChanged("DrawConstKind")
            End If
        End Set
    End Property
    Public Property DrawExist As String
        Get
            Return _drawExist
        End Get
        Set(value As String)
            If _drawExist <> value.Trim Then
                _drawExist = value.Trim
                OnPropertyChanged("DrawExist")
            End If
        End Set
    End Property

    Public Property DrawFile As String
        Get
            Return _drawFile
        End Get
        Set(value As String)
            If _drawFile <> value.Trim Then
                _drawFile = value.Trim
                OnPropertyChanged("DrawFile")
            End If
        End Set
    End Property

    Public Property OriginalData As BindingListExt(Of OriginalInfo)
    Public Property Other As OtherInfo
    Public ReadOnly Property HasValues As Boolean
        Get
            ' The setters have already trimmed every field, so the concatenation is empty only
            ' when every field is empty or was set to whitespace.
            Dim s As String = _drawName + _drawKind + _drawFloor + _drawNum + _drawNo + _drawScale + _
               _drawInstCode + _drawBuildCode + _drawConstKind + _drawExist + _drawFile

            If s <> String.Empty Then Return True

            Return False
        End Get
    End Property

    Public Sub New()
        OriginalData = New BindingListExt(Of OriginalInfo)
        Other = New OtherInfo(ComData.enumOtherType.draw)

        ' The rule table is built once, by the first instance created, and reused by every later
        ' instance.
        If IsNothing(_datainfos) Then
            _datainfos = New Dictionary(Of String, DataInfo)
            _datainfos.Add("DrawName", New DataInfo("図面名称", 5, 128, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawKind", New DataInfo("図面種類", 1, 20, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawFloor", New DataInfo("階数", 4, 127, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawNum", New DataInfo("図面総数", 2, 4, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawNo", New DataInfo("図面番号", 2, 4, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawScale", New DataInfo("図面尺度", 4, 10, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawInstCode", New DataInfo("施設識別コード", 2, 127, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawBuildCode", New DataInfo("建築物識別コード", 2, 127, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawConstKind", New DataInfo("工事種別", 5, 128, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            ' DrawExist is added before DrawFile because Validate walks the keys in this order and
            ' needs the DrawExist result before it sets the DrawFile requirement.
            _datainfos.Add("DrawExist", New DataInfo("電子成果品の有無", 2, 1, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
            _datainfos.Add("DrawFile", New DataInfo("図面ファイル名", 8, 12, DataInfo.enmRequirement.reqMust, -1, "図面情報", "図面情報", -1, String.Empty))
        End If

        For Each key As String In _datainfos.Keys
            ' Every field starts at no-error, so GetErrorNumber works before any Validate call.
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next

    End Sub

    ''' <summary>
    ''' DrawingInfoインスタンスのクローンを作成する
    ''' </summary>
    ''' <returns>新しいDrawingInfoインスタンス</returns>
    Public Function Clone() As DrawingInfo
        Dim clonedInfo As DrawingInfo
        Dim newOriginalData As New BindingListExt(Of OriginalInfo)

        ' MemberwiseClone is shallow, so the list, the other info and the error map would still be
        ' shared with the source; the following steps replace each of them.
        clonedInfo = CType(MemberwiseClone(), DrawingInfo)

        ' Originalオブジェクトのディープコピー
        For i = 0 To clonedInfo.OriginalData.Count - 1
            ' Each original entry is cloned individually so edits to the copy's entries do not
            ' reach the source.
            newOriginalData.Add(clonedInfo.OriginalData(i).Clone)
        Next

        clonedInfo.OriginalData = newOriginalData
        clonedInfo.Other = clonedInfo.Other.Clone

        ' エラー情報を初期化
        clonedInfo._errNumber = New Dictionary(Of String, Short)

        ' The clone gets a fresh error map with every field at no-error rather than the source's
        ' results.
        For Each key As String In _datainfos.Keys
            clonedInfo._errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next

        Return clonedInfo
    End Function

    ''' <summary>
    ''' 妥当性チェック
    ''' </summary>
    ''' <param name="info">ファイル関連情報</param>
    ''' <param name="noDataErr">データ無のエラーなし(データ部より呼ばれている)</param>
    ''' <param name="chkRlt">チェック結果</param>
    ''' <param name="fileNames">チェック対象ファイル名</param>
    ''' <remarks>属性の相関チェック、必須チェックを行う</remarks>
    Public Function Validate(info As FileInfo, noDataErr As Boolean, ByRef chkRlt As CheckResult, _
                            Optional ByVal fileNames As Dictionary(Of String, Short) = Nothing, _
                            Optional ByVal fileNamesOrg As Dictionary(Of String, Short) = Nothing) As Boolean

        Dim bRtn As Boolean = True
        Dim exist As Boolean = False

        ' With noDataErr False, an empty drawing is not checked: its codes are cleared and False
        ' is returned without touching chkRlt, the original entries or the other info.
        If noDataErr = False AndAlso HasValues = False Then
            For i As Integer = 0 To _errNumber.Count - 1
                _errNumber(_errNumber.Keys(i)) = ComData.VAL_NO_ERROR
            Next
            Return False
        End If

        For Each key As String In _datainfos.Keys
            Dim s As String = ""
            Dim rtCode As Int16

            ' まずは値を代入
            Select Case key
                Case "DrawName" : s = DrawName.Trim
                Case "DrawKind" : s = DrawKind.Trim
                Case "DrawFloor" : s = DrawFloor.Trim
                Case "DrawNum" : s = DrawNum.Trim
                Case "DrawNo" : s = DrawNo.Trim
                Case "DrawScale" : s = DrawScale.Trim

                Case "DrawInstCode" : s = DrawInstCode.Trim
                Case "DrawBuildCode" : s = DrawBuildCode.Trim
                Case "DrawConstKind" : s = DrawConstKind.Trim
                Case "DrawExist"
                    ' A numeric value equal to 1, such as "1" or "1.0", sets exist; "0", "2" or
                    ' non-numeric text leaves it False.
                    s = DrawExist.Trim
                    If s <> String.Empty Then
                        If IsNumeric(s) Then
                            exist = CType(s, Double) = 1
                        End If
                    End If
                Case "DrawFile"
                    s = DrawFile.Trim
                    ' When exist is set the file name is required, otherwise optional; this
                    ' depends on DrawExist having been handled earlier in the same loop.
                    If exist Then
                        _datainfos(key).Require = DataInfo.enmRequirement.reqMust
                    Else
                        _datainfos(key).Require = DataInfo.enmRequirement.reqOptional
                    End If
            End Select

            ' CheckValue returns zero for no error; any nonzero code clears bRtn, and the
            ' recognised codes are counted into chkRlt by type.
            rtCode = Validation.CheckValue(s, _datainfos(key))
            If rtCode Then bRtn = False
            Select Case rtCode
                Case ComData.VAL_NONWRITE_ERROR : chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR : chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR : chkRlt.OverLengthCount += 1
                Case ComData.VAL_NO_ERROR
                    ' A non-empty file name that passes the value check is then looked up: in
                    ' multi mode against the keys of fileNames, otherwise on disk.
                    If key = "DrawFile" AndAlso s <> String.Empty Then
                        If frmStart.MultiChecked Then
                            If Not fileNames.ContainsKey(s) Then
                                rtCode = ComData.VAL_NOTFOUND_ERROR
                                chkRlt.NotFoundFileCount += 1
                            End If
                        Else
                            ' 図面XMLファイル内に記載されている図面ファイルの存在チェック
                            Dim fileName As String = System.IO.Path.Combine(info.RootPath, info.FolderName, s)
                            ' The path is built from RootPath, FolderName and the name, so root,
                            ' DRAWING and A01.P21 combine to root\DRAWING\A01.P21.
                            If Not System.IO.File.Exists(fileName) Then
                                rtCode = ComData.VAL_NOTFOUND_ERROR
                                chkRlt.NotFoundFileCount += 1
                            End If
                        End If
                    End If

            End Select
            ' The stored code is the final one, so a not-found result replaces the no-error code
            ' returned by CheckValue.
            _errNumber(key) = rtCode
        Next

        ' 原本ファイル情報の妥当性チェック
        For i As Integer = 0 To OriginalData.Count - 1
            ' Each original entry is checked against fileNamesOrg and adds to the same chkRlt; a
            ' returned 0 is treated as failure.
            Dim rtCode As Int16 = CType(OriginalData(i).Validate(info, chkRlt, fileNamesOrg), Int16)
            If rtCode = 0 Then bRtn = False
        Next

        ' 他メニューイ情報の妥当性チェック
        Dim rtCode2 As Int16 = CType(Other.Validate(chkRlt), Int16)
        ' The other info is validated last against the same chkRlt; a result of 0 clears bRtn.
        If rtCode2 = 0 Then bRtn = False

        Return bRtn

    End Function

    ''' <summary>
    ''' 対象項目のエラーコードを返す
    ''' </summary>
    ''' <param name="name">項目名</param>
    ''' <returns>エラーコード</returns>
    Public Overrides Function GetErrorNumber(name As String) As Short
        ' Throws KeyNotFoundException for a name not in the rule table.
        Return _errNumber(name)

    End Function

    ''' <summary>
    ''' エラー情報リストを返す
    ''' </summary>
    ''' <param name="rowNum">行番号</param>
    Public Function GetErrorInfo(rowNum As Integer) As ArrayList

        Dim rtn As New ArrayList
        Dim errNumber As Short

        ' A drawing with no field values yields an empty list, even if Validate recorded codes for
        ' it.
        If HasValues Then
            For Each key As String In _datainfos.Keys
                errNumber = _errNumber(key)
                If errNumber <> 0 Then
                    ' Each entry is one comma-joined string of error code, Tab, Category, field
                    ' Name and row number, in that order.
                    rtn.Add(String.Join(",", New Object() {
                        errNumber, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name, rowNum.ToString}))
                End If
            Next

            ' Original entries are numbered from 1 in list order, and each receives the trimmed
            ' drawing file name to identify its errors.
            Dim index As Integer = 1

            ' 原本ファイル情報のエラー情報
            For Each catInfo In OriginalData
                rtn.AddRange(catInfo.GetErrorInfo(index, DrawFile.Trim))

                index += 1
            Next

            ' 他メニューイ情報のエラー情報
            rtn.AddRange(Other.GetErrorInfo(DrawFile.Trim))

        End If

        Return rtn
    End Function

End Class
