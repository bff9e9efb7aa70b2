''' <summary>
''' 契約情報
''' </summary>
''' <remarks></remarks>
Public Class ContInfo
    Inherits NotifyPropertyChanged

#Region "Parameter"
    ''' <summary>チェック対象属性（名称、コード、ファイル名、副題など）</summary>
    Dim _errNumber As Dictionary(Of String, Short)

    ''' <summary>チェック項目属性</summary>
    Dim _contCode As String
    Dim _contName As String

    ''' <summary>
    ''' Built once by the first constructor and shared by all instances. Its keys must equal the
    ''' property names matched in Validate, and they also become the keys of _errNumber.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)
#End Region

#Region "Property"

    ''' <summary>契約コード</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ContCode As String
        Set(value As String)
            ' The comparison uses the trimmed value, so adding or removing only outer spaces
            ' raises no notification. The event fires after the field is assigned, and a Nothing
            ' value throws on Trim.
            If _contCode <> value.Trim Then
                _contCode = value.Trim
                OnPropertyChanged("ContCode")
            End If
        End Set
        Get
            Return _contCode
        End Get
    End Property

    ''' <summary>契約名称</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ContName As String
        Set(value As String)
            If _contName <> value.Trim Then
                _contName = value.Trim
                OnPropertyChanged("ContName")
            End If
        End Set
        Get
            Return _contName
        End Get
    End Property

#End Region

#Region "Method"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        _contCode = String.Empty
        _contName = String.Empty
        _errNumber = New Dictionary(Of String, Short)

        If IsNothing(_datainfos) = True Then
            '項目属性名は変更しない事！
            _datainfos = New Dictionary(Of String, DataInfo)
            _datainfos.Add("ContCode", New DataInfo("受注者コード", 2, 127, DataInfo.enmRequirement.reqMust, -1, DefXml.CONST_INFO, DefXml.CONT_CODE, -1, String.Empty))
            _datainfos.Add("ContName", New DataInfo("受注者名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, DefXml.CONST_INFO, DefXml.CONT_NAME, -1, String.Empty))
        End If

        ' Every key starts at 0, the no-error code. GetErrorNumber throws for a name not added
        ' here.
        For Each key As String In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next
    End Sub

    ''' <summary>
    ''' 値のコピー.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As ContInfo
        ' MemberwiseClone is shallow, so the copy gets its own _errNumber. Validating either one
        ' leaves the other's error numbers alone.
        Dim copy As ContInfo = CType(MyBase.MemberwiseClone(), ContInfo)
        copy._errNumber = New Dictionary(Of String, Short)(_errNumber)
        Return copy
    End Function

    ''' <summary>
    ''' 入力値のチェック
    ''' </summary>
    ''' <param name="info"></param>
    ''' <param name="chkRlt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(info As FileInfo, ByRef chkRlt As CheckResult) As Boolean
        Dim propertyIsValid As Boolean = True    '型式チェック正常判断用

        For Each key In _datainfos.Keys
            Dim res As Short 'チェック結果コード
            Dim val As String = ""
            Select Case key
                Case "ContCode"
                    val = ContCode.Trim
                Case "ContName"
                    val = ContName.Trim
            End Select
            ' Codes 1 to 3 each have a counter in chkRlt. Any nonzero code marks the result
            ' invalid, including a code without a counter.
            res = Validation.CheckValue(val, _datainfos(key))

            If res <> ComData.VAL_NO_ERROR Then
                propertyIsValid = False
            End If
            Select Case res
                Case ComData.VAL_NONWRITE_ERROR
                    ' Counters are only added to, never reset here, so one CheckResult can total
                    ' several records. ByRef keeps the counts even if CheckResult is a structure.
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
            End Select
            If res = ComData.VAL_NO_ERROR Then
                If key = "FileName" Then
                    Dim fullname As String = IO.Path.Combine(info.RootPath, info.OriginalFileFolderName, val)
                    '入力値が問題なかった場合に、ファイルの存在を確認する
                    If IO.File.Exists(fullname) = False Then
                        res = ComData.VAL_NOTFOUND_ERROR
                        chkRlt.NotFoundFileCount += 1
                    End If
                End If
            End If
            ' Overwritten on every call, so GetErrorNumber reports the latest Validate.
            _errNumber(key) = res
        Next
        Return propertyIsValid
    End Function

    ''' <summary>プロパティに応じたエラー番号を返す
    ''' </summary>
    ''' <param name="name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Function GetErrorNumber(name As String) As Short
        Return _errNumber(name)
    End Function

#End Region

End Class
