''' <summary>
''' Holds one record of trimmed string fields (media values, paired folder-name fields and
''' construction values) together with child OrderInfo, ContInfo, a list of InstInfo items and an
''' OtherInfo, and validates them as one unit. Each setter stores the trimmed value and raises a
''' change notification only when the stored value actually changes. The first construction builds a
''' shared table of per-field rules. Every construction then sets default folder names and marks
''' each field in that table as error-free. Validate checks each field against its rule, stores a
''' per-field error number, adds error counts to the caller's CheckResult and then runs the child
''' validators. GetErrorNumber and GetErrorInfo read back the numbers left by the latest Validate
''' call.
''' </summary>
Public Class IndexCInfo
    Inherits NotifyPropertyChanged
    '2006.06.20 電子納品対応 メディア数取得　START
    ''' <summary>
    ''' メディア番号
    ''' </summary>
    ''' <remarks>メディア番号</remarks>
    Private _mediaNo As String = String.Empty
    ''' <summary>
    ''' The name passed to OnPropertyChanged in each setter is the same string as the field's key in
    ''' _datainfos and its Case label in Validate, so renaming a field means changing all three. A
    ''' key with no matching Case is validated as an empty string.
    ''' </summary>
    Public Property MediaNo() As String
        Get
            Return _mediaNo
        End Get
        Set(ByVal Value As String)
            ' Every setter in this class follows this pattern. Value.Trim() throws
            ' NullReferenceException when Nothing is assigned. The event is raised after the
            ' field is stored, so a handler that reads the property during the event sees the
            ' new value. A new value that differs only by leading or trailing spaces raises no
            ' event, e.g. assigning "A1 " over "A1".
            If _mediaNo <> Value.Trim() Then
                _mediaNo = Value.Trim()
                Me.OnPropertyChanged("MediaNo")
            End If
        End Set
    End Property
    '2006.06.20 電子納品対応 メディア数取得　END

    ''' <summary>
    ''' メディア総枚数
    ''' </summary>
    ''' <remarks>メディア総枚数</remarks>
    Private _mediaNum As String = String.Empty

    ''' <summary>
    ''' Held as text like every field here. Whether it is a proper number is decided only when
    ''' Validate passes it to Validation.CheckValue with the rule stored under "MediaNum".
    ''' </summary>
    Public Property MediaNum() As String
        Get
            Return _mediaNum
        End Get
        Set(ByVal Value As String)
            If _mediaNum <> Value.Trim() Then
                _mediaNum = Value.Trim()
                Me.OnPropertyChanged("MediaNum")
            End If
        End Set
    End Property

    '2017.08.26 メディア種別 START
    ''' <summary>
    ''' メディア種別
    ''' </summary>
    ''' <remarks>メディア種別</remarks>
    Private _mediaKind As String = String.Empty
    ''' <summary>
    ''' MediaKind and MediaFormat count toward HasValues, as MediaNo and MediaNum do. None of the
    ''' folder-name fields below count toward it.
    ''' </summary>
    Public Property MediaKind() As String
        Get
            Return _mediaKind
        End Get
        Set(ByVal Value As String)
            If _mediaKind <> Value.Trim() Then
                _mediaKind = Value.Trim()
                Me.OnPropertyChanged("MediaKind")
            End If
        End Set
    End Property

    ''' <summary>
    ''' メディアフォーマット
    ''' </summary>
    ''' <remarks>メディアフォーマット</remarks>
    Private _mediaFormat As String = String.Empty
    Public Property MediaFormat() As String
        Get
            Return _mediaFormat
        End Get
        Set(ByVal Value As String)
            If _mediaFormat <> Value.Trim() Then
                _mediaFormat = Value.Trim()
                Me.OnPropertyChanged("MediaFormat")
            End If
        End Set
    End Property
    '2017.08.26 メディア種別 END


    '施工計画書関連
    Private _planFolder As String = String.Empty
    ''' <summary>
    ''' 施工計画書フォルダ名
    ''' </summary>
    ''' <remarks>施工計画書フォルダ名</remarks>
    Public Property PlanFolder() As String
        Get
            Return _planFolder
        End Get
        Set(ByVal Value As String)
            ' Starts as "PLAN" from the constructor rather than empty. An empty assignment is
            ' stored as empty, and its rule in _datainfos is reqConditional rather than reqMust.
            If _planFolder <> Value.Trim() Then
                _planFolder = Value.Trim()
                Me.OnPropertyChanged("PlanFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 施工計画書オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>施工計画書オリジナルファイルフォルダ名</remarks>
    Private _planOriginal As String = String.Empty
    ''' <summary>
    ''' Defaults to "PLAN/ORG", because the constructor writes the name with a backslash and
    ''' replaces it with a forward slash. A value assigned here is only trimmed, so any backslash in
    ''' it is kept as given.
    ''' </summary>
    Public Property PlanOriginal() As String
        Get
            Return _planOriginal
        End Get
        Set(ByVal Value As String)
            If _planOriginal <> Value.Trim() Then
                _planOriginal = Value.Trim()
                Me.OnPropertyChanged("PlanOriginal")
            End If
        End Set
    End Property

    '工程表関連
    ''' <summary>
    ''' 工程表フォルダ名
    ''' </summary>
    ''' <remarks>工程表フォルダ名</remarks>
    Private _scheFolder As String = String.Empty
    Public Property ScheFolder() As String
        Get
            Return _scheFolder
        End Get
        Set(ByVal Value As String)
            ' The Folder/Original pairs that follow work like PlanFolder and PlanOriginal: a
            ' constructor default for both, and a reqConditional rule for both.
            If _scheFolder <> Value.Trim() Then
                _scheFolder = Value.Trim()
                Me.OnPropertyChanged("ScheFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 工程表オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>工程表オリジナルファイルフォルダ名</remarks>
    Private _scheOriginal As String = String.Empty
    Public Property ScheOriginal() As String
        Get
            Return _scheOriginal
        End Get
        Set(ByVal Value As String)
            If _scheOriginal <> Value.Trim() Then
                _scheOriginal = Value.Trim()
                Me.OnPropertyChanged("ScheOriginal")
            End If
        End Set
    End Property

    '打合せ簿関連
    ''' <summary>
    ''' 打合せ簿フォルダ名
    ''' </summary>
    ''' <remarks>打合せ簿フォルダ名</remarks>
    Private _meetFolder As String = String.Empty
    Public Property MeetFolder() As String
        Get
            Return _meetFolder
        End Get
        Set(ByVal Value As String)
            If _meetFolder <> Value.Trim() Then
                _meetFolder = Value.Trim()
                Me.OnPropertyChanged("MeetFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 打合せ簿オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>打合せ簿オリジナルファイルフォルダ名</remarks>
    Private _meetOriginal As String = String.Empty
    Public Property MeetOriginal() As String
        Get
            Return _meetOriginal
        End Get
        Set(ByVal Value As String)
            If _meetOriginal <> Value.Trim() Then
                _meetOriginal = Value.Trim()
                Me.OnPropertyChanged("MeetOriginal")
            End If
        End Set
    End Property

    '機材関係資料関連
    ''' <summary>
    ''' 機材関係資料フォルダ名
    ''' </summary>
    ''' <remarks>機材関係資料フォルダ名</remarks>
    Private _mateFolder As String = String.Empty
    Public Property MateFolder() As String
        Get
            Return _mateFolder
        End Get
        Set(ByVal Value As String)
            If _mateFolder <> Value.Trim() Then
                _mateFolder = Value.Trim()
                Me.OnPropertyChanged("MateFolder")
            End If
        End Set
    End Property
    ''' <summary>
    ''' 機材関係資料オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>機材関係資料オリジナルファイルフォルダ名</remarks>
    Private _mateOriginal As String = String.Empty
    Public Property MateOriginal() As String
        Get
            Return _mateOriginal
        End Get
        Set(ByVal Value As String)
            If _mateOriginal <> Value.Trim() Then
                _mateOriginal = Value.Trim()
                Me.OnPropertyChanged("MateOriginal")
            End If
        End Set
    End Property

    '施工関係資料
    ''' <summary>
    ''' 施工関係資料フォルダ名
    ''' </summary>
    ''' <remarks>施工関係資料フォルダ名</remarks>
    Private _procFolder As String = String.Empty
    Public Property ProcFolder() As String
        Get
            Return _procFolder
        End Get
        Set(ByVal Value As String)
            If _procFolder <> Value.Trim() Then
                _procFolder = Value.Trim()
                Me.OnPropertyChanged("ProcFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 施工関係資料オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>施工関係資料オリジナルファイルフォルダ名</remarks>
    Private _procOriginal As String = String.Empty
    Public Property ProcOriginal() As String
        Get
            Return _procOriginal
        End Get
        Set(ByVal Value As String)
            If _procOriginal <> Value.Trim() Then
                _procOriginal = Value.Trim()
                Me.OnPropertyChanged("ProcOriginal")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 検査関係資料フォルダ名
    ''' </summary>
    ''' <remarks>検査関係資料フォルダ名</remarks>
    Private _inspFolder As String = String.Empty
    Public Property InspFolder() As String
        Get
            Return _inspFolder
        End Get
        Set(ByVal Value As String)
            If _inspFolder <> Value.Trim() Then
                _inspFolder = Value.Trim()
                Me.OnPropertyChanged("InspFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 検査関係資料オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>検査関係資料オリジナルファイルフォルダ名</remarks>
    Private _inspOriginal As String = String.Empty
    Public Property InspOriginal() As String
        Get
            Return _inspOriginal
        End Get
        Set(ByVal Value As String)
            If _inspOriginal <> Value.Trim() Then
                _inspOriginal = Value.Trim()
                Me.OnPropertyChanged("InspOriginal")
            End If
        End Set
    End Property

    '1.0.3 2006.11.22 都市機構要領対応 START
    ''' <summary>
    ''' 発生材関係資料関連フォルダ名
    ''' </summary>
    ''' <remarks>発生材関係資料関連フォルダ名</remarks>
    Private _salvFolder As String = String.Empty
    ''' <summary>
    ''' Defaults to "SALVAGE", and SalvOriginal defaults to "SALVAGE/ORG". Both are checked in
    ''' Validate under the keys "SalvFolder" and "SalvOriginal".
    ''' </summary>
    Public Property SalvFolder() As String
        Get
            Return _salvFolder
        End Get
        Set(ByVal Value As String)
            If _salvFolder <> Value.Trim() Then
                _salvFolder = Value.Trim()
                Me.OnPropertyChanged("SalvFolder")
            End If
        End Set
    End Property
    ''' <summary>
    ''' 発生材関係資料関連オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>発生材関係資料関連オリジナルファイルフォルダ名</remarks>
    Private _salvOriginal As String = String.Empty
    Public Property SalvOriginal() As String
        Get
            Return _salvOriginal
        End Get
        Set(ByVal Value As String)
            If _salvOriginal <> Value.Trim() Then
                _salvOriginal = Value.Trim()
                Me.OnPropertyChanged("SalvOriginal")
            End If
        End Set
    End Property
    '1.0.3 2006.11.22 都市機構要領対応 END

    ' 2006.06.01 電子納品対応関連 
    '図面フォルダ名
    ''' <summary>
    ''' 完成図フォルダ名
    ''' </summary>
    ''' <remarks>図面フォルダ名</remarks>
    Private _drawFolder As String = String.Empty
    ''' <summary>
    ''' Defaults to "DRAWINGF". The rule's display name in _datainfos is the one GetErrorInfo
    ''' reports for this field.
    ''' </summary>
    Public Property DrawFolder() As String
        Get
            Return _drawFolder
        End Get
        Set(ByVal Value As String)
            If _drawFolder <> Value.Trim() Then
                _drawFolder = Value.Trim()
                Me.OnPropertyChanged("DrawFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 完成図オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>完成図オリジナルファイルフォルダ名</remarks>
    Private _drawOriginal As String = String.Empty
    Public Property DrawOriginal() As String
        Get
            Return _drawOriginal
        End Get
        Set(ByVal Value As String)
            If _drawOriginal <> Value.Trim() Then
                _drawOriginal = Value.Trim()
                Me.OnPropertyChanged("DrawOriginal")
            End If
        End Set
    End Property
    ''' <summary>
    ''' 保全に関する資料フォルダ名
    ''' </summary>
    ''' <remarks>保全に関する資料フォルダ名</remarks>
    Private _mainFolder As String = String.Empty
    Public Property MainFolder() As String
        Get
            Return _mainFolder
        End Get
        Set(ByVal Value As String)
            If _mainFolder <> Value.Trim() Then
                _mainFolder = Value.Trim()
                Me.OnPropertyChanged("MainFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 保全に関する資料オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>保全に関する資料オリジナルファイルフォルダ名</remarks>
    Private _mainOriginal As String = String.Empty
    Public Property MainOriginal() As String
        Get
            Return _mainOriginal
        End Get
        Set(ByVal Value As String)
            If _mainOriginal <> Value.Trim() Then
                _mainOriginal = Value.Trim()
                Me.OnPropertyChanged("MainOriginal")
            End If
        End Set
    End Property

    ''' <summary>
    ''' その他資料フォルダ名
    ''' </summary>
    ''' <remarks>その他資料フォルダ名</remarks>
    Private _othrFolder As String = String.Empty
    ''' <summary>
    ''' Defaults to "OTHRS", with OthrOriginal defaulting to "OTHRS/ORG".
    ''' </summary>
    Public Property OthrFolder() As String
        Get
            Return _othrFolder
        End Get
        Set(ByVal Value As String)
            If _othrFolder <> Value.Trim() Then
                _othrFolder = Value.Trim()
                Me.OnPropertyChanged("OthrFolder")
            End If
        End Set
    End Property

    ''' <summary>
    ''' その他資料オリジナルファイルフォルダ名
    ''' </summary>
    ''' <remarks>その他資料オリジナルファイルフォルダ名</remarks>
    Private _othrOriginal As String = String.Empty
    Public Property OthrOriginal() As String
        Get
            Return _othrOriginal
        End Get
        Set(ByVal Value As String)
            If _othrOriginal <> Value.Trim() Then
                _othrOriginal = Value.Trim()
                Me.OnPropertyChanged("OthrOriginal")
            End If
        End Set
    End Property

    '工事情報
    Private _constNo As String = String.Empty
    ''' <summary>
    ''' 工事番号
    ''' </summary>
    ''' <remarks>工事番号</remarks>
    Public Property ConstNo() As String
        Get
            Return _constNo
        End Get
        Set(ByVal Value As String)
            ' ConstNo and the other Const fields start empty, except ConstStart and ConstEnd. All
            ' of them are registered as reqMust under the tab and category "工事情報".
            If _constNo <> Value.Trim() Then
                _constNo = Value.Trim()
                Me.OnPropertyChanged("ConstNo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No property summary here. The display name used in error reports comes from the "ConstName"
    ''' rule in _datainfos.
    ''' </summary>
    Private _constName As String = String.Empty
    Public Property ConstName() As String
        Get
            Return _constName
        End Get
        Set(ByVal Value As String)
            If _constName <> Value.Trim() Then
                _constName = Value.Trim()
                Me.OnPropertyChanged("ConstName")
            End If
        End Set
    End Property

    Private _constField As String = String.Empty
    Public Property ConstField() As String
        Get
            Return _constField
        End Get
        Set(ByVal Value As String)
            If _constField <> Value.Trim() Then
                _constField = Value.Trim()
                Me.OnPropertyChanged("ConstField")
            End If
        End Set
    End Property


    Private _constIndustry As String = String.Empty
    Public Property ConstIndustry() As String
        Get
            Return _constIndustry
        End Get
        Set(ByVal Value As String)
            If _constIndustry <> Value.Trim() Then
                _constIndustry = Value.Trim()
                Me.OnPropertyChanged("ConstIndustry")
            End If
        End Set
    End Property

    Private _constKind As String = String.Empty
    Public Property ConstKind() As String
        Get
            Return _constKind
        End Get
        Set(ByVal Value As String)
            If _constKind <> Value.Trim() Then
                _constKind = Value.Trim()
                Me.OnPropertyChanged("ConstKind")
            End If
        End Set
    End Property

    Private _constForm As String = String.Empty
    Public Property ConstForm() As String
        Get
            Return _constForm
        End Get
        Set(ByVal Value As String)
            If _constForm <> Value.Trim() Then
                _constForm = Value.Trim()
                Me.OnPropertyChanged("ConstForm")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as text. Its rule in _datainfos gives a length of 16, using the same DataInfo argument
    ''' order as the other entries.
    ''' </summary>
    Private _constMoney As String = String.Empty
    Public Property ConstMoney() As String
        Get
            Return _constMoney
        End Get
        Set(ByVal Value As String)
            If _constMoney <> Value.Trim() Then
                _constMoney = Value.Trim()
                Me.OnPropertyChanged("ConstMoney")
            End If
        End Set
    End Property


    ''' <summary>
    ''' The field initializer stores today's date as DateTime.ToString() formats it in the current
    ''' culture. That is the general pattern, so the text includes a midnight time part. The value
    ''' is fixed when the instance is created.
    ''' </summary>
    Private _constStart As String = Now.Date.ToString()
    Public Property ConstStart() As String
        Get
            Return _constStart
        End Get
        Set(ByVal Value As String)
            If _constStart <> Value.Trim() Then
                _constStart = Value.Trim()
                Me.OnPropertyChanged("ConstStart")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Initialized the same way as _constStart, so a new record starts with equal start and end
    ''' values. Both values are passed through Utility.GetDateTimeFromPicker before they are
    ''' checked.
    ''' </summary>
    Private _constEnd As String = Now.Date.ToString()
    Public Property ConstEnd() As String
        Get
            Return _constEnd
        End Get
        Set(ByVal Value As String)
            If _constEnd <> Value.Trim() Then
                _constEnd = Value.Trim()
                Me.OnPropertyChanged("ConstEnd")
            End If
        End Set
    End Property

    Private _constContent As String = String.Empty
    Public Property ConstContent() As String
        Get
            Return _constContent
        End Get
        Set(ByVal Value As String)
            If _constContent <> Value.Trim() Then
                _constContent = Value.Trim()
                Me.OnPropertyChanged("ConstContent")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each new instance creates its own OrderInfo. MemberwiseClone would make a copy share it, so
    ''' Clone replaces it with OrderData.Clone().
    ''' </summary>
    Public Property OrderData() As New OrderInfo

    Public Property ContData() As New ContInfo

    ''' <summary>
    ''' Starts empty. The InstInfo and BuildInfo checks in Validate only do work once items have
    ''' been added to this list.
    ''' </summary>
    Public Property InstData() As New BindingListExt(Of InstInfo)

    ''' <summary>
    ''' Built with ComData.enumOtherType.koji, and validated through Other.Validate(chkRlt), which
    ''' does not receive the FileInfo.
    ''' </summary>
    Public Property Other() As New OtherInfo(ComData.enumOtherType.koji)


    Public ReadOnly Property HasValues() As Boolean
        Get
            Dim checkStr As String
            ' Joins the media and Const values and reports True when the result is non-empty.
            ' Folder names are left out, so their defaults do not count. A freshly constructed
            ' record still returns True, because ConstStart and ConstEnd start as non-empty date
            ' text.
            checkStr = _mediaNo & _mediaNum & _mediaKind & _mediaFormat & _mediaFormat _
                     & ConstNo & ConstName & ConstField & ConstIndustry & ConstKind _
                     & ConstForm & ConstMoney & ConstStart & ConstEnd & ConstContent
            Return Not (checkStr = String.Empty)
        End Get
    End Property

    ''' <summary>
    ''' One entry per key of _datainfos, filled in the constructor and overwritten by Validate. The
    ''' keys never change after construction.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    ''' <summary>
    ''' Shared by every instance. It is filled only by the first constructor call and then only
    ''' read, by Validate, GetErrorInfo and the _errNumber setup.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    Public Sub New()
        ' The rule table is built only when it does not exist yet. Later instances skip this block
        ' but still run the default-setting code below it.
        If IsNothing(_datainfos) Then
            _datainfos = New Dictionary(Of String, DataInfo)

            'DataInfoの作成 No.1 = Name, No.2 = DataType, No.3 = Length, No.4 = Requirement,  No.5 = TabIndex, No.6 = Tab名, No.7 = Category, No.8 = 条件番号, No.9 = Name2(使わない)
            'メディア番号
            _datainfos.Add("MediaNo", New DataInfo("メディア番号", 2, 8, DataInfo.enmRequirement.reqMust, -1, "工事情報", "基礎情報", -1, String.Empty))
            'メディア総枚数
            _datainfos.Add("MediaNum", New DataInfo("メディア総枚数", 2, 8, DataInfo.enmRequirement.reqMust, -1, "工事情報", "基礎情報", -1, String.Empty))
            'メディア種別
            _datainfos.Add("MediaKind", New DataInfo("メディア種別", 8, 127, DataInfo.enmRequirement.reqMust, -1, "工事情報", "基礎情報", -1, String.Empty))
            'メディアフォーマット
            _datainfos.Add("MediaFormat", New DataInfo("メディアフォーマット", 8, 127, DataInfo.enmRequirement.reqMust, -1, "工事情報", "基礎情報", -1, String.Empty))
            ' Folder-name rules use -1 for TabIndex and the condition number, and empty Tab and
            ' Category. GetErrorInfo therefore reports them with empty second and third fields.
            _datainfos.Add("PlanFolder", New DataInfo("施工計画書フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '施工計画書オリジナルファイルフォルダ名
            _datainfos.Add("PlanOriginal", New DataInfo("施工計画書オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '工程表フォルダ名
            _datainfos.Add("ScheFolder", New DataInfo("工程表フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '工程表オリジナルファイルフォルダ名
            _datainfos.Add("ScheOriginal", New DataInfo("工程表オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '打合せ簿フォルダ名
            _datainfos.Add("MeetFolder", New DataInfo("打合せ簿フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '打合せ簿オリジナルファイルフォルダ名
            _datainfos.Add("MeetOriginal", New DataInfo("打合せ簿オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '機材関係資料フォルダ名
            _datainfos.Add("MateFolder", New DataInfo("機材関係資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '機材関係資料オリジナルファイルフォルダ名
            _datainfos.Add("MateOriginal", New DataInfo("機材関係資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '施工関係資料フォルダ名
            _datainfos.Add("ProcFolder", New DataInfo("施工関係資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '施工関係資料オリジナルファイルフォルダ名
            _datainfos.Add("ProcOriginal", New DataInfo("施工関係資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))

            '検査関係資料フォルダ名
            _datainfos.Add("InspFolder", New DataInfo("検査関係資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '検査関係資料オリジナルファイルフォルダ名
            _datainfos.Add("InspOriginal", New DataInfo("検査関係資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '1.0.3 2006.11.22 都市機構要領対応 START
            '発生材関係資料関連フォルダ名
            _datainfos.Add("SalvFolder", New DataInfo("発生材関係資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '発生材関係資料関連オリジナルファイルフォルダ名
            _datainfos.Add("SalvOriginal", New DataInfo("発生材関係資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '1.0.3 2006.11.22 都市機構要領対応 END

            '図面フォルダ名
            _datainfos.Add("DrawFolder", New DataInfo("完成図フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '図面オリジナルファイルフォルダ名
            _datainfos.Add("DrawOriginal", New DataInfo("完成図オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '保全に関する資料フォルダ名
            _datainfos.Add("MainFolder", New DataInfo("保全に関する資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            '保全に関する資料オリジナルファイルフォルダ名
            _datainfos.Add("MainOriginal", New DataInfo("保全に関する資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))

            'その他資料フォルダ名
            _datainfos.Add("OthrFolder", New DataInfo("その他資料フォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))
            'その他資料オリジナルファイルフォルダ名
            _datainfos.Add("OthrOriginal", New DataInfo("その他資料オリジナルファイルフォルダ名", 8, 127, DataInfo.enmRequirement.reqConditional, -1, String.Empty, String.Empty, -1, String.Empty))


            '工事情報 No.1 = Name, No.2 = DataType, No.3 = Length, No.4 = Requirement,  No.5 = TabIndex, No.6 = Tab名, No.7 = Category, No.8 = 条件番号, No.9 = Name2(使わない)
            '工事番号
            _datainfos.Add("ConstNo", New DataInfo("工事番号", 2, 127, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工事名称
            _datainfos.Add("ConstName", New DataInfo("工事名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工事分野
            _datainfos.Add("ConstField", New DataInfo("工事分野", 5, 32, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工事業種
            _datainfos.Add("ConstIndustry", New DataInfo("工事業種", 5, 32, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工種
            _datainfos.Add("ConstKind", New DataInfo("工種", 5, 16384, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工法型式
            _datainfos.Add("ConstForm", New DataInfo("工法型式", 5, 16384, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '契約金額
            _datainfos.Add("ConstMoney", New DataInfo("契約金額", 2, 16, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工期開始日
            _datainfos.Add("ConstStart", New DataInfo("工期開始日", 4, 10, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工期終了日
            _datainfos.Add("ConstEnd", New DataInfo("工期終了日", 4, 10, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))
            '工事内容
            _datainfos.Add("ConstContent", New DataInfo("工事内容", 5, 254, DataInfo.enmRequirement.reqMust, -1, "工事情報", "工事情報", -1, String.Empty))

        End If
        ' Defaults are written straight to the fields, so no change notifications fire during
        ' construction. They run on every construction, not only the first, so each new record
        ' starts with the same folder names. Replace turns, for example, "DRAWINGF\ORG" into
        ' "DRAWINGF/ORG" and leaves names without a backslash unchanged.
        _drawFolder = "DRAWINGF".Replace("\", "/")
        _drawOriginal = "DRAWINGF\ORG".Replace("\", "/")
        _mainFolder = "MAINT".Replace("\", "/")
        _mainOriginal = "MAINT\ORG".Replace("\", "/")

        '2006.04.10 電子納品対応へ変更 START
        _planFolder = "PLAN".Replace("\", "/")
        _planOriginal = "PLAN\ORG".Replace("\", "/")
        _scheFolder = "SCHEDULE".Replace("\", "/")
        _scheOriginal = "SCHEDULE\ORG".Replace("\", "/")
        _meetFolder = "MEET".Replace("\", "/")
        _meetOriginal = "MEET\ORG".Replace("\", "/")
        _mateFolder = "MATERIAL".Replace("\", "/")
        _mateOriginal = "MATERIAL\ORG".Replace("\", "/")
        _procFolder = "PROCESS".Replace("\", "/")
        _procOriginal = "PROCESS\ORG".Replace("\", "/")
        '2006.04.10 電子納品対応へ変更 END

        _inspFolder = "INSPECT".Replace("\", "/")
        _inspOriginal = "INSPECT\ORG".Replace("\", "/")

        '1.0.3 2006.11.22 都市機構要領対応 START
        _salvFolder = "SALVAGE".Replace("\", "/")
        _salvOriginal = "SALVAGE\ORG".Replace("\", "/")
        '1.0.3 2006.11.22 都市機構要領対応 END

        _othrFolder = "OTHRS".Replace("\", "/")
        _othrOriginal = "OTHRS\ORG".Replace("\", "/")

        ' Every new record starts with ComData.enmKikan.Eizen. The Kikan setter raises no change
        ' notification.
        Kikan = ComData.enmKikan.Eizen

        ' This must follow the block above, because it needs _datainfos to exist. It gives the
        ' record one VAL_NO_ERROR entry for each rule key. Before the first Validate call,
        ' GetErrorNumber therefore returns VAL_NO_ERROR for any known key.
        For Each key As String In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next

    End Sub

    Dim _kikan As ComData.enmKikan

    ''' <summary>
    ''' Unlike the string properties, Kikan is not trimmed, raises no change notification and is
    ''' neither validated nor counted by HasValues. The getter returns by assigning to the property
    ''' name.
    ''' </summary>
    Public Property Kikan() As ComData.enmKikan
        Get
            Kikan = _kikan
        End Get
        Set(ByVal Value As ComData.enmKikan)
            _kikan = Value
        End Set
    End Property

    ''' <summary>
    ''' The copy keeps the same shared rule table. Its Kikan and string values are copied by
    ''' MemberwiseClone.
    ''' </summary>
    Public Function Clone() As IndexCInfo

        ' MemberwiseClone makes a shallow copy. The child objects and _errNumber are replaced
        ' below, so validating either one leaves what the other reports alone. String fields
        ' need no copy because strings are immutable.
        Dim obj As IndexCInfo = CType(Me.MemberwiseClone(), IndexCInfo)
        obj._errNumber = New Dictionary(Of String, Short)(_errNumber)

        ' At this point obj still refers to this record's child objects. Each one is replaced by
        ' the result of its own Clone, so later changes to the copy's children do not reach this
        ' record through a shared reference.
        obj.OrderData = obj.OrderData.Clone()
        obj.ContData = obj.ContData.Clone()

        ' A new list is built from the Clone of each InstInfo, in the same order. Adding or
        ' removing items on the copy's list then leaves this record's list unchanged.
        Dim b As New BindingListExt(Of InstInfo)
        For i = 0 To obj.InstData.Count - 1
            b.Add(obj.InstData.Item(i).Clone)
        Next

        obj.InstData = b

        obj.Other = obj.Other.Clone()

        Return obj

    End Function


    ''' <summary>
    ''' Runs every check even after a failure, so chkRlt collects counts from all fields and
    ''' children. It returns False when any field check or child check fails. chkRlt is passed ByRef
    ''' so the counts added here and by the children reach the caller.
    ''' </summary>
    Public Function Validate(ByVal info As FileInfo, ByRef chkRlt As CheckResult) As Boolean

        Dim st As Boolean = True
        Dim checkResult As Short
        Dim inputBuildCount As Integer = 0

        For Each key As String In _datainfos.Keys

            ' Reset for each key. A rule key with no Case below is therefore checked as "".
            Dim val As String = ""

            Select Case key
                Case "MediaNo"
                    val = MediaNo.Trim()
                Case "MediaNum"
                    val = MediaNum.Trim()
                Case "MediaKind"
                    val = MediaKind.Trim
                Case "MediaFormat"
                    val = MediaFormat.Trim
                Case "PlanFolder"
                    val = PlanFolder.Trim()
                Case "PlanOriginal"
                    val = PlanOriginal.Trim()
                Case "ScheFolder"
                    val = ScheFolder.Trim()
                Case "ScheOriginal"
                    val = ScheOriginal.Trim()
                Case "MeetFolder"
                    val = MeetFolder.Trim()
                Case "MeetOriginal"
                    val = MeetOriginal.Trim()
                Case "MateFolder"
                    val = MateFolder.Trim()
                Case "MateOriginal"
                    val = MateOriginal.Trim()
                Case "ProcFolder"
                    val = ProcFolder.Trim()
                Case "ProcOriginal"
                    val = ProcOriginal.Trim()
                Case "InspFolder"
                    val = InspFolder.Trim()
                Case "InspOriginal"
                    val = InspOriginal.Trim()
                Case "SalvFolder"
                    val = SalvFolder.Trim()
                Case "SalvOriginal"
                    val = SalvOriginal.Trim()
                Case "DrawFolder"
                    val = DrawFolder.Trim()
                Case "DrawOriginal"
                    val = DrawOriginal.Trim()
                Case "MainFolder"
                    val = MainFolder.Trim()
                Case "MainOriginal"
                    val = MainOriginal.Trim()
                Case "OthrFolder"
                    val = OthrFolder.Trim()
                Case "OthrOriginal"
                    val = OthrOriginal.Trim()
                Case "ConstNo"
                    val = ConstNo.Trim()
                Case "ConstName"
                    val = ConstName.Trim()
                Case "ConstField"
                    val = ConstField.Trim()
                Case "ConstIndustry"
                    val = ConstIndustry.Trim()
                Case "ConstKind"
                    val = ConstKind.Trim()
                Case "ConstForm"
                    val = ConstForm.Trim()
                Case "ConstMoney"
                    val = ConstMoney.Trim()
                Case "ConstStart"
                    ' Only the two date fields go through Utility.GetDateTimeFromPicker. Its
                    ' result is what CheckValue sees, not the stored text.
                    val = Utility.GetDateTimeFromPicker(ConstStart.Trim())
                Case "ConstEnd"
                    val = Utility.GetDateTimeFromPicker(ConstEnd.Trim())
                Case "ConstContent"
                    val = ConstContent.Trim()

            End Select

            ' Each value is checked against the rule registered under the same key. CheckValue
            ' returns a Short code that is compared with ComData constants below.
            checkResult = Validation.CheckValue(val, _datainfos(key))

            If checkResult <> ComData.VAL_NO_ERROR Then
                st = False
            End If
            ' Only the non-write, unused-character and over-length codes are counted. Any other
            ' non-VAL_NO_ERROR code still makes the result False but adds no count to chkRlt.
            Select Case checkResult
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1

            End Select

            ' This overwrites the code from any earlier Validate call. GetErrorNumber and
            ' GetErrorInfo therefore reflect only the latest run.
            _errNumber(key) = checkResult

        Next

        ' Order and contract data add their own errors to chkRlt. The child Validate calls return
        ' a Boolean, stored in checkResult as -1 (True, valid) or 0 (False, invalid).
        checkResult = OrderData.Validate(info, chkRlt)
        If checkResult = 0 Then st = False
        checkResult = ContData.Validate(info, chkRlt)
        If checkResult = 0 Then st = False
        Dim inputInstCount As Integer = 0

        ' inputInstCount counts the entries that hold values, and decides whether the first entry
        ' must be checked below.
        For Each inst As InstInfo In InstData

            ' An InstInfo that holds values is counted here. The count decides whether the
            ' fallback check after this loop runs.
            If inst.HasValues Then inputInstCount += 1
            checkResult = inst.Validate(info, chkRlt)
            If checkResult = 0 Then
                st = False
            End If

            ' inputBuildCount restarts for each entry and counts only that entry's buildings that
            ' hold values.
            inputBuildCount = 0
            ' Every building is validated whether or not it holds values. Only the ones that hold
            ' values are counted.
            For Each build As BuildInfo In inst.BuildData

                '2006.07.20 非表示の System.IndexOutOfRangeException 対応 START
                If build.HasValues Then
                    inputBuildCount += 1
                End If
                checkResult = build.Validate(info, chkRlt)
                If checkResult = 0 Then
                    st = False
                End If

            Next

            ' When an InstInfo holds values but none of its buildings do, its first building is
            ' validated again with the third argument True. This requires that InstInfo to have at
            ' least one BuildInfo, since Item(0) on an empty list throws. The And evaluates both
            ' sides.
            If inst.HasValues And inputBuildCount = 0 Then
                If Not inst.BuildData.Item(0).Validate(info, chkRlt, True) Then st = False
            End If

        Next

        ' This runs only when no InstInfo holds values and InstData has an item. It needs at least
        ' one BuildInfo in the first one, since Item(0) on an empty list throws. The first entry
        ' and its first building are then checked again with the third argument True.
        If inputInstCount = 0 AndAlso InstData.Count > 0 Then
            If Not InstData.Item(0).Validate(info, chkRlt, True) Then st = False
            If Not InstData.Item(0).BuildData.Item(0).Validate(info, chkRlt, True) Then st = False
        End If

        ' The OtherInfo check runs last. It adds to the same chkRlt, and its Boolean result is
        ' read as -1 or 0 like the other child results.
        checkResult = Other.Validate(chkRlt)
        If checkResult = 0 Then
            st = False
        End If

        ' True only if every field code equalled VAL_NO_ERROR and every child Validate call
        ' returned True.
        Return st

    End Function

    ''' <summary>
    ''' Looks up the code stored for a field name. A name that is not a _datainfos key, such as
    ''' "Kikan" or a child property, throws KeyNotFoundException.
    ''' </summary>
    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        Return _errNumber(name)
    End Function

    ''' <summary>
    ''' Builds one text line per field whose stored code is not zero. Fields that have not failed
    ''' since construction or the latest Validate are left out.
    ''' </summary>
    Public Function GetErrorInfo() As ArrayList

        Dim result As New ArrayList
        Dim errn As Short

        For Each key As String In _datainfos.Keys

            errn = _errNumber(key)

            If Not errn = 0 Then
                ' Joins code, Tab, Category and Name with commas. For a MediaNo failure with code
                ' n, the line is "n,工事情報,基礎情報,メディア番号". A folder-name failure gives
                ' "n,,,施工計画書フォルダ名" for PlanFolder.
                result.Add(String.Join(",", errn, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name))
            End If
        Next

        Return result

    End Function


End Class
