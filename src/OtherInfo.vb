''' <summary>
''' Holds one record's acceptance text and a variable list of reserved-data text boxes, and
''' validates each value against shared DataInfo rules. Unlike OriginalInfo, it keeps a list of
''' codes for each key, one per value, so every reserved row has its own code; each list is Nothing
''' until Validate runs. InsertErrorNumber, RemoveErrorNumber and ChangeErrorNumber keep a list
''' aligned when rows are added, removed or swapped. GetErrorInfo turns the stored codes into
''' comma-joined lines, taking the tab and category from the enumOtherType passed at construction.
''' </summary>
Public Class OtherInfo
    Inherits NotifyPropertyChanged

    Private _accept As String = String.Empty

    ''' <summary>
    ''' A Nothing value means Validate has not yet produced codes for that key; GetErrorNumber then
    ''' reports no error, and the list-editing methods return without doing anything.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, List(Of Short))

    ''' <summary>
    ''' Used only by GetErrorInfo to choose the tab and category text.
    ''' </summary>
    Private _type As ComData.enumOtherType

    Public Property Accept() As String
        Set(ByVal value As String)
            If Me._accept <> value.Trim Then
                Me._accept = value.Trim
                OnPropertyChanged("Accept")
            End If
        End Set
        Get
            Return _accept
        End Get
    End Property

    ''' <summary>
    ''' Validate reads each box's Text, one value per row.
    ''' </summary>
    Public Property ReservedData As New BindingListExt(Of TextBox)

    Private Shared _datainfos As Dictionary(Of String, DataInfo)

    Public Sub New(ByVal type As ComData.enumOtherType)
        _type = type

        ' Whichever type is constructed first builds the table with the drawing-original tab;
        ' GetErrorInfo substitutes other labels for koji and gyomu.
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
            _datainfos.Add("Accept", New DataInfo(
                           "受注者説明文",        'パラメータ名
                           DataInfo.VAL_CHARCHK_MSAN,
                           254,                         'バイト数
                           DataInfo.enmRequirement.reqOptional,
                           -1,
                           "図面オリジナル情報",
                           "その他",
                           -1,
                           ""))

            _datainfos.Add("ReservedData", New DataInfo(
                           "予備",        'パラメータ名
                           DataInfo.VAL_CHARCHK_MSAN,
                           254,                         'バイト数
                           DataInfo.enmRequirement.reqOptional,
                           -1,
                           "図面オリジナル情報",
                           "その他",
                           -1,
                           ""))
        End If

        For Each ky As String In _datainfos.Keys
            _errNumber.Add(ky, Nothing)
        Next

    End Sub

    Public Function Clone() As OtherInfo
        ' The shallow copy leaves ReservedData and _errNumber pointing at the original's objects.
        ' ReservedData is rebuilt with new TextBoxes holding the same text, and _errNumber with
        ' copies of its lists.
        Dim rtn As OtherInfo = Me.MemberwiseClone()
        rtn._errNumber = _errNumber.ToDictionary(Function(e) e.Key, Function(e) If(e.Value Is Nothing, Nothing, New List(Of Short)(e.Value)))

        Dim list As New BindingListExt(Of TextBox)
        ' At this point rtn.ReservedData still refers to the source list, so the text is copied
        ' from the original rows.
        For i As Integer = 0 To rtn.ReservedData.Count - 1
            list.Add(New TextBox())
            list.Item(i).Text = rtn.ReservedData(i).Text
        Next
        rtn.ReservedData = list

        Return rtn
    End Function

    ''' <summary>
    ''' Returns at the first row with non-blank text; an empty list gives False.
    ''' </summary>
    Public Function HasReservedData() As Boolean
        Dim hasVal As Boolean = False
        For i As Integer = 0 To ReservedData.Count - 1
            If Not ReservedData(i).Text.Trim = String.Empty Then
                hasVal = True
                Exit For
            End If
        Next
        Return hasVal
    End Function

    Public Function Validate(ByRef chkRlt As CheckResult) As Boolean
        Dim rtn As Boolean = True
        For Each ky As String In _datainfos.Keys
            Dim num As Short
            Dim val As String() = Nothing
            Select Case ky
                Case "Accept"
                    ' Wrapping the single value in an array lets both keys share the loop below;
                    ' the setter has already trimmed it.
                    val = New String() {Me.Accept}
                Case "ReservedData"
                    ' With zero rows this gives an empty array, so no code is produced.
                    ReDim val(ReservedData.Count - 1)
                    For i As Integer = 0 To ReservedData.Count - 1
                        val(i) = ReservedData(i).Text
                    Next
                Case Else
            End Select
            ' A new list on each call, so code i matches ReservedData row i as it stood when
            ' validated.
            Dim nums As New List(Of Short)
            For cnt As Integer = 0 To val.Length - 1
                num = Validation.CheckValue(val(cnt), _datainfos(ky))

                If num <> ComData.VAL_NO_ERROR Then rtn = False

                Select Case num
                    Case ComData.VAL_NONWRITE_ERROR
                        chkRlt.NonWriteCount += 1
                    Case ComData.VAL_NOTUSEDCHAR_ERROR
                        chkRlt.NotUsedCharCount += 1
                    Case ComData.VAL_OVERLENGTH_ERROR
                        chkRlt.OverLengthCount += 1
                    Case Else
                End Select
                nums.Add(num)

                ' The assignment sits inside the inner loop, so a key with no values keeps the
                ' list it had before.
                _errNumber(ky) = nums
            Next

        Next

        Return rtn
    End Function

    Public Overrides Function GetErrorNumber(ByVal name As String) As Short
        ' Reads index 0, which for ReservedData is the first row's code.
        Return GetErrorNumber(name, 0)
    End Function

    Public Overloads Function GetErrorNumber(ByVal name As String, ByVal index As Integer) As Short
        If IsNothing(_errNumber(name)) Then Return ComData.VAL_NO_ERROR
        ' An index past the end of the list counts as no error rather than throwing.
        If index > _errNumber(name).ToArray.Count - 1 Then Return ComData.VAL_NO_ERROR
        Return _errNumber(name).ToArray()(index)
    End Function

    ''' <summary>
    ''' Swaps two codes; both indexes must be inside the list.
    ''' </summary>
    Public Sub ChangeErrorNumber(ByVal name As String, ByVal index1 As Integer, ByVal index2 As Integer)
        If _errNumber(name) Is Nothing Then Exit Sub

        Dim val As Short = _errNumber(name)(index1)
        _errNumber(name)(index1) = _errNumber(name)(index2)
        _errNumber(name)(index2) = val
    End Sub

    ''' <summary>
    ''' Appends an OK code and bubbles it down to index. For example, [3,1,2] with index 1 becomes
    ''' [3,1,2,0], then [3,1,0,2], then [3,0,1,2].
    ''' </summary>
    Public Sub InsertErrorNumber(ByVal name As String, ByVal index As Integer)
        If _errNumber(name) Is Nothing Then Exit Sub

        _errNumber(name).Add(ComData.VAL_NO_ERROR)
        For i As Integer = _errNumber(name).Count - 1 To index + 1 Step -1
            ChangeErrorNumber(name, i, i - 1)
        Next
    End Sub

    Public Sub RemoveErrorNumber(ByVal name As String, ByVal index As Integer)
        If _errNumber(name) Is Nothing Then Exit Sub

        ' Throws if index is outside the list.
        _errNumber(name).RemoveAt(index)
    End Sub

    Public Function GetErrorInfo(ByVal filename As String) As ArrayList
        Dim rtn As New ArrayList
        Dim num As Short
        Dim rowNum As Integer
        ' The file label is added only when a name is given.
        Dim val As String = If(filename = String.Empty, String.Empty, "選択ファイル名：" & filename)

        ' Nothing is reported unless at least one reserved row has text, even if Accept has a
        ' failing code.
        If HasReservedData() Then
            Dim tab As String = String.Empty
            Dim category As String = String.Empty
            For Each ky As String In _datainfos.Keys
                ' Restarted for each key, so rows count from 1 within each field.
                rowNum = 1

                Select Case _type
                    Case ComData.enumOtherType.koji, ComData.enumOtherType.gyomu
                        tab = ComData.TAB_SHISETSU
                        category = "予備"
                    Case ComData.enumOtherType.draw, ComData.enumOtherType.rep
                        tab = _datainfos(ky).Tab
                        category = _datainfos(ky).Category
                    Case Else
                End Select

                For Each val2 As Short In _errNumber(ky)
                    num = val2
                    If num <> ComData.VAL_NO_ERROR Then
                        Select Case ky
                            Case "Accept"
                                ' Accept has a single value, so its line carries -1 as the row.
                                rtn.Add(String.Join(",", {num,
                                                      tab,
                                                      category,
                                                      _datainfos(ky).Name,
                                                      -1,
                                                      val}))
                            Case "ReservedData"
                                rtn.Add(String.Join(",", {num,
                                                      tab,
                                                      category,
                                                      _datainfos(ky).Name,
                                                      rowNum.ToString(),
                                                      val}))
                            Case Else
                        End Select
                    End If

                    ' Advances for OK codes too, so rowNum stays the 1-based position of the row
                    ' in the list.
                    rowNum += 1
                Next
            Next
        End If

        Return rtn
    End Function

End Class
