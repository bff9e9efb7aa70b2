' Holds the works data for a media index XML file and moves it between memory and disk. The
' constructor pre-fills 30 facility slots, each with 30 building slots, plus 3 spare text fields.
' ReadXml fills that structure through an XmlDoc cursor, MergeXml appends facilities and buildings
' from a further media's file, and SaveXml writes everything back as Shift_JIS XML with a DOCTYPE.
' A cloned backup lets CancelEdit return to the state of the last AcceptEdit, which the
' constructors, ReadXml and MergeXml call after they succeed. Section reading pairs each
' MoveToChildNode with BackToParentNode so every section search starts from the root element.
Imports System.IO
Imports System.Text

Public Class IndexC
    '------------------------------------------------------------------------------
    '   宣言部
    '------------------------------------------------------------------------------
    '対象のフォルダが指す情報
    Dim _soft As New SoftwareInfo               'ソフトウェア情報
    ''' <summary>
    ''' The constructors and CancelEdit replace this reference with a new object, so a caller that
    ''' kept the object returned by ConstData before CancelEdit still holds the discarded data.
    ''' </summary>
    Dim _constData As New IndexCInfo            '工事情報（工事本体デザイナが受けもつデータ）
    ''' <summary>
    ''' Only ReadXml moves this cursor. MergeXml loads into its own local XmlDoc, so a merge leaves
    ''' this one where the last read left it.
    ''' </summary>
    Dim _xml As XmlDoc                          'XMLに情報を書き込む機能を受けもつクラス
    Dim _rootPath As String                     'パス（フォルダ情報）
    Dim _fileInfo As FileInfo                   'ファイルの情報を格納する型
    ''' <summary>
    ''' AcceptEdit replaces this with a fresh clone, and CancelEdit clones it again rather than
    ''' handing it over, so the same snapshot can be restored any number of times.
    ''' </summary>
    Dim _backUpData As New IndexCInfo           '編集を開始する際に現在のデータを格納するオブジェクト
    ''' <summary>
    ''' Validate sets this flag, and nothing in this class clears it. The copy constructor leaves it
    ''' at its default of False.
    ''' </summary>
    Dim _checked As Boolean = False             'オブジェクト内のデータに対するチェックが済んでいるかどうかを示すフラグ
    ''' <summary>
    ''' This is set only when ReadXml succeeds. After construction or a merge alone it stays
    ''' Nothing.
    ''' </summary>
    Dim _hash As String                         '読み込みを行った場合のXMLファイルのハッシュ値
    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：コンストラクタ
    '------------------------------------------------------------------------------
    Public Sub New(rootPath As String)
        ' The slots are built up front so the reading code can fill them in place by index. The
        ' lists grow only when a file holds more entries than the slots already made.
        _xml = New XmlDoc
        Dim ct As Integer

        '工事情報の中のDataを初期化
        _constData = New IndexCInfo

        '施設情報を最大数（現在30）に制限

        For ct = 1 To 30
            _constData.InstData.Add(New InstInfo())
            For a = 1 To 30
                ' Thirty facilities with thirty buildings each gives 900 empty BuildInfo objects
                ' before any file is read.
                _constData.InstData(ct - 1).BuildData.Add(New BuildInfo())
            Next
        Next

        '予備を3つに制限
        For i = 1 To 3
            ' Spare values live in TextBox objects and are read and written through their Text
            ' property, both here and in SaveXml.
            _constData.Other.ReservedData.Add(New TextBox)
        Next

        'ファイルの情報を初期化
        _fileInfo = New FileInfo("INDEX_C.XML", "IDXC_B04.DTD", "constdata", "", 0, "", "")

        'ルートパスをセット
        _fileInfo.RootPath = rootPath
        ' Saved and FolderExists use this field, while the parameterless SaveXml uses the RootPath
        ' stored in _fileInfo. Both get the same value here.
        _rootPath = rootPath
        '現在のデータをバックアップデータとしてコピー
        AcceptEdit()
    End Sub

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：コピーコンストラクタ
    '------------------------------------------------------------------------------
    Public Sub New(source As IndexC)
        ' The file info and the works data are cloned, the root path is taken over and the copy is
        ' the snapshot for CancelEdit. _hash and _checked stay unset.
        _xml = New XmlDoc
        _rootPath = source._rootPath
        _fileInfo = source.FileInfo.Clone
        _constData = source.ConstData.Clone
        AcceptEdit()
    End Sub

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ファイルが存在するならTrueを返すプロパティ
    '------------------------------------------------------------------------------
    Public ReadOnly Property Saved As Boolean
        Get
            ' The check looks for root\FolderName\XmlFile. It tells only whether the file exists
            ' on disk, not whether it matches the data in memory.
            Dim path As String = IO.Path.Combine(_rootPath, _fileInfo.FolderName, _fileInfo.XmlFile)
            Return IO.File.Exists(path)
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：対応するフォルダが存在するならTrueを返すプロパティ
    '------------------------------------------------------------------------------
    Public ReadOnly Property FolderExists As Boolean
        Get
            ' The folder is only checked here, not created. SaveXml creates it when it is missing.
            Dim path As String = IO.Path.Combine(_rootPath, _fileInfo.FolderName)
            Return IO.Directory.Exists(path)
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：工事情報を格納しているオブジェクトを得る
    '------------------------------------------------------------------------------
    Public ReadOnly Property ConstData() As IndexCInfo
        Get
            ' The live object is returned, not a copy. Edits made through it change the current
            ' data directly and last only until the next CancelEdit.
            Return _constData
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ソフトウェア情報を格納しているオブジェクトを得る
    '------------------------------------------------------------------------------
    Public ReadOnly Property SoftWare() As SoftwareInfo
        Get
            ' The software block is written by SaveXml but never filled from a file in this class,
            ' so it always carries whatever SoftwareInfo holds by default.
            Return _soft
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ファイルの情報を格納するオブジェクトを得る
    '------------------------------------------------------------------------------
    Public ReadOnly Property FileInfo() As FileInfo
        Get
            Return _fileInfo
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：オブジェクト内のデータのチェックが済んでいるかどうかを得る
    '------------------------------------------------------------------------------
    Public ReadOnly Property Checked() As Boolean
        Get
            Return _checked
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：読み込みを行った場合のXMLファイルのハッシュ値を得る
    '------------------------------------------------------------------------------
    Public ReadOnly Property Hash() As String
        Get
            ' The hash is taken from the file on disk after it has been parsed and accepted, so a
            ' failed read keeps the previous value.
            Return _hash
        End Get
    End Property

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：XMLから読み込んだデータをメンバ変数にセットする関数
    '------------------------------------------------------------------------------
    Private Function GetDataFromXml() As Boolean

        ' Only bo_OrderDataSet is raised in this method. It stops both the orderer and the
        ' contractor loops once 100 elements have been read.
        Dim bo_OrderDataSet As Boolean = False, bo_BuildDataSet As Boolean = False, bo_OtherDataSet As Boolean = False
        Dim i As Integer = 0, str As String
        Dim jj As Integer = 0
        Dim n As Integer, m As Short, o As Short
        Dim over As String

        Dim cst As IndexCInfo
        '------------------------------------------------------------------------------
        '   基礎情報を読み込む
        '------------------------------------------------------------------------------
        If _xml.MoveToChildNode("基礎情報", 0) = True Then
            '基礎情報を格納しているオブジェクトを取得
            cst = _constData

            ' Each value is looked up by element name at index 0 under the current node, so only
            ' the first occurrence counts and the order of elements in the file does not matter.
            cst.MediaNo = Utility.GetXmlDataOf("メディア番号", _xml, 0)            'メディア番号を取得
            cst.MediaNum = Utility.GetXmlDataOf("メディア総枚数", _xml, 0)			'メディア総枚数（円の中の数字）
            str = Utility.GetXmlDataOf("メディア種別", _xml, 0)                   'メディア種別
            ' An empty media kind falls back to CD-R and an empty format to JOLIET, so a file
            ' without these values still gets one in memory and on the next save.
            If str = "" Then str = "CD-R"
            cst.MediaKind = str
            str = Utility.GetXmlDataOf("メディアフォーマット", _xml, 0)                'メディアフォーマット
            If str = "" Then str = "JOLIET"
            cst.MediaFormat = str
            cst.PlanFolder = Utility.GetXmlDataOf("施工計画書フォルダ名", _xml, 0)      '施工計画書フォルダ名
            cst.PlanOriginal = Utility.GetXmlDataOf("施工計画書オリジナルファイルフォルダ名", _xml, 0)  '施工計画書オリジナルファイルフォルダ名
            cst.ScheFolder = Utility.GetXmlDataOf("工程表フォルダ名", _xml, 0)     '工程表フォルダ名
            cst.ScheOriginal = Utility.GetXmlDataOf("工程表オリジナルファイルフォルダ名", _xml, 0) '工程表オリジナルファイルフォルダ名
            cst.MeetFolder = Utility.GetXmlDataOf("打合せ簿フォルダ名", _xml, 0)       '打合せ簿フォルダ名
            cst.MeetOriginal = Utility.GetXmlDataOf("打合せ簿オリジナルファイルフォルダ名", _xml, 0)   '打合せ簿オリジナルファイルフォルダ名
            cst.MateFolder = Utility.GetXmlDataOf("機材関係資料フォルダ名", _xml, 0)      '機材関係資料フォルダ名
            cst.MateOriginal = Utility.GetXmlDataOf("機材関係資料オリジナルファイルフォルダ名", _xml, 0)  '機材関係資料オリジナルファイルフォルダ名
            cst.ProcFolder = Utility.GetXmlDataOf("施工関係資料フォルダ名", _xml, 0)       '施工関係資料フォルダ名
            cst.ProcOriginal = Utility.GetXmlDataOf("施工関係資料オリジナルファイルフォルダ名", _xml, 0)   '施工関係資料オリジナルファイルフォルダ名
            cst.InspFolder = Utility.GetXmlDataOf("検査関係資料フォルダ名", _xml, 0)       '検査関係資料フォルダ名
            cst.InspOriginal = Utility.GetXmlDataOf("検査関係資料オリジナルファイルフォルダ名", _xml, 0)   '検査関係資料オリジナルファイルフォルダ名
            cst.SalvFolder = Utility.GetXmlDataOf("発生材関係資料フォルダ名", _xml, 0)          '発生材関係資料フォルダ名
            cst.SalvOriginal = Utility.GetXmlDataOf("発生材関係資料オリジナルファイルフォルダ名", _xml, 0)      '発生材関係資料オリジナルファイルフォルダ名
            cst.DrawFolder = Utility.GetXmlDataOf("完成図フォルダ名", _xml, 0)      '完成図フォルダ名
            cst.DrawOriginal = Utility.GetXmlDataOf("完成図オリジナルファイルフォルダ名", _xml, 0)  '完成図オリジナルファイルフォルダ名
            cst.MainFolder = Utility.GetXmlDataOf("保全に関する資料フォルダ名", _xml, 0)      '保全に関する資料フォルダ名
            cst.MainOriginal = Utility.GetXmlDataOf("保全に関する資料オリジナルファイルフォルダ名", _xml, 0)  '保全に関する資料オリジナルファイルフォルダ名
            cst.OthrFolder = Utility.GetXmlDataOf("その他資料フォルダ名", _xml, 0)      'その他資料フォルダ名
            cst.OthrOriginal = Utility.GetXmlDataOf("その他資料オリジナルファイルフォルダ名", _xml, 0)  'その他資料オリジナルファイルフォルダ名

            cst = Nothing
            ' The result of BackToParentNode is ignored. The step is needed so the next section's
            ' MoveToChildNode starts its search from the root again.
            If _xml.BackToParentNode() = False Then
            End If
        End If

        '------------------------------------------------------------------------------
        '   工事情報を読み込む（工事本体デザイナが保有する工事情報とは別です）
        '------------------------------------------------------------------------------
        If _xml.MoveToChildNode("工事情報", 0) = True Then
            '工事情報オブジェクトを取得
            With _constData
                .ConstNo = Utility.GetXmlDataOf("工事番号", _xml, 0)                '工事番号を取得
                .ConstName = Utility.GetXmlDataOf("工事名称", _xml, 0)           '工事名称
                .ConstField = Utility.GetXmlDataOf("工事分野", _xml, 0)          '工事分野
                .ConstIndustry = Utility.GetXmlDataOf("工事業種", _xml, 0)     '工事業種

                '工種は複数回まで指定可能
                i = 0
                Dim tmpKind As List(Of String) = New List(Of String)
                ' Repeated 工種 elements are read by rising index until the first empty value, then
                ' joined with commas. For example, two elements A and B give "A,B", which SaveXml
                ' splits back into two elements.
                Do
                    str = Utility.GetXmlDataOf("工種", _xml, i)
                    ' An empty element ends the loop, so any 工種 after an empty one in the file is
                    ' not read.
                    If str = "" Then Exit Do
                    tmpKind.Add(str)
                    i += 1
                Loop
                ' When no element is found, ConstKind keeps whatever value it had before the read;
                ' it is not cleared.
                If tmpKind.Count <> 0 Then .ConstKind = String.Join(",", tmpKind.ToArray)
                i = 0
                ' The same list and index are reused for 工法型式, which goes through the same
                ' join-and-split round trip through ConstForm.
                tmpKind.Clear()

                Do
                    str = Utility.GetXmlDataOf("工法型式", _xml, i)              '工法型式
                    If str = "" Then Exit Do
                    tmpKind.Add(str)
                    i += 1
                Loop
                If tmpKind.Count <> 0 Then .ConstForm = String.Join(",", tmpKind.ToArray)

                ' Start and end dates are stored as the raw text found in the file. SaveXml passes
                ' them through GetDateTimeFromPicker before writing.
                .ConstMoney = Utility.GetXmlDataOf("契約金額", _xml, 0)          '契約金額
                .ConstStart = Utility.GetXmlDataOf("工期開始日", _xml, 0)      '工期開始日
                .ConstEnd = Utility.GetXmlDataOf("工期終了日", _xml, 0)          '工期終了日
                .ConstContent = Utility.GetXmlDataOf("工事内容", _xml, 0)  '工事内容
            End With
            If _xml.BackToParentNode() = False Then
            End If
        End If

        '------------------------------------------------------------------------------
        '   発注者情報を読み込む
        '------------------------------------------------------------------------------
        i = 0
        If bo_OrderDataSet = False Then
            ' Each 発注者情報 element replaces OrderData with a new object, so only the last one read
            ' remains. After the 100th element, i becomes 100 and the flag is set.
            Do While _xml.MoveToChildNode("発注者情報", i) = True

                _constData.OrderData = New OrderInfo

                'データの実装
                With _constData.OrderData
                    .OrderCode = Utility.GetXmlDataOf("発注者コード", _xml, 0)     '発注者コード
                    .OrderName = Utility.GetXmlDataOf("発注者名称", _xml, 0)   '発注者名称
                End With

                If _xml.BackToParentNode() = False Then
                End If
                i = i + 1

                If i > 99 Then
                    'エラー
                    bo_OrderDataSet = True
                    Exit Do
                End If
            Loop
        Else
        End If

        '----------------------------------------------------------------------------------------
        '   受注者情報を読み込む
        '----------------------------------------------------------------------------------------
        jj = 0
        ' Because this checks the orderer's flag, hitting the orderer limit skips the contractor
        ' section entirely.
        If bo_OrderDataSet = False Then
            ' Contractor elements work the same way: the last one wins, and the 100th element
            ' raises the shared flag and ends the loop.
            Do While _xml.MoveToChildNode("受注者情報", jj) = True
                _constData.ContData = New ContInfo

                'データの実装
                With _constData.ContData
                    .ContCode = Utility.GetXmlDataOf("受注者コード", _xml, 0)   '受注者コード
                    .ContName = Utility.GetXmlDataOf("受注者名称", _xml, 0)   '受注者名称
                End With

                If _xml.BackToParentNode() = False Then
                End If
                jj = jj + 1
                If jj > 99 Then
                    bo_OrderDataSet = True
                    Exit Do
                End If
            Loop
        Else
        End If

        '----------------------------------------------------------------------------------------
        '   施設情報を読み込む
        '----------------------------------------------------------------------------------------

        m = 0
        ' Facilities fill InstData by position. When m is 30, Count - 1 is 29, so the 31st
        ' facility adds a new entry. Slots after the last facility in the file keep their earlier
        ' contents.
        Do While _xml.MoveToChildNode("施設情報", m) = True
            If _constData.InstData.Count - 1 < m Then _constData.InstData.Add(New InstInfo)
            ' The fields of an existing slot are overwritten in place, so the InstInfo objects
            ' made by the constructor are kept.
            With _constData.InstData(m)
                .InstCode = Utility.GetXmlDataOf("施設識別コード", _xml, 0)     '施設識別コード
                .InstName = Utility.GetXmlDataOf("施設名称", _xml, 0)     '施設名称
                .InstLati = Utility.GetXmlDataOf("施設基準点緯度", _xml, 0)     '施設基準点緯度
                .InstLong = Utility.GetXmlDataOf("施設基準点経度", _xml, 0)     '施設基準点経度

            End With

            '------------------------------------------------------------------------------
            '   建築物情報を読み込む
            '------------------------------------------------------------------------------
            n = 0
            If bo_BuildDataSet = False Then
                ' The cursor is inside the current facility here, so n counts buildings within
                ' this facility only and restarts at 0 for each one.
                Do While _xml.MoveToChildNode("建築物情報", n) = True
                    ' This follows the same growth rule as facilities, per facility: a 31st
                    ' building adds a BuildInfo, and unused slots keep their earlier values.
                    If _constData.InstData(m).BuildData.Count - 1 < n Then _constData.InstData(m).BuildData.Add(New BuildInfo)
                    With _constData.InstData(m).BuildData(n)
                        .BuildCode = Utility.GetXmlDataOf("建築物識別コード", _xml, 0)         '建築物識別コード
                        .BuildName = Utility.GetXmlDataOf("建築物名称", _xml, 0)         '建築物名称
                        .BuildPlace = Utility.GetXmlDataOf("所在地", _xml, 0)     '所在地
                        .BuildLati = Utility.GetXmlDataOf("建築物基準点緯度", _xml, 0)     '建築物基準点緯度
                        .BuildLong = Utility.GetXmlDataOf("建築物基準点経度", _xml, 0)     '建築物基準点経度
                    End With
                    ' This step leaves the building node, and the later step leaves the facility
                    ' node. Both are needed so the next MoveToChildNode for 施設情報 searches from the
                    ' root.
                    If _xml.BackToParentNode() = False Then
                    End If

                    n = n + 1

                Loop
            Else

            End If

            If _xml.BackToParentNode() = False Then
            End If
            m = m + 1
        Loop

        ' Spare values are read under the root by index until the first empty one. The first three
        ' go into the existing text boxes, and further values add new ones.
        o = 0
        With _constData.Other
            If bo_OtherDataSet = False Then
                Do
                    Dim spare As String = Utility.GetXmlDataOf("予備", _xml, o)
                    If spare = "" Then Exit Do
                    If .ReservedData.Count - 1 < o Then .ReservedData.Add(New TextBox)
                    .ReservedData(o).Text = spare     '予備
                    o += 1
                Loop
            End If
        End With
        If _xml.BackToParentNode() = False Then
        End If

        ' Only the spare flag feeds this message. When it is set, the method returns False, which
        ' makes ReadXml stop before AcceptEdit and before taking the hash.
        over = String.Empty
        If bo_OtherDataSet = True Then over += "<予備>"
        If over <> "" Then
            over = "以下の項目の要素数が制限を超えました。" & vbCrLf & over & vbCrLf & "処理を中止します。"
            MessageBox.Show(over, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：XMLから読み込んだ工事情報 INDEX_C に対して登録する工事情報をマージする
    '   返値　　：
    '       True:   正常終了
    '       False:  データに問題があった場合
    '------------------------------------------------------------------------------
    Private Function MergeCDataFromXml(additionalXML As XmlDoc) As Boolean

        ' Only facilities and their buildings are merged. The base, works, orderer, contractor and
        ' spare sections of the extra file are left out, and the current values stay.
        Dim bo_OrderDataSet As Boolean = False, bo_BuildDataSet As Boolean = False, bo_OtherDataSet As Boolean = False
        Dim m As Short
        Dim n As Integer
        Dim over As String
        Dim instIdx As Integer = 0

        '------------------------------------------------------------------------------
        '   基礎情報は更新しない
        '------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        '   工事情報は更新しない
        '------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        '   発注者情報は更新しない
        '------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        '   受注者情報は更新しない
        '------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------------
        '   施設情報を取得する
        '----------------------------------------------------------------------------------------
        ' 運用上としては複数ディスクに渡り同一の施設を登録する事は無いと考えているが、ファイルに
        ' 記載された施設情報は読み込むようにしている
        ' 値を持つ最後の施設の次から追加する
        For s As Integer = _constData.InstData.Count - 1 To 0 Step -1
            ' This searches from the end for the last facility with values and places new entries
            ' right after it. For example, with slots 0 and 1 filled, instIdx is 2. With none
            ' filled, it stays 0. Empty slots before the last filled one are not reused.
            If _constData.InstData(s).HasValues Then
                instIdx = s + 1
                Exit For
            End If
        Next

        m = 0
        Do While additionalXML.MoveToChildNode("施設情報", m) = True
            ' The target index moves up by one on each pass and starts at most at Count, so adding
            ' a single InstInfo when it runs past the end is always enough.
            If _constData.InstData.Count - 1 < instIdx + m Then _constData.InstData.Add(New InstInfo)

            ' Merged facilities overwrite the fields of the slot they land in. The file's facility
            ' order is kept from instIdx onward.
            With _constData.InstData(instIdx + m)
                .InstCode = Utility.GetXmlDataOf("施設識別コード", additionalXML, 0)    '施設識別コード
                .InstName = Utility.GetXmlDataOf("施設名称", additionalXML, 0)     '施設名称
                .InstLati = Utility.GetXmlDataOf("施設基準点緯度", additionalXML, 0)     '施設基準点緯度
                .InstLong = Utility.GetXmlDataOf("施設基準点経度", additionalXML, 0)     '施設基準点経度

            End With

            '------------------------------------------------------------------------------
            '   建築物情報を読み込む
            '------------------------------------------------------------------------------
            n = 0
            If bo_BuildDataSet = False Then
                Do While additionalXML.MoveToChildNode("建築物情報", n) = True
                    ' Buildings go into the target facility's list by position from 0, which grows
                    ' past its 30 pre-made slots when needed.
                    If _constData.InstData(instIdx + m).BuildData.Count - 1 < n Then _constData.InstData(instIdx + m).BuildData.Add(New BuildInfo)
                    With _constData.InstData(instIdx + m).BuildData(n)
                        .BuildCode = Utility.GetXmlDataOf("建築物識別コード", additionalXML, 0)         '建築物識別コード
                        .BuildName = Utility.GetXmlDataOf("建築物名称", additionalXML, 0)         '建築物名称
                        .BuildPlace = Utility.GetXmlDataOf("所在地", additionalXML, 0)     '所在地
                        .BuildLati = Utility.GetXmlDataOf("建築物基準点緯度", additionalXML, 0)     '建築物基準点緯度
                        .BuildLong = Utility.GetXmlDataOf("建築物基準点経度", additionalXML, 0)     '建築物基準点経度
                    End With

                    If additionalXML.BackToParentNode() = False Then
                    End If

                    n = n + 1

                Loop
            Else

            End If

            If additionalXML.BackToParentNode() = False Then
            End If
            m = m + 1
        Loop

        If additionalXML.BackToParentNode() = False Then
        End If

        ' As in GetDataFromXml, only the spare flag can make the merge return False here.
        over = String.Empty
        If bo_OtherDataSet = True Then over += "<予備>"
        If over <> "" Then
            over = "以下の項目の要素数が制限を超えました。" & vbCrLf & over & vbCrLf & "処理を中止します。"
            MessageBox.Show(over, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：現在のデータの複製をバックアップとして保持する／バックアップから戻す
    '             クリティカルセクションは作っていないので注意
    '------------------------------------------------------------------------------
    Public Sub AcceptEdit()
        ' A clone is stored so that later edits through ConstData do not reach the backup object.
        _backUpData = _constData.Clone
    End Sub
    Public Sub CancelEdit()
        ' The current data becomes a new clone of the backup, and the backup itself stays
        ' unchanged for later cancels.
        _constData = _backUpData.Clone
    End Sub

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ファイルを読み込んでメンバ変数に格納する関数
    '            （戻り値は正常終了時True）
    '------------------------------------------------------------------------------
    Public Function ReadXml(inFileName As String) As Boolean

        ' The steps run in order: load, check the root, fill the members, accept, then hash.
        ' GetDataFromXml writes straight into _constData, so a failure in that step can leave
        ' partly read data. The backup is not updated in that case, so CancelEdit can still return
        ' to the previous state.
        Try
            'XMLファイルの読み込み処理
            _xml.LoadXml(inFileName)

            ' If the root element does not match the DocType in _fileInfo, the method returns
            ' False with no message and no member data changed.
            If _xml.SetRootNode(_fileInfo.DocType) = False Then
                Return False
            End If

            'データをメンバへ格納
            If GetDataFromXml() = False Then
                Return False
            End If

            AcceptEdit()

            ' The hash is taken only after a successful parse and AcceptEdit, so Hash always
            ' belongs to data that was fully read.
            _hash = Utility.GetHash256(inFileName)

            Return True

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            ' Inside the Catch block, the Visual Basic Err object reflects the caught exception,
            ' so its description and number are shown with the file name.
            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf & inFileName & vbCrLf & Err.Description & "(" & Str(Err.Number) & ")", MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ファイルを読み込み、現在の工事情報（INDEX_C）にマージする
    '   引数　　：
    '       dataPath        XML ファイルが存在するパス
    '       currentNo       処理中のファイルの情報（何枚中の何枚目か）
    '       mediaTotalNo
    '   返値　　：
    '       True:   正常終了
    '       False:  データに問題があった場合
    '------------------------------------------------------------------------------
    Public Function MergeXml(dataPath As String, currentNo As Integer, mediaTotalNo As Integer) As Boolean

        ' If the file has no 基礎情報 element, this stays 0, and the media number check below fails
        ' unless currentNo is also 0.
        Dim tempMediaNo As Integer
        Dim inFileName As String = String.Empty

        Try
            'XMLファイルの読み込み処理
            inFileName = Path.Combine(dataPath, Me.FileInfo.XmlFile)
            ' A local XmlDoc is used, so merging does not disturb _xml or its cursor.
            Dim xml As New XmlDoc
            xml.LoadXml(inFileName)

            If xml.SetRootNode(_fileInfo.DocType) = False Then
                Return False
            End If

            '------------------------------------------------------------------------------
            '   基礎情報を読み込む
            '------------------------------------------------------------------------------
            If xml.MoveToChildNode("基礎情報", 0) = True Then
                tempMediaNo = Utility.GetXmlDataOf("メディア番号", xml, 0)
                If xml.BackToParentNode() = False Then
                End If
            End If

            ' For example, with currentNo 2 and a file media number of 3, the formatted message
            ' shows 2, 3 and the total. The method then returns False before any facility is
            ' merged.
            If currentNo <> tempMediaNo Then
                Dim msg As String = String.Format(My.Resources.ERRMSG0006, currentNo, tempMediaNo, mediaTotalNo)
                Utility.ShowErrMsg(msg)
                Return False
            End If

            ' Merging happens only after the media number matches, and AcceptEdit runs only when
            ' the merge returns True.
            If MergeCDataFromXml(xml) = False Then
                Return False
            End If
            '------------------------------------------------------------------------------

            AcceptEdit()

            Return True

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf & inFileName & vbCrLf & Err.Description & "(" & Str(Err.Number) & ")", MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：ファイルの書き込み処理関数（工事情報をＸＭＬで書き込む）
    '            （戻り値は正常終了時True）
    '------------------------------------------------------------------------------
    Public Function SaveXml() As Boolean
        Dim fi As FileInfo = _fileInfo
        ' The target is RootPath\FolderName\XmlFile taken from _fileInfo. The copy constructor
        ' clones that object, so a copy saves to the same place as its source.
        Dim path As String = IO.Path.Combine(fi.RootPath, fi.FolderName, fi.XmlFile)
        Return SaveXml(path)
    End Function

    Public Function SaveXml(outFileName As String) As Boolean
        Dim sw As StreamWriter = Nothing

        Try
            'ディレクトリがない場合は作成
            Dim dir As String = Path.GetDirectoryName(outFileName)
            ' A missing target folder is created, including any missing parent folders.
            If Directory.Exists(dir) = False Then
                Directory.CreateDirectory(dir)
            End If

            'DTD の設定
            Dim dtdPath = Path.Combine(dir, _fileInfo.DTDFile)
            ' The DTD is copied from the DTD folder under the application base directory only when
            ' none exists next to the output, so an existing DTD is kept. If the source is
            ' missing, File.Copy throws and the save fails through the Catch block.
            If File.Exists(dtdPath) = False Then
                Dim dtdBase As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DTD", _fileInfo.DTDFile)
                File.Copy(dtdBase, dtdPath)
            End If

            ' Append is False, so an existing file is overwritten. The Shift_JIS writer matches
            ' the encoding declared in the first line written.
            sw = New StreamWriter(outFileName, False, Encoding.GetEncoding("shift_jis"))

            sw.WriteLine("<?xml version=""1.0"" encoding=""Shift_JIS"" ?>")
            sw.WriteLine(String.Format("<!DOCTYPE {0} SYSTEM ""{1}"">", _fileInfo.DocType, _fileInfo.DTDFile))
            ' The extra vbCrLf adds a blank line after the root start tag. The root element name
            ' comes from DocType, the same value ReadXml checks with SetRootNode.
            sw.WriteLine(String.Format("<{0} DTD_version=""04"">", _fileInfo.DocType) & vbCrLf)

            Dim sd As SoftwareInfo
            Dim ci As IndexCInfo

            '------------------------------------------------------------------------------
            '   基礎情報を出力する
            '------------------------------------------------------------------------------
            With _constData
                ' The elements are written in a different order from the one GetDataFromXml reads
                ' them in. This is harmless because reading looks each value up by name.
                sw.WriteLine(Utility.MakeStartTag("基礎情報"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.MediaNo, "メディア番号"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.MediaNum, "メディア総枚数"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.MediaKind, "メディア種別"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.MediaFormat, "メディアフォーマット"))

                sw.WriteLine(Utility.MakeDataBetweenTag(.DrawFolder, "完成図フォルダ名"))                        '完成図フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.DrawOriginal, "完成図オリジナルファイルフォルダ名"))                 '完成図オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MainFolder, "保全に関する資料フォルダ名"))                         '保全に関する資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MainOriginal, "保全に関する資料オリジナルファイルフォルダ名"))                 '保全に関する資料オリジナルファイルフォルダ名

                sw.WriteLine(Utility.MakeDataBetweenTag(.PlanFolder, "施工計画書フォルダ名"))                          '施工計画書フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.PlanOriginal, "施工計画書オリジナルファイルフォルダ名"))                      '施工計画書オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.ScheFolder, "工程表フォルダ名"))                          '工程表フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.ScheOriginal, "工程表オリジナルファイルフォルダ名"))                      '工程表オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MeetFolder, "打合せ簿フォルダ名"))                           '打合せ簿フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MeetOriginal, "打合せ簿オリジナルファイルフォルダ名"))                  '打合せ簿オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MateFolder, "機材関係資料フォルダ名"))                       '機材関係資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.MateOriginal, "機材関係資料オリジナルファイルフォルダ名"))                   '機材関係資料オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.ProcFolder, "施工関係資料フォルダ名"))                             '施工関係資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.ProcOriginal, "施工関係資料オリジナルファイルフォルダ名"))                   '施工関係資料オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.InspFolder, "検査関係資料フォルダ名"))                             '検査関係資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.InspOriginal, "検査関係資料オリジナルファイルフォルダ名"))                   '検査関係資料オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.SalvFolder, "発生材関係資料フォルダ名"))                               '発生材関係資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.SalvOriginal, "発生材関係資料オリジナルファイルフォルダ名"))                      '発生材関係資料オリジナルファイルフォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.OthrFolder, "その他資料フォルダ名"))             'その他資料フォルダ名
                sw.WriteLine(Utility.MakeDataBetweenTag(.OthrOriginal, "その他資料オリジナルファイルフォルダ名"))     'その他資料オリジナルファイルフォルダ名

                sw.WriteLine(Utility.MakeEndTag("基礎情報"))

            End With
            '------------------------------------------------------------------------------
            '   ソフトウェア情報を出力する
            '------------------------------------------------------------------------------
            sd = _soft
            ' This block sits between the base and works sections in the file. ReadXml never reads
            ' it back.
            sw.WriteLine(Utility.MakeStartTag("ソフトウェア情報"))
            sw.WriteLine(Utility.MakeDataBetweenTag(sd.SoftName, "ソフトウェア名"))
            sw.WriteLine(Utility.MakeDataBetweenTag(sd.Version, "バージョン情報"))
            sw.WriteLine(Utility.MakeDataBetweenTag(sd.Vender, "メーカ名"))
            sw.WriteLine(Utility.MakeDataBetweenTag(sd.Contact, "メーカ連絡先"))
            sw.WriteLine(Utility.MakeDataBetweenTag(sd.TagForVender, "ソフトウェアメーカ用TAG"))
            sw.WriteLine(Utility.MakeEndTag("ソフトウェア情報"))
            sd = Nothing

            ci = _constData
            '------------------------------------------------------------------------------
            '   工事情報を出力する
            '------------------------------------------------------------------------------
            sw.WriteLine(Utility.MakeStartTag("工事情報"))
            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstNo, "工事番号"))
            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstName, "工事名称"))
            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstField, "工事分野"))
            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstIndustry, "工事業種"))
            Dim subStr As String

            '工種は複数出力の可能性がある
            For Each subStr In ci.ConstKind.Split(","c)
                ' Splitting an empty ConstKind yields one empty string, so one empty 工種 element is
                ' written. On reading, that empty element ends the loop at once, so the value
                ' comes back as nothing read.
                sw.WriteLine(Utility.MakeDataBetweenTag(subStr, "工種"))
            Next

            For Each subStr In ci.ConstForm.Split(","c)
                sw.WriteLine(Utility.MakeDataBetweenTag(subStr, "工法型式"))

            Next

            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstMoney, "契約金額"))                             '契約金額
            ' Dates go through GetDateTimeFromPicker on write but are stored as raw text on read,
            ' so the stored and written forms can differ.
            sw.WriteLine(Utility.MakeDataBetweenTag(Utility.GetDateTimeFromPicker(ci.ConstStart), "工期開始日"))        '工期開始日
            sw.WriteLine(Utility.MakeDataBetweenTag(Utility.GetDateTimeFromPicker(ci.ConstEnd), "工期終了日"))            '工期終了日
            sw.WriteLine(Utility.MakeDataBetweenTag(ci.ConstContent, "工事内容"))                       '工事内容
            sw.WriteLine(Utility.MakeEndTag("工事情報"))

            '------------------------------------------------------------------------------
            '   発注者情報を出力する
            '------------------------------------------------------------------------------
            With ci.OrderData
                ' The orderer and contractor blocks are always written exactly once, even when
                ' their values are empty.
                sw.WriteLine(Utility.MakeStartTag("発注者情報"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.OrderCode, "発注者コード"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.OrderName, "発注者名称"))
                sw.WriteLine(Utility.MakeEndTag("発注者情報"))

            End With
            '------------------------------------------------------------------------------
            '   受注者情報を出力する
            '------------------------------------------------------------------------------
            With ci.ContData
                sw.WriteLine(Utility.MakeStartTag("受注者情報"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.ContCode, "受注者コード"))
                sw.WriteLine(Utility.MakeDataBetweenTag(.ContName, "受注者名称"))
                sw.WriteLine(Utility.MakeEndTag("受注者情報"))
            End With
            '------------------------------------------------------------------------------
            '   施設情報を出力する
            '------------------------------------------------------------------------------
            Dim isLoop As Boolean = False
            Dim ix As Integer, jx As Integer, kx As Integer
            For ix = 0 To ci.InstData.Count - 1
                With ci.InstData(ix)
                    ' Only facilities with values are written, so gaps close up on reload. For
                    ' example, if slot 0 is empty and slot 1 is filled, the facility comes back in
                    ' slot 0 after ReadXml.
                    If .HasValues = False Then Continue For
                    isLoop = True
                    sw.WriteLine(Utility.MakeStartTag("施設情報"))
                    sw.WriteLine(Utility.MakeDataBetweenTag(.InstCode, "施設識別コード"))
                    sw.WriteLine(Utility.MakeDataBetweenTag(.InstName, "施設名称"))
                    sw.WriteLine(Utility.MakeDataBetweenTag(.InstLati, "施設基準点緯度"))
                    sw.WriteLine(Utility.MakeDataBetweenTag(.InstLong, "施設基準点経度"))

                    For jx = 0 To .BuildData.Count - 1
                        With .BuildData(jx)
                            ' A building is skipped only when all five of its fields are empty. A
                            ' single filled field is enough to write the whole element.
                            If .BuildCode = "" And .BuildName = "" And .BuildPlace = "" And .BuildLati = "" And .BuildLong = "" Then Continue For
                            sw.WriteLine(Utility.MakeStartTag("建築物情報"))
                            sw.WriteLine(Utility.MakeDataBetweenTag(.BuildCode, "建築物識別コード"))
                            sw.WriteLine(Utility.MakeDataBetweenTag(.BuildName, "建築物名称"))
                            sw.WriteLine(Utility.MakeDataBetweenTag(.BuildPlace, "所在地"))
                            sw.WriteLine(Utility.MakeDataBetweenTag(.BuildLati, "建築物基準点緯度"))
                            sw.WriteLine(Utility.MakeDataBetweenTag(.BuildLong, "建築物基準点経度"))
                            sw.WriteLine(Utility.MakeEndTag("建築物情報"))
                        End With
                    Next
                    sw.WriteLine(Utility.MakeEndTag("施設情報"))
                End With
            Next

            ' When no facility has values, one empty facility holding one empty building is
            ' written, so the file always contains at least one 施設情報 element.
            If isLoop = False Then
                isLoop = True
                sw.WriteLine(Utility.MakeStartTag("施設情報"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "施設識別コード"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "施設名称"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "施設基準点緯度"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "施設基準点経度"))
                sw.WriteLine(Utility.MakeStartTag("建築物情報"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "建築物識別コード"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "建築物名称"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "所在地"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "建築物基準点緯度"))
                sw.WriteLine(Utility.MakeDataBetweenTag("", "建築物基準点経度"))
                sw.WriteLine(Utility.MakeEndTag("建築物情報"))
                sw.WriteLine(Utility.MakeEndTag("施設情報"))
            End If

            With ci.Other
                If .HasReservedData() = True Then
                    For kx = 0 To .ReservedData.Count - 1
                        ' Spare values are trimmed before writing, and blank or whitespace-only
                        ' ones are left out. Their positions therefore close up when the file is
                        ' read again.
                        If Trim(.ReservedData(kx).Text) <> "" Then
                            sw.WriteLine(Utility.MakeDataBetweenTag(.ReservedData(kx).Text.Trim, "予備"))              'その他の項目
                        End If
                    Next


                End If
            End With
            ci = Nothing

            sw.WriteLine(String.Format("</{0}>", _fileInfo.DocType) & vbCrLf)
            ' The return happens inside Try, but Finally still runs and closes the writer, which
            ' flushes what was written to the file.
            Return True

        Catch ex As Exception
            ' The output file was opened for overwrite before most errors can occur, so after an
            ' error it keeps whatever was written up to that point.
            MsgBox("ファイルの保存中にエラーが発生しました。" & vbCrLf & outFileName & vbCrLf &
                   Err.Description & "(" & Str(Err.Number) & ")", MsgBoxStyle.Exclamation,
                   "エラー")
            Return False

        Finally
            ' The writer is Nothing only if the failure came before it was created, such as while
            ' making the folder or copying the DTD.
            If IsNothing(sw) = False Then
                sw.Close()
            End If

        End Try
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：期間が変わったときバインドされたオブジェクトの期間を変える
    '------------------------------------------------------------------------------
    Public Sub chgKikan(kikan As Integer)
        ' CType to an enum does not check the range, so any integer is stored as given. The value
        ' is also passed on to every facility and building slot, including empty ones.
        _constData.Kikan = CType(kikan, ComData.enmKikan)
        For Each inst As InstInfo In _constData.InstData
            inst.chgKikan(kikan)
            For Each buil As BuildInfo In inst.BuildData
                buil.chgKikan(kikan)
            Next
        Next
    End Sub

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：工事情報を格納しているオブジェクトを妥当性チェックする関数
    '------------------------------------------------------------------------------
    Public Function Validate(chkRlt As CheckResult) As Boolean
        ' The flag is set before checking, whatever the outcome, so Checked means only that
        ' validation has run.
        _checked = True
        _constData.Validate(_fileInfo, chkRlt)

        ' The result counts every error in chkRlt, so a CheckResult passed in with earlier errors
        ' already in it makes this return False.
        Return chkRlt.ErrorCount = 0
    End Function

    '------------------------------------------------------------------------------
    '   クラス名：INDEX_C
    '   機能　　：チェック結果の中で誤りのあったものをメッセージにして返す
    '------------------------------------------------------------------------------
    Public Function GetErrorDetails() As ArrayList
        Dim msg As String = String.Empty
        Dim rtn As New ArrayList
        ' The numbering is 1-based and counts every facility slot, including empty ones, so a
        ' number matches the slot position. For example, the third slot is 3.
        Dim inNo As Integer = 1
        Dim buNo As Integer = 1

        rtn.AddRange(_constData.GetErrorInfo)

        For Each inst As InstInfo In _constData.InstData
            rtn.AddRange(inst.GetErrorInfo(inNo))
            inNo += 1
            ' Building numbers restart at 1 for each facility. Each building's messages also
            ' receive the code of the facility that holds it.
            buNo = 1
            For Each buil As BuildInfo In inst.BuildData
                rtn.AddRange(buil.GetErrorInfo(buNo, inst.InstCode))
                buNo += 1
            Next
        Next

        ' Errors for the spare fields come last, after the works-level errors and all facility and
        ' building errors.
        rtn.AddRange(_constData.Other.GetErrorInfo(String.Empty))

        Return rtn
    End Function
End Class
