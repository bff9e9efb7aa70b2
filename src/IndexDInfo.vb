Imports System.Linq
Imports System.ComponentModel
''' <summary>
''' 業務データクラス
''' </summary>
''' <remarks></remarks>
Public Class IndexDInfo
    Inherits NotifyPropertyChanged

    'メディア番号
    Private _mediaNo As String = String.Empty
    'メディア総枚数
    Private _mediaNum As String = String.Empty
    'メディア種別
    Private _mediaKind As String = String.Empty
    'メディアフォーマット
    Private _mediaFormat As String = String.Empty
    '資料フォルダ名
    Private _reportFolder As String = String.Empty
    '資料オリジナルファイルフォルダ名
    Private _reportOriginal As String = String.Empty
    '図面フォルダ名
    Private _drawFolder As String = String.Empty
    '図面オリジナルファイルフォルダ名
    Private _drawOriginal As String = String.Empty
    '業務番号
    Private _businessCode As String = String.Empty
    '業務名称
    Private _businessName As String = String.Empty
    '業務種別
    Private _businessKind As String = String.Empty
    '契約金額
    Private _contractPrice As String = String.Empty
    '履行開始日
    Private _periodStart As String = Now.Date.ToString
    '履行完了日
    Private _periodEnd As String = Now.Date.ToString
    '業務内容
    Private _freeField As String = String.Empty

    Property MediaNo() As String
        Get
            Return _mediaNo
        End Get
        Set(ByVal value As String)
            ' Incoming text is trimmed before it is compared and stored. A change of whitespace
            ' only therefore raises no PropertyChanged, and stored values never carry outer
            ' spaces. The value must not be Nothing, because Trim is called on it. Every string
            ' property in this class uses the same pattern.
            If _mediaNo <> value.Trim() Then
                _mediaNo = value.Trim()
                OnPropertyChanged("MediaNo")
            End If
        End Set
    End Property

    Property MediaNum() As String
        Get
            Return _mediaNum
        End Get
        Set(ByVal value As String)
            If _mediaNum <> value.Trim() Then
                _mediaNum = value.Trim()
                OnPropertyChanged("MediaNum")
            End If
        End Set
    End Property

    Property MediaKind() As String
        Get
            Return _mediaKind
        End Get
        Set(ByVal value As String)
            If _mediaKind <> value.Trim() Then
                _mediaKind = value.Trim()
                OnPropertyChanged("MediaKind")
            End If
        End Set
    End Property

    Property MediaFormat() As String
        Get
            Return _mediaFormat
        End Get
        Set(ByVal value As String)
            If _mediaFormat <> value.Trim() Then
                _mediaFormat = value.Trim()
                OnPropertyChanged("MediaFormat")
            End If
        End Set
    End Property

    Property ReportFolder() As String
        Get
            Return _reportFolder
        End Get
        Set(ByVal value As String)
            If _reportFolder <> value.Trim() Then
                _reportFolder = value.Trim()
                OnPropertyChanged("ReportFolder")
            End If
        End Set
    End Property

    Property ReportOriginal() As String
        Get
            Return _reportOriginal
        End Get
        Set(ByVal value As String)
            If _reportOriginal <> value.Trim() Then
                _reportOriginal = value.Trim()
                OnPropertyChanged("ReportOriginal")
            End If
        End Set
    End Property

    Property DrawFolder() As String
        Get
            Return _drawFolder
        End Get
        Set(ByVal value As String)
            If _drawFolder <> value.Trim() Then
                _drawFolder = value.Trim()
                OnPropertyChanged("DrawFolder")
            End If
        End Set
    End Property

    Property DrawOriginal() As String
        Get
            Return _drawOriginal
        End Get
        Set(ByVal value As String)
            If _drawOriginal <> value.Trim() Then
                _drawOriginal = value.Trim()
                OnPropertyChanged("DrawOriginal")
            End If
        End Set
    End Property

    Property BusinessCode() As String
        Get
            Return _businessCode
        End Get
        Set(ByVal value As String)
            If _businessCode <> value.Trim() Then
                _businessCode = value.Trim()
                OnPropertyChanged("BusinessCode")
            End If
        End Set
    End Property

    Property BusinessName() As String
        Get
            Return _businessName
        End Get
        Set(ByVal value As String)
            If _businessName <> value.Trim() Then
                _businessName = value.Trim()
                OnPropertyChanged("BusinessName")
            End If
        End Set
    End Property

    Property BusinessKind() As String
        Get
            Return _businessKind
        End Get
        Set(ByVal value As String)
            If _businessKind <> value.Trim() Then
                _businessKind = value.Trim()
                OnPropertyChanged("BusinessKind")
            End If
        End Set
    End Property

    Property ContractPrice() As String
        Get
            Return _contractPrice
        End Get
        Set(ByVal value As String)
            If _contractPrice <> value.Trim() Then
                _contractPrice = value.Trim()
                OnPropertyChanged("ContractPrice")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The period is stored as text, not as a date. The default is today's date formatted by the
    ''' current culture. Validate passes it through Utility.GetDateTimeFromPicker before checking
    ''' it.
    ''' </summary>
    Property PeriodStart() As String
        Get
            Return _periodStart
        End Get
        Set(ByVal value As String)
            If _periodStart <> value.Trim() Then
                _periodStart = value.Trim()
                OnPropertyChanged("PeriodStart")
            End If
        End Set
    End Property

    Property PeriodEnd() As String
        Get
            Return _periodEnd
        End Get
        Set(ByVal value As String)
            If _periodEnd <> value.Trim() Then
                _periodEnd = value.Trim()
                OnPropertyChanged("PeriodEnd")
            End If
        End Set
    End Property

    Property FreeField() As String
        Get
            Return _freeField
        End Get
        Set(ByVal value As String)
            If _freeField <> value.Trim() Then
                _freeField = value.Trim()
                OnPropertyChanged("FreeField")
            End If
        End Set
    End Property

    ''' <summary>
    ''' These are child records. The constructor creates each one, and both Clone and Validate walk
    ''' through them.
    ''' </summary>
    Public Property OrderData() As OrderInfo

    Public Property ContData() As ContInfo

    ''' <summary>
    ''' InstData may be empty. In that case Validate skips both the facility loop and the fallback
    ''' check at the end, since the fallback needs Count &gt; 0.
    ''' </summary>
    Public Property InstData() As BindingListExt(Of InstInfo)

    Public Property Other() As OtherInfo

    ''' <summary>
    ''' Joins every field and tests for empty text, so it is True as soon as any one field holds
    ''' something. The constructor fills the four folder fields, and the period fields default to
    ''' today's date. A new instance therefore reports True until those fields are cleared.
    ''' </summary>
    Public ReadOnly Property HasValues() As Boolean
        Get
            Dim temp As String
            temp = _mediaNo + _mediaNum + _mediaKind + _mediaFormat + _mediaFormat
            temp += _reportFolder + _reportOriginal + _drawFolder + _drawOriginal + _businessCode
            temp += _businessName + _businessKind + _contractPrice + _periodStart + _periodEnd + _freeField

            Return Not (temp = String.Empty)
        End Get
    End Property

    ''' <summary>
    ''' Field definitions keyed by property name. All instances share them, and the first
    ''' constructor call builds them once. Validate and GetErrorInfo enumerate these keys, so a
    ''' field missing from this table is neither checked nor reported.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    ''' <summary>
    ''' Holds, for each key in _datainfos, the result code of the last Validate on this instance.
    ''' The constructor seeds every entry with VAL_NO_ERROR, and GetErrorNumber and GetErrorInfo
    ''' read it.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The children are created before the shared table is checked, so every instance gets its
        ' own children even when the table already exists.
        OrderData = New OrderInfo
        ContData = New ContInfo
        InstData = New BindingListExt(Of InstInfo)
        Other = New OtherInfo(ComData.enumOtherType.gyomu)
        ' Later instances jump past the table build, because calling Add again would throw on the
        ' duplicate keys.
        If IsNothing(_datainfos) = False Then GoTo skip1

        _datainfos = New Dictionary(Of String, DataInfo)
        'メディア情報
        _datainfos.Add("MediaNo", New DataInfo("メディア番号", 2, 8, DataInfo.enmRequirement.reqMust, -1, "業務情報", "基礎情報", -1, String.Empty))
        _datainfos.Add("MediaNum", New DataInfo("メディア総枚数", 2, 8, DataInfo.enmRequirement.reqMust, -1, "業務情報", "基礎情報", -1, String.Empty))
        _datainfos.Add("MediaKind", New DataInfo("メディア種別", 8, 127, DataInfo.enmRequirement.reqMust, -1, "業務情報", "基礎情報", -1, String.Empty))
        _datainfos.Add("MediaFormat", New DataInfo("メディアフォーマット", 8, 127, DataInfo.enmRequirement.reqMust, -1, "業務情報", "基礎情報", -1, String.Empty))
        ' The folder entries differ from the media entries in two ways: they use reqConditional
        ' instead of reqMust, and they pass empty text where the others pass group labels.
        _datainfos.Add("ReportFolder", New DataInfo("資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
        _datainfos.Add("ReportOriginal", New DataInfo("資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
        _datainfos.Add("DrawFolder", New DataInfo("図面フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
        _datainfos.Add("DrawOriginal", New DataInfo("図面オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))

        '業務情報
        _datainfos.Add("BusinessCode", New DataInfo("業務番号", 2, 127, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("BusinessName", New DataInfo("業務名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("BusinessKind", New DataInfo("業務種別", 5, 16384, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("ContractPrice", New DataInfo("契約金額", 2, 16, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("PeriodStart", New DataInfo("履行開始日", 4, 10, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("PeriodEnd", New DataInfo("履行完了日", 4, 10, DataInfo.enmRequirement.reqMust, -1, "業務情報", "業務情報", -1, String.Empty))
        _datainfos.Add("FreeField", New DataInfo("業務内容", 5, 254, DataInfo.enmRequirement.reqOptional, -1, "業務情報", "業務情報", -1, String.Empty))

skip1:
        ' This runs on every construction, outside the skipped block. It writes the fields
        ' directly, so no PropertyChanged is raised. Replace turns backslashes into slashes:
        ' DRAWING\ORG becomes DRAWING/ORG, while DRAWING stays unchanged.
        _drawFolder = "DRAWING".Replace("\", "/")
        _drawOriginal = "DRAWING\ORG".Replace("\", "/")
        _reportFolder = "REPORT".Replace("\", "/")
        _reportOriginal = "REPORT\ORG".Replace("\", "/")

        ' Adds one entry per table key, so GetErrorNumber and the indexers in Validate find every
        ' key from the start.
        For Each key In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next
    End Sub

    ''' <summary>
    ''' ディープコピー
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As IndexDInfo
        Dim newObj As IndexDInfo
        ' MemberwiseClone copies every field, including the references to the children. Each child
        ' reference is therefore replaced below with its own copy. The string fields can stay
        ' shared because strings are immutable.
        newObj = DirectCast(MemberwiseClone, IndexDInfo) '自身の複製を代入
        ' A fresh dictionary, so validating the clone does not overwrite the original's error
        ' codes.
        newObj._errNumber = New Dictionary(Of String, Short)(_errNumber)

        '業務情報クラスもコピーする
        newObj.OrderData = newObj.OrderData.Clone

        '契約情報クラスもコピーする
        newObj.ContData = newObj.ContData.Clone

        '施設情報リストもコピーする
        Dim newInstData As BindingListExt(Of InstInfo)
        ' The list is rebuilt element by element and each InstInfo is cloned, which also clones
        ' its BuildData list. Edits to the clone's facilities or structures leave the original
        ' untouched.
        newInstData = New BindingListExt(Of InstInfo)
        For iLoop As Integer = 0 To newObj.InstData.Count - 1 Step 1
            newInstData.Add(newObj.InstData(iLoop).Clone)
        Next
        newObj.InstData = newInstData

        '特記事項もコピーする
        newObj.Other = newObj.Other.Clone()

        Return newObj
    End Function

    ''' <summary>
    ''' 該当データクラスのチェック
    ''' </summary>
    ''' <param name="info">操作対象ディレクトリ情報</param>
    ''' <returns>[True]データクラス正常　[False]データクラス異常</returns>
    ''' <remarks></remarks>
    Public Function Validate(ByVal info As FileInfo, ByRef chkRlt As CheckResult) As Boolean

        ' isValid stays True only if this record and every child pass. All checks still run after
        ' a failure, so chkRlt counts every error, not just the first.
        Dim isValid As Boolean = True
        Dim retVal As Short

        For Each key As String In _datainfos.Keys
            Dim val As String = ""
            ' Maps each table key to its property value. A key without a case here would be
            ' checked as empty text.
            Select Case key

                Case "MediaNo"
                    val = Me.MediaNo.Trim()
                Case "MediaNum"
                    val = Me.MediaNum.Trim()
                Case "MediaKind"
                    val = Me.MediaKind.Trim()
                Case "MediaFormat"
                    val = Me.MediaFormat.Trim()
                Case "ReportFolder"
                    val = Me.ReportFolder.Trim()
                Case "ReportOriginal"
                    val = Me.ReportOriginal.Trim()
                Case "DrawFolder"
                    val = Me.DrawFolder.Trim()
                Case "DrawOriginal"
                    val = Me.DrawOriginal.Trim()
                Case "BusinessCode"
                    val = Me.BusinessCode.Trim()
                Case "BusinessName"
                    val = Me.BusinessName.Trim()
                Case "BusinessKind"
                    val = Me.BusinessKind.Trim()
                Case "ContractPrice"
                    val = Me.ContractPrice.Trim()
                Case "PeriodStart"
                    ' Dates go through the picker conversion before the length check, unlike the
                    ' other fields.
                    val = Utility.GetDateTimeFromPicker(Me.PeriodStart.Trim())
                Case "PeriodEnd"
                    val = Utility.GetDateTimeFromPicker(Me.PeriodEnd.Trim())
                Case "FreeField"
                    val = Me.FreeField.Trim()

            End Select

            '桁数チェック
            retVal = Validation.CheckValue(val, _datainfos(key))

            If retVal <> ComData.VAL_NO_ERROR Then
                isValid = False
            End If
            ' Tallies the failure by kind into the caller's CheckResult, which is passed ByRef so
            ' totals accumulate across this record and all children. Any other non-zero code still
            ' clears isValid but adds to no counter.
            Select Case retVal
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
                Case ComData.VAL_NO_ERROR


            End Select

            ' The code is stored whatever the outcome, so a field that now passes clears an error
            ' left by an earlier run.
            _errNumber(key) = retVal

        Next

        '業務情報 (子の Validate は Boolean を返すので、retVal は -1:正常 0:異常)
        retVal = OrderData.Validate(info, chkRlt)
        If retVal = 0 Then isValid = False

        ' 契約情報
        retVal = ContData.Validate(info, chkRlt)
        If retVal = 0 Then isValid = False

        ' These count the facilities and structures that hold any value. They decide when empty
        ' records must still be reported as missing.
        Dim iKariInstCount = 0 '入力した施設数
        Dim iKariKousaCount = 0 '入力した工作物数

        '施設情報
        For Each inst As InstInfo In InstData

            If inst.HasValues Then iKariInstCount += 1

            retVal = inst.Validate(info, chkRlt)
            If retVal = 0 Then
                isValid = False
            End If

            '工作物情報
            iKariKousaCount = 0
            For Each BuildData As BuildInfo In inst.BuildData
                If BuildData.HasValues Then iKariKousaCount += 1
                retVal = BuildData.Validate(info, chkRlt)
                If retVal = 0 Then
                    isValid = False
                End If
            Next

            '施設データが入力されているのに工作物がない場合(細則第51条)
            If inst.HasValues And iKariKousaCount = 0 Then
                If Not inst.BuildData(0).Validate(info, chkRlt, True) Then isValid = False
            End If
        Next

        ' Here facilities exist but none holds a value. The first facility and its first structure
        ' are validated with True, which bypasses InstInfo.Validate's early return for blank rows.
        ' Their required fields are then counted as missing.
        If (iKariInstCount = 0) AndAlso InstData.Count > 0 Then  '施設入力が無いとき
            ' 施設データを必須入力にする(細則第47条)
            If Not InstData(0).Validate(info, chkRlt, True) Then isValid = False
            ' 工作物データも必須入力(第49条)
            If Not InstData(0).BuildData(0).Validate(info, chkRlt, True) Then isValid = False
        End If

        ' 特記事項
        retVal = Other.Validate(chkRlt)
        If retVal = 0 Then
            isValid = False
        End If

        Return isValid
    End Function

    ''' <summary>
    ''' Throws KeyNotFoundException for a name that is not a table key. The value reflects the last
    ''' Validate call, or VAL_NO_ERROR if none has run.
    ''' </summary>
    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        Return _errNumber(name)
    End Function

    ''' <summary>
    ''' 該当データのエラー情報を取得
    ''' </summary>
    ''' <returns>エラー情報配列</returns>
    ''' <remarks></remarks>
    Public Function GetErrorInfo() As ArrayList
        Dim errInfo As New ArrayList
        For Each key As String In _datainfos.Keys
            Dim num As Short = _errNumber(key)
            If num <> ComData.VAL_NO_ERROR Then
                ' Each entry is one comma-joined string: the error code, then the Tab, Category
                ' and Name of the field's definition. Fields without errors are left out, so a
                ' record whose fields all pass returns an empty list.
                errInfo.Add(String.Join(",", {num, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name}))
            End If
        Next

        Return errInfo
    End Function

End Class
