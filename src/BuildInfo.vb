''' <summary>
''' 建築物情報クラス
''' </summary>
''' <remarks></remarks>
Public Class BuildInfo
    Inherits NotifyPropertyChanged

    '建築物識別コード
    Private _buildCode As String = String.Empty
    '建築物名称
    Private _buildName As String = String.Empty
    '所在地
    Private _buildPlace As String = String.Empty
    '建築物基準点緯度
    Private _buildLati As String = String.Empty
    '建築物基準点経度
    Private _buildLong As String = String.Empty

    Property BuildCode() As String
        Get
            Return _buildCode
        End Get
        Set(ByVal value As String)
            ' The stored value is always trimmed, and the comparison uses the trimmed value, so
            ' setting "A " over "A" raises no change event. The value must not be Nothing, since
            ' Trim is called on it.
            If _buildCode <> value.Trim() Then
                _buildCode = value.Trim()
                OnPropertyChanged("BuildCode")
            End If
        End Set
    End Property

    Property BuildName() As String
        Get
            Return _buildName
        End Get
        Set(ByVal value As String)
            If _buildName <> value.Trim() Then
                _buildName = value.Trim()
                OnPropertyChanged("BuildName")
            End If
        End Set
    End Property

    Property BuildPlace() As String
        Get
            Return _buildPlace
        End Get
        Set(ByVal value As String)
            If _buildPlace <> value.Trim() Then
                _buildPlace = value.Trim()
                OnPropertyChanged("BuildPlace")
            End If
        End Set
    End Property

    Property BuildLati() As String
        Get
            Return _buildLati
        End Get
        Set(ByVal value As String)
            If _buildLati <> value.Trim() Then
                _buildLati = value.Trim()
                OnPropertyChanged("BuildLati")
            End If
        End Set
    End Property

    Property BuildLong() As String
        Get
            Return _buildLong
        End Get
        Set(ByVal value As String)
            If _buildLong <> value.Trim() Then
                _buildLong = value.Trim()
                OnPropertyChanged("BuildLong")
            End If
        End Set
    End Property

    Public ReadOnly Property HasValues() As Boolean
        Get
            ' The five fields are concatenated, so this is True when any one of them is non-empty.
            ' Because the setters trim, a field given only spaces stays empty and does not count.
            Return (_buildCode + _buildName + _buildPlace + _buildLati + _buildLong) <> String.Empty
        End Get
    End Property

    ''' <summary>
    ''' The field rules are shared by every instance and built by the first constructor. A size
    ''' change made through chgKikan therefore applies to all instances.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    ''' <summary>
    ''' Error codes are kept per instance, under the same keys as the shared rules.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        If IsNothing(_datainfos) Then
            ' Each key must equal a property name, because Validate reads values with CallByName
            ' on the key and stores the error code under it.
            _datainfos = New Dictionary(Of String, DataInfo)
            '建築物情報
            _datainfos.Add("BuildCode", New DataInfo("建築物識別コード", 2, 8, DataInfo.enmRequirement.reqMust, -1, "施設情報", "建築物情報", -1, String.Empty))
            _datainfos.Add("BuildName", New DataInfo("建築物名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, "施設情報", "建築物情報", -1, String.Empty))
            _datainfos.Add("BuildPlace", New DataInfo("所在地", 5, 254, DataInfo.enmRequirement.reqMust, -1, "施設情報", "建築物情報", -1, String.Empty))
            _datainfos.Add("BuildLati", New DataInfo("建築物基準点緯度", 2, 9, DataInfo.enmRequirement.reqMust, -1, "施設情報", "建築物情報", -1, String.Empty))
            _datainfos.Add("BuildLong", New DataInfo("建築物基準点経度", 2, 10, DataInfo.enmRequirement.reqMust, -1, "施設情報", "建築物情報", -1, String.Empty))
        End If

        ' Every key starts with no error, so GetErrorNumber finds an entry for each property
        ' before any validation.
        For Each key In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next
    End Sub

    ''' <summary>
    ''' コピー（エラー番号は別に持つ）
    ''' </summary>
    Public Function Clone() As BuildInfo
        ' The shallow copy shares the string values. The error dictionary is copied, so validating
        ' the clone leaves the original's codes unchanged.
        Dim newObj As BuildInfo = DirectCast(MemberwiseClone, BuildInfo)
        newObj._errNumber = New Dictionary(Of String, Short)(_errNumber)
        Return newObj
    End Function

    ''' <summary>
    ''' 該当データクラスのチェック
    ''' </summary>
    ''' <param name="info">操作対象ディレクトリ情報</param>
    ''' <param name="noDataErr">未入力も必須未記入とする</param>
    ''' <returns>[True]データクラス正常　[False]データクラス異常</returns>
    Public Function Validate(ByVal info As FileInfo, ByRef chkRlt As CheckResult, Optional ByVal noDataErr As Boolean = False) As Boolean
        Dim isValid As Boolean = True
        Dim retVal As Short

        ' A wholly empty record counts as valid unless noDataErr is set. All codes are reset, and
        ' chkRlt is not touched.
        If Not noDataErr AndAlso Not Me.HasValues() Then
            For Each key As String In _datainfos.Keys
                _errNumber(key) = ComData.VAL_NO_ERROR
            Next
            Return True
        End If

        For Each key As String In _datainfos.Keys
            Dim val As String = CStr(CallByName(Me, key, CallType.Get))

            retVal = Validation.CheckValue(val, _datainfos(key))
            ' The latitude and longitude format checks run only after the general check passes on
            ' a non-empty value, so each field keeps a single code.
            If retVal = ComData.VAL_NO_ERROR AndAlso val <> String.Empty Then
                Select Case key
                    Case "BuildLati"
                        retVal = Validation.chkLatitude(val)
                    Case "BuildLong"
                        retVal = Validation.chkLongitude(val)
                End Select
            End If

            ' Only these three codes are counted. Any other non-zero code still makes the result
            ' False but adds to no counter.
            Select Case retVal
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
            End Select
            ' The loop does not stop at the first error, so every field gets a fresh code and is
            ' counted.
            If retVal <> ComData.VAL_NO_ERROR Then
                isValid = False
            End If
            _errNumber(key) = retVal
        Next

        Return isValid
    End Function

    ''' <summary>
    ''' Because the rules are shared, this resizes the code field for every instance, to 8 for Eizen
    ''' and to 127 otherwise.
    ''' </summary>
    Public Sub chgKikan(ByVal kikan As Integer)
        If kikan = ComData.enmKikan.Eizen Then
            _datainfos.Item("BuildCode").setSize(8)
        Else
            _datainfos.Item("BuildCode").setSize(127)
        End If
    End Sub

    ''' <summary>
    ''' A name that is not one of the five keys throws KeyNotFoundException.
    ''' </summary>
    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        Return _errNumber(name)
    End Function

    ''' <summary>
    ''' 該当データのエラー情報を取得
    ''' </summary>
    ''' <param name="rowNum">行番号</param>
    ''' <param name="instCode">施設識別コード</param>
    ''' <returns>エラー情報配列</returns>
    Public Function GetErrorInfo(ByVal rowNum As Integer, ByVal instCode As String) As ArrayList
        ' Each field with an error adds one comma-joined string: the code, Tab, Category, Name,
        ' the row number, then the facility code with its label.
        Dim errInfo As New ArrayList
        For Each key As String In _datainfos.Keys
            Dim num As Short = _errNumber(key)
            If num <> ComData.VAL_NO_ERROR Then
                errInfo.Add(String.Join(",", {num, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name, rowNum.ToString, "施設識別コード：" & instCode}))
            End If
        Next
        Return errInfo
    End Function

End Class
