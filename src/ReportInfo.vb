' Holds one report's descriptive fields together with its list of original records and an "other"
' block, raising change notifications whenever a trimmed value actually changes. The constructor
' builds a per-field rule table and a per-field error table under the same keys, and `Validate`
' checks each field against its rule, tallying failures into the caller's `CheckResult`.
' `Validate` records one return code per field, then delegates to each `OriginalInfo` and to
' `Other`. `GetErrorInfo` later reads those codes back as comma-joined rows, so it reflects only
' the most recent `Validate` call.
Imports System.ComponentModel

''' <summary>
''' 報告書情報
''' </summary>
''' <remarks></remarks>
Public Class ReportInfo
    Inherits NotifyPropertyChanged

    Private _materialBKind As String = String.Empty
    Private _materialSKind As String = String.Empty
    Private _materialName As String = String.Empty
    Private _createDate As String = String.Empty
    Private _subTitle As String = String.Empty
    Private _fileName As String = String.Empty
    Private _softName As String = String.Empty

    ''' <summary>
    ''' Last check code per field, keyed exactly like `_datainfos`, so the subtitle entry is
    ''' "Subtitle". Every key starts at SUCCESS, and `Dictionary.Item` throws `KeyNotFoundException`
    ''' for any other name passed to `GetErrorNumber`.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    ''' <summary>
    ''' Built by each instance, whose isKoji sets its requirement rules.
    ''' </summary>
    Private _datainfos As Dictionary(Of String, DataInfo)
    ''' <summary>資料大分類</summary>
    Public Property MaterialBKind() As String
        Get
            Return _materialBKind
        End Get
        Set(ByVal value As String)
            ' Compared after trimming, so assigning "abc " when "abc" is stored raises no change.
            ' The event fires after the field is updated, so handlers read the new value. A
            ' Nothing value throws on Trim.
            If _materialBKind <> value.Trim Then
                _materialBKind = value.Trim
                OnPropertyChanged("MaterialBKind")
            End If
        End Set
    End Property
    ''' <summary>資料小分類</summary>
    Public Property MaterialSKind() As String
        Get
            Return _materialSKind
        End Get
        Set(ByVal value As String)
            If _materialSKind <> value.Trim Then
                _materialSKind = value.Trim
                OnPropertyChanged("MaterialSKind")
            End If
        End Set
    End Property
    ''' <summary>資料名称</summary>
    Public Property MaterialName() As String
        Get
            Return _materialName
        End Get
        Set(ByVal value As String)
            If _materialName <> value.Trim Then
                _materialName = value.Trim
                OnPropertyChanged("MaterialName")
            End If
        End Set
    End Property
    ''' <summary>資料作成日</summary>
    Public Property CreateDate() As String
        Get
            Return _createDate
        End Get
        Set(ByVal value As String)
            If _createDate <> value.Trim Then
                _createDate = value.Trim
                OnPropertyChanged("CreateDate")
            End If
        End Set
    End Property
    ''' <summary>資料副題</summary>
    Public Property SubTitle() As String
        Get
            Return _subTitle
        End Get
        Set(ByVal value As String)
            If _subTitle <> value.Trim Then
                _subTitle = value.Trim
                OnPropertyChanged("SubTitle")
            End If
        End Set
    End Property
    ''' <summary>資料ファイル名</summary>
    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            If _fileName <> value.Trim Then
                _fileName = value.Trim
                OnPropertyChanged("FileName")
            End If
        End Set
    End Property
    ''' <summary>資料ファイル作成ソフトウェア名</summary>
    Public Property SoftName() As String
        Get
            Return _softName
        End Get
        Set(ByVal value As String)
            If _softName <> value.Trim Then
                _softName = value.Trim
                OnPropertyChanged("SoftName")
            End If
        End Set
    End Property
    ''' <summary>原本情報</summary>
    Public Property OriginalData As BindingListExt(Of OriginalInfo)
    ''' <summary>その他</summary>
    Public Property Other As OtherInfo

    ''' <summary>資料情報有無</summary>
    Public ReadOnly Property HasValues As Boolean
        Get
            ' Because every setter trims, a field assigned only spaces is stored empty. The result
            ' is False only when all seven fields are empty.
            Dim chk As String
            chk = _createDate & _fileName & _materialBKind & _materialName & _materialSKind & _softName & _subTitle
            Return chk <> String.Empty
        End Get
    End Property
    ''' <summary>
    ''' `isKoji` swaps two rules. When True, the small category is reqMust and the creation date is
    ''' reqMove. When False, the small category is reqMove and the creation date is reqMust.
    ''' </summary>
    Public Sub New(isKoji As Boolean)
        OriginalData = New BindingListExt(Of OriginalInfo)
        Other = New OtherInfo(ComData.enumOtherType.rep)

        If IsNothing(_datainfos) Then
            _datainfos = New Dictionary(Of String, DataInfo)
            _datainfos.Add("MaterialBKind", New DataInfo("資料大分類", DataInfo.enmDataType.dtFreeChar, 128, DataInfo.enmRequirement.reqMust, -1, "資料情報", "資料情報"))
            _datainfos.Add("MaterialSKind", New DataInfo("資料小分類", DataInfo.enmDataType.dtFreeChar, 128, If(isKoji, DataInfo.enmRequirement.reqMust, DataInfo.enmRequirement.reqMove), -1, "資料情報", "資料情報"))
            _datainfos.Add("MaterialName", New DataInfo("資料名称", DataInfo.enmDataType.dtFreeChar, 128, DataInfo.enmRequirement.reqMust, -1, "資料情報", "資料情報"))
            _datainfos.Add("CreateDate", New DataInfo("資料作成日", DataInfo.enmDataType.dtCharNum, 10, If(isKoji, DataInfo.enmRequirement.reqMove, DataInfo.enmRequirement.reqMust), -1, "資料情報", "資料情報"))
            _datainfos.Add("Subtitle", New DataInfo("資料副題", DataInfo.enmDataType.dtFreeChar, 128, DataInfo.enmRequirement.reqConditional, -1, "資料情報", "資料情報"))
            _datainfos.Add("FileName", New DataInfo("資料ファイル名", DataInfo.enmDataType.dtFileName, 12, DataInfo.enmRequirement.reqMust, -1, "資料情報", "資料情報"))
            _datainfos.Add("SoftName", New DataInfo("資料ファイル作成ソフトウェア名", DataInfo.enmDataType.dtFreeChar, 128, DataInfo.enmRequirement.reqMust, -1, "資料情報", "資料情報"))
        End If

        ' Seeds one SUCCESS entry per rule key, so `GetErrorNumber` and `GetErrorInfo` can read
        ' any field before `Validate` has run.
        For Each key As String In _datainfos.Keys
            _errNumber.Add(key, ComConst.RCODE.SUCCESS)
        Next
    End Sub
    ''' <summary>
    ''' オブジェクトのコピーを返します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Clone() As ReportInfo
        ' `MemberwiseClone` copies the field references, so the copy shares this instance's
        ' `_datainfos` rule table, including the `isKoji` choice. The lines below replace the
        ' mutable parts.
        Dim ret As ReportInfo = DirectCast(Me.MemberwiseClone, ReportInfo)
        ' Each original record is cloned into a new list, so editing the copy's records leaves
        ' this instance's records untouched.
        Dim tmp As New BindingListExt(Of OriginalInfo)
        For i As Integer = 0 To ret.OriginalData.Count - 1 Step 1
            tmp.Add(ret.OriginalData(i).Clone)
        Next
        ret.OriginalData = tmp
        ret.Other = ret.Other.Clone

        ' The copy starts with every field at SUCCESS instead of carrying over this instance's
        ' error codes.
        ret._errNumber = New Dictionary(Of String, Short)
        For Each key As String In _datainfos.Keys
            ret._errNumber.Add(key, ComConst.RCODE.SUCCESS)
        Next

        Return ret
    End Function
    ''' <summary>
    ''' 全項目チェック
    ''' </summary>
    ''' <param name="info">フォルダー情報</param>
    ''' <param name="noDataErr">データ無しエラーは記録しない</param>
    ''' <returns>チェック結果</returns>
    ''' <remarks></remarks>
    Public Function Validate(info As FileInfo, noDataErr As Boolean, ByRef chkRlt As CheckResult _
                             , Optional fileNames As Dictionary(Of String, Short) = Nothing _
                             , Optional fileNamesOrg As Dictionary(Of String, Short) = Nothing) As Boolean
        Dim rcode As Short
        Dim ret As Boolean = True

        ' When `noDataErr` is False and all fields are empty, every field code is reset to SUCCESS
        ' and the function returns True without checking `OriginalData` or `Other`. When
        ' `noDataErr` is True, empty reports take the full check below.
        If (noDataErr = False) AndAlso (HasValues = False) Then
            '全項目に入力が無い場合はデータ無しエラー扱い
            For rInc As Integer = 0 To _errNumber.Count - 1
                _errNumber(_errNumber.Keys(rInc)) = ComConst.RCODE.SUCCESS
            Next
        Else
            ' Walks the rule keys, so a key with no matching `Case` would be checked with an empty
            ' value. The "Subtitle" key here must match the key used in the constructor.
            For Each key As String In _datainfos.Keys
                Dim val As String = ""
                Select Case key
                    Case "MaterialBKind"
                        val = MaterialBKind.Trim
                    Case "MaterialSKind"
                        val = MaterialSKind.Trim
                    Case "MaterialName"
                        val = MaterialName.Trim
                    Case "CreateDate"
                        val = CreateDate.Trim
                    Case "Subtitle"
                        val = SubTitle.Trim
                    Case "FileName"
                        val = FileName.Trim
                    Case "SoftName"
                        val = SoftName.Trim
                End Select
                ' Any code other than SUCCESS marks the whole report invalid, and the `Select`
                ' below adds one to the matching counter in the caller's `CheckResult`. `chkRlt`
                ' is passed `ByRef` so those increments reach the caller's variable even if
                ' `CheckResult` is a value type.
                rcode = Validation.CheckValue(val, _datainfos(key))
                If rcode <> ComConst.RCODE.SUCCESS Then
                    ret = False
                End If
                Select Case rcode
                    Case ComConst.RCODE.NOVALUE
                        chkRlt.NonWriteCount += 1
                    Case ComConst.RCODE.DATANG
                        chkRlt.NotUsedCharCount += 1
                    Case ComConst.RCODE.LENGTH
                        chkRlt.OverLengthCount += 1
                    Case ComConst.RCODE.SUCCESS
                        '存在しないファイルは使用不可
                        If key = "FileName" AndAlso val <> String.Empty Then
                            ' In multi-check mode the name is looked up in the caller's
                            ' `fileNames` dictionary instead of on disk. In this mode that
                            ' argument is needed despite being Optional.
                            If frmStart.MultiChecked Then
                                'チェック状況に合わせる
                                If Not fileNames.ContainsKey(val) Then
                                    rcode = ComData.VAL_NOTFOUND_ERROR
                                    chkRlt.NotFoundFileCount += 1
                                End If
                            Else
                                ' Builds the path root\folder\name from the `FileInfo` argument.
                                ' For example, a root of C:\r, a folder of A and a name of x.pdf
                                ' gives C:\r\A\x.pdf.
                                Dim fname As String = IO.Path.Combine(info.RootPath, info.FolderName, val)
                                If Not IO.File.Exists(fname) Then
                                    rcode = ComData.VAL_NOTFOUND_ERROR
                                    chkRlt.NotFoundFileCount += 1
                                End If
                            End If
                        End If
                End Select
                ' Stored after the file check, so a missing file overwrites SUCCESS with
                ' `VAL_NOTFOUND_ERROR` for this key.
                _errNumber(key) = rcode
            Next
            For rInc As Integer = 0 To OriginalData.Count - 1
                ' The Boolean result passes through a `Short`: True becomes -1 and False becomes
                ' 0, and `CBool` turns -1 back into True and 0 into False. Each record counts its
                ' own failures into the same `chkRlt` and is checked against `fileNamesOrg`.
                rcode = CShort(OriginalData(rInc).Validate(info, chkRlt, fileNamesOrg))  'SUCCESSの場合はTrue
                If Not CBool(rcode) Then
                    ret = False
                End If
            Next
            rcode = CShort(Other.Validate(chkRlt))  'SUCCESSの場合はTrue
            If Not CBool(rcode) Then
                ret = False
            End If
        End If

        Return ret
    End Function
    ''' <summary>
    ''' チェック結果のエラー番号を返す
    ''' </summary>
    ''' <param name="name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetErrorNumber(name As String) As Short
        ' Reads the code left by the last `Validate`, or SUCCESS if none has run.
        Return _errNumber.Item(name)
    End Function
    ''' <summary>
    ''' エラー情報取得
    ''' </summary>
    ''' <param name="count">行数</param>
    ''' <returns>エラー項目リスト</returns>
    ''' <remarks></remarks>
    Public Function GetErrorInfo(count As Integer) As ArrayList
        Dim ret As New ArrayList
        For Each key As String In _datainfos.Keys
            Dim tmp As Short = _errNumber.Item(key)
            ' Each failing field yields one row of code, tab, category, field label and `count`.
            ' For example, a failed file name with `count` 3 gives the code followed by
            ' ",資料情報,資料情報,資料ファイル名,3", since every field here uses 資料情報 for both tab and category.
            If tmp <> ComConst.RCODE.SUCCESS Then
                ret.Add(String.Join(",", New Object() {tmp, _datainfos(key).Tab, _datainfos(key).Category, _datainfos(key).Name, count.ToString}))
            End If
        Next
        ' Original records are numbered from 1 in list order and receive this report's trimmed
        ' file name, presumably to tag their rows. Their rows follow the field rows, and the rows
        ' from `Other` come last.
        Dim cnt As Integer = 1
        For Each dat As OriginalInfo In OriginalData
            ret.AddRange(dat.GetErrorInfo(cnt, FileName.Trim))
            cnt += 1
        Next

        ret.AddRange(Other.GetErrorInfo(FileName.Trim))

        Return ret
    End Function

End Class
