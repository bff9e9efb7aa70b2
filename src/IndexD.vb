' IndexD keeps one INDEX_D.XML data set in memory: it reads the file into an IndexDInfo tree,
' merges facility and building data from another media's file, writes everything back as Shift_JIS
' XML with a DOCTYPE, and validates the data. The live data in _gyomuData is paired with a cloned
' snapshot in _backUpData. Both constructors, ReadXml and MergeXml call AcceptEdit so that
' CancelEdit always has a snapshot to restore. Reading goes through the shared _xml cursor:
' ReadXml positions it on the root, and GetDataFromXml then steps into each child section and back
' out again. SaveXml writes the sections in a fixed order and does not depend on _xml.
Imports System.Text
Imports System.IO
Imports System.Xml
Imports CalsEC2017.Utility

Public Class IndexD
    ''' <summary>ソフトウェア情報</summary>
    Private _soft As New SoftwareInfo
    ''' <summary>業務データ</summary>
    Private _gyomuData As New IndexDInfo
    ''' <summary>Xml操作用インスタンス</summary>
    Private _xml As XmlDoc
    ''' <summary>ルートパス</summary>
    Private _rootPath As String
    ''' <summary>電子納品ファイルを表すインスタンス</summary>
    Private _fileInfo As FileInfo
    ''' <summary>修正開始前データのバックアップ</summary>
    Private _backUpData As New IndexDInfo
    ''' <summary>
    ''' チェック済フラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private _checked As Boolean = False
    ''' <summary>
    ''' ハッシュ値保持メンバ
    ''' </summary>
    ''' <remarks></remarks>
    Private _hash As String

    ''' <summary>
    ''' コンストラクタ
    ''' 業務データの各要素のインスタンスを作成し、
    ''' 格納用配列（Indexが0から始まる）にセットする
    ''' </summary>
    ''' <remarks>
    ''' Parameters:
    ''' -　rootPath:ルートパス
    ''' </remarks>
    Public Sub New(ByVal rootPath As String)
        ' The object is pre-filled with 30 facilities of 30 buildings each (900 BuildInfo slots)
        ' and 3 reserved boxes. Reading and editing write into these slots by index and add
        ' entries only past them. SaveXml and GetErrorDetails still walk every slot.
        _xml = New XmlDoc
        '業務データの各要素のインスタンスを作成し、
        '格納用配列（Indexが0から始まる）にセットする
        _gyomuData = New IndexDInfo
        For i As Integer = 1 To 30
            _gyomuData.InstData.Add(New InstInfo())
            For j As Integer = 1 To 30
                _gyomuData.InstData(i - 1).BuildData.Add(New BuildInfo())
            Next
        Next
        For i As Integer = 1 To 3
            ' Each reserved value lives in the Text of a TextBox. SaveXml reads that Text, and
            ' GetDataFromXml writes to it.
            _gyomuData.Other.ReservedData.Add(New TextBox())
        Next
        ' SaveXml writes the XML under this file name and copies the DTD named here next to it
        ' when the DTD is not already present.
        _fileInfo = New FileInfo( _
          "INDEX_D.XML", "IDXD_B04.DTD", "gyomudata", "", 0, "", "")
        ' The root path is kept twice. _fileInfo.RootPath feeds the parameterless SaveXml, and
        ' _rootPath feeds Saved and FolderExists. Changing only one makes the save location and
        ' the existence checks disagree.
        _fileInfo.RootPath = rootPath
        _rootPath = rootPath
        '初期状態をバックアップ
        Me.AcceptEdit()
    End Sub

    ''' <summary>
    ''' コンストラクタ（コピーコンストラクタ）
    ''' 引数で受け取ったインスタンスと同内容の新規インスタンスを作成する
    ''' </summary>
    ''' <param name="source">Copy元データインスタンス</param>
    ''' <remarks>
    ''' Parameters:
    ''' -　source:Copy元インスタンス
    ''' </remarks>
    Public Sub New(ByVal source As IndexD)
        ' The copy gets its own XmlDoc cursor. _soft, _checked and _hash are not copied, so they
        ' start at their field defaults. The backup is taken from the cloned data, so CancelEdit
        ' on the copy returns to the source's current state.
        _xml = New XmlDoc
        _rootPath = source._rootPath
        'クローン作成(COPY)
        _fileInfo = source.FileInfo.Clone
        '業務データの内容をコピー
        _gyomuData = source.GyomuData.Clone
        'コピーした状態をバックアップ
        Me.AcceptEdit()
    End Sub

    ''' <summary>XMLデータが存在するか確認 </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Trueの場合、データが存在する</remarks>
    Public ReadOnly Property Saved() As Boolean
        Get
            '既存データの有無を確認
            Return IO.File.Exists(Path.Combine(_rootPath, _
              _fileInfo.FolderName, _fileInfo.XmlFile))
        End Get
    End Property

    ''' <summary>データフォルダが存在するか確認 </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Trueの場合、データが存在する</remarks>
    Public ReadOnly Property FolderExists() As Boolean
        Get
            '既存データの有無を確認
            Return IO.Directory.Exists(Path.Combine(_rootPath, _
              _fileInfo.FolderName))
        End Get
    End Property

    '業務データ
    Public ReadOnly Property GyomuData() As IndexDInfo
        Get
            ' This returns the live object, so callers edit the data in place. CancelEdit swaps in
            ' a new object, so a reference obtained before a cancel still points at the discarded
            ' data.
            Return _gyomuData
        End Get
    End Property

    'ソフトウェア情報
    Public ReadOnly Property SoftWare() As SoftwareInfo
        Get
            Return _soft
        End Get
    End Property

    '電子納品ファイル
    Public ReadOnly Property FileInfo() As FileInfo
        Get
            Return _fileInfo
        End Get
    End Property

    ''' <summary>
    ''' チェック済フラグを返す
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Checked() As Boolean
        Get
            Return _checked
        End Get
    End Property
    ''' <summary>
    ''' ハッシュ値を返す
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Hash() As String
        Get
            Return _hash
        End Get
    End Property

    ''' <summary>
    ''' 状態を更新する（メニューの表示状態に影響する）
    ''' データの変更を確定する（変更時点の状態をバックアップする）
    ''' </summary>
    ''' <remarks>
    ''' Parameters:
    ''' -　なし
    ''' </remarks>
    Public Sub AcceptEdit()
        ' Cloning keeps later edits to _gyomuData from reaching the snapshot.
        _backUpData = _gyomuData.Clone
    End Sub

    ''' <summary>
    ''' 最後に確定した状態（バックアップ）に戻す
    ''' 変更を破棄し元の状態にもどす
    ''' 取り消し操作で利用されることを想定
    ''' </summary>
    ''' <remarks>
    ''' Parameters:
    ''' -　なし
    ''' </remarks>
    Public Sub CancelEdit()
        ' The snapshot is cloned again rather than assigned, so it stays untouched and CancelEdit
        ' can be repeated any number of times with the same result.
        _gyomuData = _backUpData.Clone
    End Sub

    ''' <summary>
    ''' XMLファイルを読み込む(ファイル名指定版)
    ''' </summary>
    ''' <param name="inFileName">XMLファイル名(フルパス)</param>
    ''' <returns>正常時:True 異常時:False</returns>
    ''' <remarks>
    '''  Parameters:
    ''' 　-inFileName:電子納品XMLファイル名(フルパス)
    ''' </remarks>
    Public Function ReadXml(ByVal inFileName As String) As Boolean
        ' GetDataFromXml writes straight into _gyomuData. If it fails part way, the already-filled
        ' fields stay changed and the snapshot is not refreshed, so CancelEdit can undo them.
        ' _hash is updated only when the whole read succeeds.
        Try
            '（詳細）
            '１．対象ファイルのXMLをDOMとして読み込む
            '２．個別の業務データを取得するメソッド(データ取得関数、後述)を呼び出す
            '
            'ファイルを読み込む
            _xml.LoadXml(inFileName)
            'ルートノードをセット
            If Not _xml.SetRootNode(_fileInfo.DocType) Then
                Return False
            End If
            '基礎情報と業務情報を読み込む
            If Not Me.GetDataFromXml() Then
                Return False
            End If
            '読み込み終了時点を基準とする
            AcceptEdit()
            ' The hash is taken from the file on disk after it has been parsed and is exposed
            ' through the Hash property.
            _hash = CStr(GetHash256(inFileName))
            Return True
        Catch ex As Exception
            ' In a Catch block, VB's Err object carries the caught exception's description and
            ' number, which the message shows along with the file path.
            System.Diagnostics.Debug.WriteLine(ex.Message)
            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
              inFileName & vbCrLf & Err.Description & "(" & Str(Err.Number) & ")", _
              MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' XMLファイルを読み込みマージする
    ''' </summary>
    ''' <param name="dataPath">読み込み対象となるXMLファイルのあるフォルダ</param>
    ''' <param name="currentNo">ファイルの枚番号</param>
    ''' <returns>正常時:True 異常時:False</returns>
    ''' <remarks></remarks>
    Public Function MergeXml(ByVal dataPath As String, _
      ByVal currentNo As Integer, _
        ByVal mediaTotalNo As Integer) As Boolean
        ' The file read is dataPath joined with this instance's XML file name. Only the media
        ' number in 基礎情報 is checked. If that section is missing, mediaNo stays 0, so any currentNo
        ' other than 0 is rejected.
        Dim inFileName As String = String.Empty
        Dim mediaNo As Integer
        Try
            inFileName = Path.Combine(dataPath, Me.FileInfo.XmlFile)
            'ファイルを読み込む
            Dim xml As New XmlDoc
            xml.LoadXml(inFileName)
            'ルートノードをセット
            If Not xml.SetRootNode(_fileInfo.DocType) Then
                Return False
            End If
            If xml.MoveToChildNode("基礎情報", 0) Then
                ' CInt throws on a non-numeric media number. The exception is caught below and
                ' reported as a read error, not as a media mismatch.
                mediaNo = CInt(GetXmlDataOf("メディア番号", xml, 0))
                '親ノードにバックトラック
                If Not xml.BackToParentNode() Then
                End If
            End If
            ' For example, with currentNo 2 and a file whose メディア番号 is 1, the resource message
            ' gets 2, 1 and the total count, and nothing is merged.
            If currentNo <> mediaNo Then
                Dim errmsg As String = _
                  String.Format(My.Resources.ERRMSG0006, _
                      currentNo, _
                      mediaNo, _
                      mediaTotalNo)
                Utility.ShowErrMsg(errmsg)
                Return False
            End If
            ' Only facility and building data is taken from the other file. Its base, business,
            ' orderer, contractor and reserved sections are ignored.
            If Not MergeDDataFromXml(xml) Then
                Return False
            End If
            '読み込み終了時点を基準とする
            AcceptEdit()
            Return True
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.Message)
            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
              inFileName & vbCrLf & Err.Description & "(" & Str(Err.Number) & ")", _
              MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' XMLファイルに保存する(ファイルパス指定版)
    ''' </summary>
    ''' <param name="outFileName">XMLファイル名(フルパス)</param>
    ''' <returns>正常時:True 異常時:False</returns>
    ''' <remarks>
    '''  Parameters:
    ''' 　-outFileName:保存先ファイル名(フルパス)
    ''' </remarks>
    Public Function SaveXml(ByVal outFileName As String) As Object
        ' The result is a boxed Boolean, True or False, which the parameterless overload converts
        ' with CBool.
        Dim XMLSW As StreamWriter = Nothing
        Try
            'フォルダがなければ作る
            Dim folderName As String = System.IO.Path.GetDirectoryName(outFileName)
            If Not IO.Directory.Exists(folderName) Then
                IO.Directory.CreateDirectory(folderName)
            End If
            'DTDファイルがなければ作る
            Dim dtdPath As String = System.IO.Path.Combine(folderName, _fileInfo.DTDFile)
            ' An existing DTD in the target folder is kept as it is. Otherwise it is copied from
            ' the DTD folder under the application's base directory, and File.Copy throws if that
            ' source is absent, which ends in the error message below.
            If Not System.IO.File.Exists(dtdPath) Then
                Dim sourceDTD As String = System.IO.Path.Combine( _
                    System.AppDomain.CurrentDomain.BaseDirectory, "DTD", _fileInfo.DTDFile)
                System.IO.File.Copy(sourceDTD, dtdPath)
            End If

            ' Passing False overwrites any existing file. The Shift_JIS encoding matches the
            ' declaration written on the next line.
            XMLSW = New StreamWriter(outFileName, False, _
              System.Text.Encoding.GetEncoding("shift_jis"))
            XMLSW.WriteLine("<?xml version=""1.0"" encoding=""Shift_JIS"" ?>")
            XMLSW.WriteLine(String.Format("<!DOCTYPE {0} SYSTEM ""{1}"">", _
                _fileInfo.DocType, _fileInfo.DTDFile))
            XMLSW.WriteLine(String.Format("<{0} DTD_version=""04"">", _
                _fileInfo.DocType) & ControlChars.CrLf)

            Dim idxD As IndexDInfo = _gyomuData

            ' 基礎情報種別開始タグ/終了タグ出力
            XMLSW.WriteLine(MakeStartTag("基礎情報"))
            ' 基礎情報データ出力
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.MediaNo, "メディア番号"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.MediaNum, "メディア総枚数"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.MediaKind, "メディア種別"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.MediaFormat, "メディアフォーマット"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.DrawFolder, "図面フォルダ名"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.DrawOriginal, "図面オリジナルファイルフォルダ名"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.ReportFolder, "資料フォルダ名"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.ReportOriginal, "資料オリジナルファイルフォルダ名"))
            XMLSW.WriteLine(MakeEndTag("基礎情報"))

            ' ソフトウェア情報
            Dim swInfo As SoftwareInfo = _soft

            ' ソフトウェア情報種別開始タグ/終了タグ出力
            XMLSW.WriteLine(MakeStartTag("ソフトウェア情報"))
            ' ソフトウェア情報データ出力(ソフトウェア名)
            XMLSW.WriteLine(MakeDataBetweenTag(swInfo.SoftName, "ソフトウェア名"))
            XMLSW.WriteLine(MakeDataBetweenTag(swInfo.Version, "バージョン情報"))
            XMLSW.WriteLine(MakeDataBetweenTag(swInfo.Vender, "メーカ名"))
            XMLSW.WriteLine(MakeDataBetweenTag(swInfo.Contact, "メーカ連絡先"))
            XMLSW.WriteLine(MakeDataBetweenTag(swInfo.TagForVender, "ソフトウェアメーカ用TAG"))
            XMLSW.WriteLine(MakeEndTag("ソフトウェア情報"))

            ' 業務情報開始タグ/終了タグ出力
            XMLSW.WriteLine(MakeStartTag("業務情報"))
            ' 業務情報データ出力
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.BusinessCode, "業務番号"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.BusinessName, "業務名称"))
            ' BusinessKind is stored as one comma-joined string, which GetDataFromXml builds, and
            ' here it is split back into one element per kind. For example, "A,B" gives two 業務種別
            ' elements, while an empty string gives one empty element.
            For Each kindItem As String In idxD.BusinessKind.Split(","c)
                XMLSW.WriteLine(MakeDataBetweenTag(kindItem, "業務種別"))
            Next
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.ContractPrice, "契約金額"))
            ' Unlike the other fields, the period dates pass through GetDateTimeFromPicker before
            ' being written.
            XMLSW.WriteLine(MakeDataBetweenTag( _
              GetDateTimeFromPicker(idxD.PeriodStart), "履行開始日"))
            XMLSW.WriteLine(MakeDataBetweenTag( _
              GetDateTimeFromPicker(idxD.PeriodEnd), "履行完了日"))
            XMLSW.WriteLine(MakeDataBetweenTag(idxD.FreeField, "業務内容"))
            XMLSW.WriteLine(MakeEndTag("業務情報"))

            Dim ordInfo As OrderInfo = idxD.OrderData
            ' 発注者情報開始タグ/終了タグ出力
            XMLSW.WriteLine(MakeStartTag("発注者情報"))
            ' 発注者情報データ出力
            XMLSW.WriteLine(MakeDataBetweenTag(ordInfo.OrderCode, "発注者コード"))
            XMLSW.WriteLine(MakeDataBetweenTag(ordInfo.OrderName, "発注者名称"))
            XMLSW.WriteLine(MakeEndTag("発注者情報"))

            Dim cntInfo As ContInfo = idxD.ContData
            ' 受注者情報開始タグ/終了タグ出力
            XMLSW.WriteLine(MakeStartTag("受注者情報"))
            ' 受注者情報データ出力
            XMLSW.WriteLine(MakeDataBetweenTag(cntInfo.ContCode, "受注者コード"))
            XMLSW.WriteLine(MakeDataBetweenTag(cntInfo.ContName, "受注者名称"))
            XMLSW.WriteLine(MakeEndTag("受注者情報"))
            ' This flag records whether any facility was written. It decides below whether a
            ' placeholder facility is needed.
            Dim isOutputedFirstInst As Boolean = False
            Dim instCount As Integer = idxD.InstData.Count - 1
            For j As Integer = 0 To instCount
                Dim instInfo As InstInfo = idxD.InstData(j)
                ' Pre-filled slots for which HasValues is False are left out, so only the filled
                ' facilities among the 30 or more slots appear in the file.
                If Not instInfo.HasValues Then
                    Continue For
                End If
                isOutputedFirstInst = True
                ' 施設情報種別開始タグ/終了タグ出力
                XMLSW.WriteLine(MakeStartTag("施設情報"))
                ' 施設情報データ出力
                XMLSW.WriteLine(MakeDataBetweenTag(instInfo.InstCode, "施設識別コード"))
                XMLSW.WriteLine(MakeDataBetweenTag(instInfo.InstName, "施設名称"))
                XMLSW.WriteLine(MakeDataBetweenTag(instInfo.InstLati, "施設基準点緯度"))
                XMLSW.WriteLine(MakeDataBetweenTag(instInfo.InstLong, "施設基準点経度"))
                Dim buildCount As Integer = instInfo.BuildData.Count - 1
                For k As Integer = 0 To buildCount
                    Dim buildInfo As BuildInfo = instInfo.BuildData(k)
                    ' A building is written only if at least one of its five fields is non-empty.
                    ' A facility whose buildings are all empty is written with no 建築物情報 child.
                    If buildInfo.BuildCode = "" And _
                        buildInfo.BuildName = "" And _
                        buildInfo.BuildPlace = "" And _
                        buildInfo.BuildLati = "" And _
                        buildInfo.BuildLong = "" Then
                        Continue For
                    End If
                    ' 建築物情報種別開始タグ/終了タグ出力
                    XMLSW.WriteLine(MakeStartTag("建築物情報"))
                    ' 建築物情報データ出力
                    XMLSW.WriteLine(MakeDataBetweenTag(buildInfo.BuildCode, "建築物識別コード"))
                    XMLSW.WriteLine(MakeDataBetweenTag(buildInfo.BuildName, "建築物名称"))
                    XMLSW.WriteLine(MakeDataBetweenTag(buildInfo.BuildPlace, "所在地"))
                    XMLSW.WriteLine(MakeDataBetweenTag(buildInfo.BuildLati, "建築物基準点緯度"))
                    XMLSW.WriteLine(MakeDataBetweenTag(buildInfo.BuildLong, "建築物基準点経度"))

                    ' 建築物情報種別開始タグ/終了タグ出力

                    XMLSW.WriteLine(MakeEndTag("建築物情報"))

                Next

                ' 施設情報種別開始タグ/終了タグ出力

                XMLSW.WriteLine(MakeEndTag("施設情報"))
            Next
            ' 施設情報種別開始タグ/終了タグ(空データ1個以上)出力
            If Not isOutputedFirstInst Then
                isOutputedFirstInst = True
                XMLSW.WriteLine(MakeStartTag("施設情報"))
                ' 施設情報データ(空データ)出力
                XMLSW.WriteLine(MakeDataBetweenTag("", "施設識別コード"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "施設名称"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "施設基準点緯度"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "施設基準点経度"))

                ' 建築物情報種別(1つのみ)開始タグ/終了タグ出力
                XMLSW.WriteLine(MakeStartTag("建築物情報"))
                ' 建築物情報データ(空データ)出力
                XMLSW.WriteLine(MakeDataBetweenTag("", "建築物識別コード"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "建築物名称"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "所在地"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "建築物基準点緯度"))
                XMLSW.WriteLine(MakeDataBetweenTag("", "建築物基準点経度"))
                XMLSW.WriteLine(MakeEndTag("建築物情報"))

                ' 施設情報種別開始タグ/終了タグ出力
                XMLSW.WriteLine(MakeEndTag("施設情報"))
            End If

            Dim otherInfo As OtherInfo = idxD.Other
            ' Only boxes whose trimmed text is non-blank are written, and they are written
            ' trimmed. A whitespace-only box produces no 予備 element.
            If otherInfo.HasReservedData() Then
                ' 予備種別開始タグ/終了タグ出力
                Dim count As Integer = otherInfo.ReservedData.Count - 1
                For k As Integer = 0 To count
                    If Trim(otherInfo.ReservedData(k).Text) <> "" Then
                        XMLSW.WriteLine(MakeDataBetweenTag(otherInfo.ReservedData(k).Text.Trim(), "予備"))
                    End If
                Next
            End If

            ' If writing stops part way with an exception, the truncated file stays on disk,
            ' because it was opened for overwrite before any data was written.
            XMLSW.WriteLine(String.Format("</{0}>", _fileInfo.DocType) & ControlChars.CrLf)

            Return True

        Catch ex As Exception
            MsgBox("ファイルの保存中にエラーが発生しました。" & vbCrLf & _
              outFileName & vbCrLf & Err.Description & "(" & Str(Err.Number) & ")", _
              MsgBoxStyle.Exclamation, "エラー")
            Return False
        Finally
            'オープンしたファイルをクローズ
            If Not IsNothing(XMLSW) Then
                ' Closing in Finally flushes and releases the file on both the success and the
                ' failure path.
                XMLSW.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' XMLファイルに保存する(保存先フォルダ指定版)
    ''' </summary>
    ''' <returns>正常時:True 異常時:False</returns>
    ''' <remarks>
    '''  Parameters:
    ''' 　-なし
    ''' </remarks>
    Public Function SaveXml() As Boolean
        ' This is the same path that the Saved property checks, as long as _rootPath and RootPath
        ' hold the same value.
        With _fileInfo
            Return CBool(SaveXml(Path.Combine(.RootPath, .FolderName, .XmlFile)))
        End With
    End Function

    ''' <summary>
    ''' 調査基準年から工期を計算する
    ''' </summary>
    ''' <param name="kikan">調査基準年</param>
    ''' <remarks>
    '''  Parameters:
    ''' 　＊kikan:調査基準年
    ''' </remarks>
    Public Sub chgKikan(ByVal kikan As Integer)
        ' The year goes to every facility and building slot, including empty pre-filled ones. The
        ' calculation itself happens inside InstInfo and BuildInfo.
        For Each instInfo As InstInfo In _gyomuData.InstData
            instInfo.chgKikan(kikan)
            For Each buildInfo As BuildInfo In instInfo.BuildData
                buildInfo.chgKikan(kikan)
            Next
        Next
    End Sub

    ''' <summary>
    ''' 要素数の妥当性セット(Error数が0ならばTrueを返す)
    ''' </summary>
    ''' <returns>正常時:True　エラー発生時:False</returns>
    ''' <remarks>
    '''  Parameters:
    ''' 　－なし
    ''' </remarks>
    Public Function Validate(ByVal chkRlt As CheckResult) As Boolean

        ' The checked flag is set whatever the outcome. Errors accumulate in the caller's chkRlt,
        ' so errors already in it before the call also make this return False.
        _checked = True
        Me._gyomuData.Validate(_fileInfo, chkRlt)
        If chkRlt.ErrorCount <> 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' エラー詳細データ取得
    ''' </summary>
    ''' <returns>配列</returns>
    ''' <remarks>
    ''' Parameters:
    ''' -　なし
    ''' </remarks>
    Public Function GetErrorDetails() As System.Collections.ArrayList
        ' Entries are gathered in order: the base data first, then each facility followed by its
        ' buildings, then the reserved data. Facilities are numbered from 1, and building numbers
        ' restart at 1 for each facility and carry the parent's InstCode. For example, the third
        ' building of the second facility gets childId 3 and belongs to baseId 2.
        Dim errList As New ArrayList
        Dim baseId As Integer = 1
        Dim childId As Integer = 1
        ' 基礎情報のチェック
        errList.AddRange(_gyomuData.GetErrorInfo())

        ' 施設情報のチェック
        For Each instInfo As InstInfo In _gyomuData.InstData
            errList.AddRange(instInfo.GetErrorInfo(baseId))
            baseId += 1
            childId = 1
            For Each buildInfo As BuildInfo In instInfo.BuildData
                errList.AddRange(buildInfo.GetErrorInfo(childId, instInfo.InstCode))
                childId += 1
            Next
        Next
        errList.AddRange(_gyomuData.Other.GetErrorInfo(String.Empty))

        Return errList

    End Function

    ''' <summary>
    ''' 業務データを格納している各要素のデータをXMLから取得し、代入する
    ''' </summary>
    ''' <remarks>
    ''' データの取得時固有の処理がある場合は適切な制御を行う
    ''' </remarks>
    Private Function GetDataFromXml() As Boolean
        ' 要素数制限を超えている場合はTrue
        Dim isOverupperBound As Boolean = False
        Dim isOverupperBuildBound As Boolean = False
        Dim isOverupperOtherBound As Boolean = False


        ' 各要素へのデータセットの記述
        Dim retStr As String
        '基礎情報（ID=3）取得 要素1個(END)
        If _xml.MoveToChildNode( _
          "基礎情報", 0) Then
            ' The cursor is on the root after SetRootNode. Each MoveToChildNode into a section is
            ' matched by a BackToParentNode, so the next section is looked up from the root again.
            With _gyomuData
                .MediaNo = GetXmlDataOf("メディア番号", _xml, 0)
                .MediaNum = GetXmlDataOf("メディア総枚数", _xml, 0)
                retStr = GetXmlDataOf("メディア種別", _xml, 0)
                ' An empty media kind or format is replaced by the defaults CD-R and JOLIET, so
                ' SaveXml writes these values back even if the file left them blank.
                If retStr = "" Then retStr = "CD-R"
                .MediaKind = retStr
                retStr = GetXmlDataOf("メディアフォーマット", _xml, 0)
                If retStr = "" Then retStr = "JOLIET"
                .MediaFormat = retStr
                .ReportFolder = GetXmlDataOf("資料フォルダ名", _xml, 0)
                .ReportOriginal = GetXmlDataOf("資料オリジナルファイルフォルダ名", _xml, 0)
                .DrawFolder = GetXmlDataOf("図面フォルダ名", _xml, 0)
                .DrawOriginal = GetXmlDataOf("図面オリジナルファイルフォルダ名", _xml, 0)
            End With
            '親ノードにバックトラック
            If Not _xml.BackToParentNode() Then
            End If
        End If
        Dim kindIDX As Integer = 0
        Dim ordIDX As Integer = 0
        Dim contIDX As Integer = 0


        Dim buildIDX As Integer = 0
        Dim otherIDX As Short = 0

        '業務情報　要素1個
        If _xml.MoveToChildNode( _
              "業務情報", 0) Then
            With _gyomuData
                .BusinessCode = GetXmlDataOf("業務番号", _xml, 0)
                .BusinessName = GetXmlDataOf("業務名称", _xml, 0)

                '業務種別 可変長(Index=0から1つ以上あり得る) ※デリミタ","区切りで一行
                Dim kindList As New List(Of String)
                ' Kinds are read by index until the first empty value. An empty element in the
                ' middle therefore ends the list, and the kinds after it are dropped.
                Do
                    retStr = GetXmlDataOf("業務種別", _xml, kindIDX)
                    If retStr = "" Then Exit Do
                    kindList.Add(retStr)
                    kindIDX += 1
                Loop
                ' When no kind is found, BusinessKind keeps whatever value it had before the read.
                If kindList.Count <> 0 Then
                    .BusinessKind = String.Join(",", kindList.ToArray)
                End If
                .ContractPrice = GetXmlDataOf("契約金額", _xml, 0)
                .PeriodStart = GetXmlDataOf("履行開始日", _xml, 0)
                .PeriodEnd = GetXmlDataOf("履行完了日", _xml, 0)
                .FreeField = GetXmlDataOf("業務内容", _xml, 0)

            End With

            If Not _xml.BackToParentNode() Then
            End If
        Else
        End If

        '発注者情報取得  要素1個(End)

        If Not isOverupperBound Then
            ' Each 発注者情報 occurrence replaces OrderData with a new object, so only the last one
            ' read is kept.
            Do While _xml.MoveToChildNode( _
              "発注者情報", CShort(ordIDX))
                _gyomuData.OrderData = New OrderInfo
                With _gyomuData.OrderData
                    .OrderCode = GetXmlDataOf("発注者コード", _xml, 0)
                    .OrderName = GetXmlDataOf("発注者名称", _xml, 0)
                End With

                If Not _xml.BackToParentNode() Then
                End If

                ordIDX += 1

                ' The loop stops after 100 occurrences, when ordIDX reaches 100. This sets
                ' isOverupperBound, which then makes the contractor loop below skip entirely.
                If ordIDX > 99 Then
                    isOverupperBound = True
                    Exit Do
                End If

            Loop
        Else
        End If

        ' ------------------------------
        '受注者情報 要素1個(End)

        If Not isOverupperBound Then
            Do While _xml.MoveToChildNode( _
              "受注者情報", CShort(contIDX))
                _gyomuData.ContData = New ContInfo
                With _gyomuData.ContData
                    .ContCode = GetXmlDataOf("受注者コード", _xml, 0)
                    .ContName = GetXmlDataOf("受注者名称", _xml, 0)
                End With

                If Not _xml.BackToParentNode() Then
                End If

                contIDX += 1

                If contIDX > 99 Then
                    isOverupperBound = True
                    Exit Do
                End If
            Loop
        Else
        End If

        '施設情報 要素1個以上(END)
        Dim instIDX As Short = 0
        ' 1個以上取り出すので繰り返し
        Do While _xml.MoveToChildNode( _
        "施設情報", instIDX)
            If _gyomuData.InstData.Count - 1 < instIDX Then
                _gyomuData.InstData.Add(New InstInfo())
            End If

            With _gyomuData.InstData(instIDX)
                .InstCode = GetXmlDataOf("施設識別コード", _xml, 0)
                .InstName = GetXmlDataOf("施設名称", _xml, 0)
                .InstLati = GetXmlDataOf("施設基準点緯度", _xml, 0)
                .InstLong = GetXmlDataOf("施設基準点経度", _xml, 0)
            End With
            '建築物情報 要素1個以上(END)
            buildIDX = 0
            If Not isOverupperOtherBound Then
                ' 1個以上取り出すので繰り返し
                Do While _xml.MoveToChildNode( _
                  "建築物情報", CShort(buildIDX))
                    ' Buildings follow the same rule inside each facility: existing slots are
                    ' overwritten by index, and new ones are appended only when the file has more
                    ' buildings than slots.
                    If _gyomuData.InstData(instIDX).BuildData.Count - 1 < buildIDX Then
                        _gyomuData.InstData(instIDX).BuildData.Add(New BuildInfo())
                    End If

                    With _gyomuData.InstData(instIDX).BuildData(buildIDX)
                        .BuildCode = GetXmlDataOf("建築物識別コード", _xml, 0)
                        .BuildName = GetXmlDataOf("建築物名称", _xml, 0)
                        .BuildPlace = GetXmlDataOf("所在地", _xml, 0)
                        .BuildLati = GetXmlDataOf("建築物基準点緯度", _xml, 0)
                        .BuildLong = GetXmlDataOf("建築物基準点経度", _xml, 0)
                    End With

                    If Not _xml.BackToParentNode() Then
                    End If

                    buildIDX += 1
                Loop
            Else
            End If

            ' This climbs from the facility back to the root, so the next MoveToChildNode call
            ' finds the facility with the next index.
            If Not _xml.BackToParentNode() Then
            End If
            instIDX += 1
        Loop
        '予備 要素1個以上(END)
        With _gyomuData.Other
            If Not isOverupperOtherBound Then
                Do
                    ' Reserved values are read directly under the root without stepping into a
                    ' child, by index until the first empty value. Boxes are added past the three
                    ' pre-filled ones as needed.
                    Dim reserved As String = GetXmlDataOf("予備", _xml, otherIDX)
                    If reserved = "" Then Exit Do
                    If .ReservedData.Count - 1 < otherIDX Then
                        .ReservedData.Add(New TextBox())
                    End If
                    .ReservedData(otherIDX).Text = reserved
                    otherIDX += 1
                Loop
            End If
        End With
        '親ノードにバックトラック
        If Not _xml.BackToParentNode() Then
        End If

        'チェック
        Dim errmsg As String = String.Empty
        If isOverupperOtherBound Then
            errmsg = errmsg & "<予備>"
        End If
        If errmsg <> "" Then
            errmsg = "以下の項目の要素数が制限を超えました。" & vbCrLf & _
                errmsg & vbCrLf & "処理を中止します。"
            MessageBox.Show(errmsg, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Facilities from the other file are appended after the last facility that has values, and
    ''' their buildings go under them. Nothing else in _gyomuData changes.
    ''' </summary>
    Private Function MergeDDataFromXml(ByVal additionalXML As _
      XmlDoc) As Boolean
        ' 要素数制限を超えている場合はTrue
        Dim isOverupperBound As Boolean = False
        Dim isOverupperBuildBound As Boolean = False
        Dim isOverupperOtherBound As Boolean = False


        Dim ordIDX As Integer = 0
        Dim contIDX As Integer = 0
        Dim buildIDX As Integer = 0
        Dim otherIDX As Integer = 0

        Dim baseInstIndex As Integer = 0
        ' すでに登録済みの施設数を取得
        Dim instLoopCount As Integer = _gyomuData.InstData.Count - 1
        ' The scan runs backwards, so baseInstIndex is one past the last filled slot, and empty
        ' slots before it are not reused. For example, if slots 0 to 4 are filled, incoming
        ' facilities go to slots 5, 6 and so on. If no slot is filled, they start at slot 0.
        For i As Integer = instLoopCount To 0 Step -1
            If _gyomuData.InstData(i).HasValues Then
                baseInstIndex = i + 1
                Exit For
            End If
        Next

        '施設情報 要素1個以上(END)
        Dim instIDX As Short = 0
        ' 1個以上取り出すので繰り返し
        Do While additionalXML.MoveToChildNode( _
        "施設情報", instIDX)
            ' Merged facilities overwrite the empty pre-filled slots from baseInstIndex onward,
            ' and new slots are added only once the list runs out.
            If _gyomuData.InstData.Count - 1 < baseInstIndex + instIDX Then
                _gyomuData.InstData.Add(New InstInfo())
            End If

            With _gyomuData.InstData(baseInstIndex + instIDX)
                .InstCode = GetXmlDataOf("施設識別コード", additionalXML, 0)
                .InstName = GetXmlDataOf("施設名称", additionalXML, 0)
                .InstLati = GetXmlDataOf("施設基準点緯度", additionalXML, 0)
                .InstLong = GetXmlDataOf("施設基準点経度", additionalXML, 0)
            End With
            '建築物情報 要素1個以上(END)
            buildIDX = 0
            If Not isOverupperBuildBound Then
                ' 1個以上取り出すので繰り返し
                Do While additionalXML.MoveToChildNode( _
                  "建築物情報", CShort(buildIDX))
                    If _gyomuData.InstData(baseInstIndex + instIDX).BuildData.Count - 1 < buildIDX Then
                        _gyomuData.InstData(baseInstIndex + instIDX).BuildData.Add(New BuildInfo())
                    End If

                    With _gyomuData.InstData(baseInstIndex + instIDX).BuildData(buildIDX)
                        .BuildCode = GetXmlDataOf("建築物識別コード", additionalXML, 0)
                        .BuildName = GetXmlDataOf("建築物名称", additionalXML, 0)
                        .BuildPlace = GetXmlDataOf("所在地", additionalXML, 0)
                        .BuildLati = GetXmlDataOf("建築物基準点緯度", additionalXML, 0)
                        .BuildLong = GetXmlDataOf("建築物基準点経度", additionalXML, 0)
                    End With

                    If Not additionalXML.BackToParentNode() Then
                    End If

                    buildIDX += 1
                Loop
            Else
            End If

            ' Returning to the root of the other document lets the next facility index be found as
            ' a root child.
            If Not additionalXML.BackToParentNode() Then
            End If
            instIDX += 1
        Loop
        '親ノードにバックトラック
        If Not additionalXML.BackToParentNode() Then
        End If

        'チェック
        Dim errmsg As String = String.Empty
        If isOverupperOtherBound Then
            errmsg = errmsg & "<予備>"
        End If
        If errmsg <> "" Then
            errmsg = "以下の項目の要素数が制限を超えました。" & vbCrLf & _
                errmsg & vbCrLf & "処理を中止します。"
            MessageBox.Show(errmsg, "エラー", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

End Class
