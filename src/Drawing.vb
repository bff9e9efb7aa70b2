' Keeps a list of drawing entries, each with original-file rows and reserved text rows. It reads
' them from a DTD-backed XML file, writes them back as Shift_JIS text, and checks them against the
' files on disk. The constructors and Clear seed 30 empty entries and then take a backup with
' AcceptEdit, which CancelEdit later restores from. ReadXml loads through the XmlDoc helper, fills
' entries in GetDataFromXml, then takes a backup and a file hash. Validate reads the dictionaries
' filled by LoadFileNames, so in multi-check mode LoadFileNames must run first or the layer-list
' lookup meets a null dictionary.
Imports System.IO
Imports System.Text

Public Class Drawing
#Region "フィールド"
    ''' <summary>
    ''' Written out as the ソフトウェア情報 block by SaveXml; nothing in this class fills its values.
    ''' </summary>
    Private _soft As New SoftwareInfo
    ''' <summary>
    ''' Working list that callers edit; it starts with 30 seeded rows, and reading or AddFileName
    ''' can append more.
    ''' </summary>
    Private _drawingData As New BindingListExt(Of DrawingInfo)
    ''' <summary>
    ''' Each instance creates its own helper, and GetDataFromXml moves that helper's current node,
    ''' so two Drawing objects never share a cursor.
    ''' </summary>
    Private _xml As XmlDoc
    Private _rootPath As String
    Private _fileInfo As FileInfo
    ''' <summary>
    ''' Snapshot replaced by AcceptEdit; CancelEdit copies clones back out of it, so edits to the
    ''' working list never reach the snapshot.
    ''' </summary>
    Private _backUpData As New BindingListExt(Of DrawingInfo)
    ''' <summary>
    ''' Set to true by Validate once the saved-file check passes, even if later entry checks find
    ''' errors.
    ''' </summary>
    Private _checked As Boolean = False
    ''' <summary>
    ''' Stays empty until ReadXml succeeds; in multi-check mode Validate accepts a non-empty hash as
    ''' proof that a management file was read even when Saved is false.
    ''' </summary>
    Private _hash As String = String.Empty
    'ファイル名リスト
    Private _fileNames As Dictionary(Of String, Short)
    'オリジナルファイル名リスト
    Private _fileNamesOrg As Dictionary(Of String, Short)
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' koji chooses the DRAWINGF file and folder names over DRAWING; both choices use the same DTD
    ''' file and document type.
    ''' </summary>
    Public Sub New(ByVal rootPath As String, ByVal koji As Boolean)
        _xml = New XmlDoc

        ' Each of the 30 seeded entries gets 3 original-file slots and 30 reserved text boxes, so
        ' the UI has fixed rows to bind to before any file is read.
        For i = 1 To 30
            _drawingData.Add(New DrawingInfo)
            For j = 1 To 3
                _drawingData(i - 1).OriginalData.Add(New OriginalInfo)
            Next
            For j = 1 To 30
                _drawingData(i - 1).Other.ReservedData.Add(New TextBox)
            Next
        Next

        If koji Then
            _fileInfo = New FileInfo("DRAWINGF.XML", "DRAW_B04.DTD", "drawingdata", "DRAWINGF", -1, "DRAWINGF\ORG", "")
        Else
            _fileInfo = New FileInfo("DRAWING.XML", "DRAW_B04.DTD", "drawingdata", "DRAWING", -1, "DRAWING\ORG", "")
        End If

        _fileInfo.RootPath = rootPath
        _rootPath = rootPath
        ' The backup is taken after seeding, so CancelEdit on a fresh object returns to 30 empty
        ' rows.
        Call AcceptEdit()
    End Sub

    ''' <summary>
    ''' Copies the root path, the file info and clones of the entries, and backs the copy up, so
    ''' CancelEdit on the copy returns to the copied entries.
    ''' </summary>
    Public Sub New(ByVal source As Drawing)
        ' The copy takes the source's entry count rather than 30 seeded rows; its software info,
        ' file name dictionaries and hash start fresh instead of being carried over.
        _xml = New XmlDoc
        _rootPath = source.RootPath
        Me._fileInfo = source.FileInfo.Clone
        For i = 0 To source.DrawData.Count - 1
            Me._drawingData.Add(source.DrawData(i).Clone)
        Next
        Call AcceptEdit()
    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Setting this changes only _rootPath; _fileInfo.RootPath, which SaveXml() and Validate use,
    ''' keeps its old value.
    ''' </summary>
    Public Property RootPath() As String
        Get
            Return _rootPath
        End Get
        Set(ByVal value As String)
            _rootPath = value
        End Set
    End Property
    ''' <summary>
    ''' Looks for the XML file under _rootPath, the folder name and the XML file name; a missing
    ''' folder also gives False.
    ''' </summary>
    Public ReadOnly Property Saved() As Boolean
        Get
            Dim fileName As String = System.IO.Path.Combine(_rootPath, _
                                                            _fileInfo.FolderName, _
                                                            _fileInfo.XmlFile)
            Return File.Exists(fileName)
        End Get
    End Property
    Public ReadOnly Property FolderExists() As Boolean
        Get
            Dim dirName As String = System.IO.Path.Combine(_rootPath, _
                                                           _fileInfo.FolderName)
            Return Directory.Exists(dirName)
        End Get
    End Property
    Public ReadOnly Property DrawData() As BindingListExt(Of DrawingInfo)
        Get
            Return _drawingData
        End Get
    End Property
    Public ReadOnly Property SoftWare() As SoftwareInfo
        Get
            Return _soft
        End Get
    End Property
    Public ReadOnly Property FileInfo() As FileInfo
        Get
            Return _fileInfo
        End Get
    End Property
    Public ReadOnly Property Checked() As Boolean
        Get
            Return _checked
        End Get
    End Property
    Public ReadOnly Property Hash() As String
        Get
            Return _hash
        End Get
    End Property
    ''' <summary>
    ''' Maps each file name found on disk to a flag that LoadFileNames sets to 0 when a name is
    ''' first added and to 1 when it is seen again.
    ''' </summary>
    Public Property FileNames() As Dictionary(Of String, Short)
        Get
            Return _fileNames
        End Get
        Set(ByVal value As Dictionary(Of String, Short))
            _fileNames = value
        End Set
    End Property
    Public Property FileNamesOrg() As Dictionary(Of String, Short)
        Get
            Return _fileNamesOrg
        End Get
        Set(ByVal value As Dictionary(Of String, Short))
            _fileNamesOrg = value
        End Set
    End Property

#End Region

#Region "メソッド"
    ''' <summary>
    ''' Copies each 図面情報 child of the current root into the entry at the same position, so idx1
    ''' indexes both the XML child and the list slot. For example, a file with 40 entries grows a
    ''' 30-row list to 40. Seeded rows past the last child read keep whatever values they held
    ''' before. Only the 予備 limit produces a message and a False result.
    ''' </summary>
    Private Function GetDataFromXml() As Boolean
        Dim tmp As String
        Dim idx As Integer

        Dim readDrawInfoTooMuch As Boolean = False, readOrgDataTooMuch As Boolean = False
        Dim readReservedDataTooMuch As Boolean = False
        Dim list As New List(Of String)
        Dim idx1 As Short = 0

        ' The loop ends when no child is left, or only once all three limit flags are set.
        ' readOrgDataTooMuch is cleared for each entry; readReservedDataTooMuch is never reset, so
        ' after one entry hits the 予備 limit, later entries skip it (and the read fails).
        While _xml.MoveToChildNode("図面情報", idx1)
            ' With Count 30 and idx1 30, 29 < 30 holds, so one new entry is appended before it is
            ' filled.
            If _drawingData.Count - 1 < idx1 Then
                _drawingData.Add(New DrawingInfo)
            End If
            With _drawingData(idx1)
                .DrawName = GetXmlDataOf("図面名称", _xml)
                .DrawKind = GetXmlDataOf("図面種類", _xml)
                ' Repeated 階数 elements are read by index until one comes back empty and are then
                ' joined with commas, so "1F" and "2F" become "1F,2F", which SaveXml splits again.
                ' With no values, DrawFloor keeps its previous text.
                idx = 0
                list.Clear()
                Do
                    tmp = GetXmlDataOf("階数", _xml, idx)
                    If tmp = "" Then
                        Exit Do
                    Else
                        list.Add(tmp)
                    End If
                    idx += 1
                Loop
                If list.Count <> 0 Then
                    .DrawFloor = String.Join(",", list.ToArray)
                End If
                .DrawNum = GetXmlDataOf("図面総数", _xml)
                .DrawNo = GetXmlDataOf("図面番号", _xml)
                .DrawScale = GetXmlDataOf("図面尺度", _xml)
                .DrawInstCode = GetXmlDataOf("施設識別コード", _xml)
                .DrawBuildCode = GetXmlDataOf("建築物識別コード", _xml)

                ' Follows the same indexed read and comma join as the floors, applied to 工事種別.
                idx = 0
                list.Clear()
                Do
                    tmp = GetXmlDataOf("工事種別", _xml, idx)
                    If tmp = "" Then
                        Exit Do
                    Else
                        list.Add(tmp)
                    End If
                    idx += 1
                Loop
                If list.Count <> 0 Then
                    .DrawConstKind = String.Join(",", list.ToArray)
                End If
                .DrawExist = GetXmlDataOf("電子成果品の有無", _xml)
                .DrawFile = GetXmlDataOf("図面ファイル名", _xml)
            End With

            Dim idx2 As Short = 0

            readOrgDataTooMuch = False
            If readOrgDataTooMuch = False Then
                ' Each original-file child fills OriginalData by position, appending past the
                ' three seeded slots; reading stops once 100 children have been read. Every
                ' MoveToChildNode is paired with BackToParentNode, so the cursor returns to the
                ' 図面情報 node before the next sibling is looked up.
                While _xml.MoveToChildNode("図面オリジナルファイル情報", idx2)
                    If _drawingData.Item(idx1).OriginalData.Count - 1 < idx2 Then
                        _drawingData(idx1).OriginalData.Add(New OriginalInfo)
                    End If
                    With _drawingData(idx1).OriginalData(idx2)
                        .FileName = GetXmlDataOf("図面オリジナルファイル名", _xml)
                        .SoftName = GetXmlDataOf("図面オリジナルファイル作成ソフトウェア名", _xml)
                    End With
                    If Not _xml.BackToParentNode Then
                        '失敗した
                    End If
                    idx2 += 1
                    If idx2 > 99 Then
                        readOrgDataTooMuch = True
                        Exit While
                    End If
                End While
            End If

            Dim idx3 As Short = 0
            ' Only the first その他 child is read; the cursor must go back up afterwards or the 図面情報
            ' BackToParentNode below would land one level too low.
            If _xml.MoveToChildNode("その他", 0) Then
                With _drawingData(idx1).Other
                    .Accept = GetXmlDataOf("受注者説明文", _xml)
                    If readReservedDataTooMuch = False Then
                        Do
                            ' Reserved values fill text boxes by index until an empty value
                            ' appears; entries past the 30 seeded boxes are appended. idx3
                            ' reaching 100 means 100 values have been read.
                            tmp = GetXmlDataOf("予備", _xml, idx3)
                            If tmp = "" Then
                                Exit Do
                            ElseIf .ReservedData.Count - 1 < idx3 Then
                                .ReservedData.Add(New TextBox)
                            End If
                            .ReservedData(idx3).Text = tmp
                            idx3 += 1
                            If idx3 > 99 Then
                                readReservedDataTooMuch = True
                                Exit Do
                            End If
                        Loop
                    End If
                End With
                If Not _xml.BackToParentNode() Then
                    '失敗した
                End If
            End If
            ' Moves the cursor from 図面情報 back to the root, so the next MoveToChildNode with idx1
            ' finds the following sibling.
            If Not _xml.BackToParentNode() Then
                '失敗した
            End If
            idx1 += 1
            If idx1 > 999 Then
                readDrawInfoTooMuch = True
            End If

            If readDrawInfoTooMuch And readOrgDataTooMuch And readReservedDataTooMuch Then
                Exit While
            End If

        End While

        Dim errMsg As String = String.Empty

        ' Of the three limit flags, only the reserved-data one is turned into a message and a
        ' False return.
        If readReservedDataTooMuch Then
            errMsg += "<予備>"
        End If

        If errMsg <> "" Then
            errMsg = "以下の項目の要素数が制限を超えました。" _
                      & vbCrLf & errMsg & vbCrLf & "処理を中止します。"
            MessageBox.Show(errMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Call this after every load or reset; the backup holds clones, so later edits to the working
    ''' entries do not change it.
    ''' </summary>
    Public Sub AcceptEdit()
        _backUpData.Clear()
        For i = 0 To _drawingData.Count - 1
            _backUpData.Add(_drawingData(i).Clone)
        Next
    End Sub

    ''' <summary>
    ''' Clones again on restore, so the backup stays intact and CancelEdit can be called any number
    ''' of times.
    ''' </summary>
    Public Sub CancelEdit()
        _drawingData.Clear()
        For i = 0 To _backUpData.Count - 1
            _drawingData.Add(_backUpData(i).Clone)
        Next
    End Sub

    ''' <summary>
    ''' First throws InvalidOperationException when no entry has that DrawFile, so callers must pass
    ''' a name that is present.
    ''' </summary>
    Public Function GetDrawingInfo(ByVal fileName As String) As DrawingInfo
        Return (From t In _drawingData _
                Where t.DrawFile = fileName).First
    End Function

    ''' <summary>
    ''' index counts only entries with a non-empty DrawFile. With files "", "A.PDF", "", "B.PDF",
    ''' index 1 returns the B.PDF entry, and index 2 returns Nothing.
    ''' </summary>
    Public Function GetDrawingInfoWithIndex(ByVal index As Integer) As DrawingInfo
        Dim idx As Integer = 0
        For Each t As DrawingInfo In Me._drawingData
            If t.DrawFile <> String.Empty Then
                If idx = index Then
                    Return t
                Else
                    idx += 1
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The order is load, select the root by document type, fill entries, back up, then hash. If
    ''' filling fails, entries are already overwritten but the backup is not, so CancelEdit still
    ''' returns to the state before the read.
    ''' </summary>
    Public Function ReadXml(ByVal inFileName As String) As Boolean
        Try
            _xml.LoadXml(inFileName)
            If Not _xml.SetRootNode(_fileInfo.DocType) Then
                'Err 
                Return False
            End If
            If Not GetDataFromXml() Then
                'Err
                Return False
            End If
            Call AcceptEdit()
            ' The hash is taken only after a successful read; Validate relies on it when the file
            ' is not saved.
            _hash = GetHash256(inFileName)
            Return True
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf & _
                    inFileName & vbCrLf & _
                    Err.Description & "(" & Str(Err.Number) & ")", _
                    MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the path from _fileInfo.RootPath, not from the RootPath property.
    ''' </summary>
    Public Function SaveXml() As Boolean
        Dim fileName As String
        With _fileInfo
            fileName = System.IO.Path.Combine(.RootPath, _
                                              .FolderName, _
                                              .XmlFile)
        End With


        Return SaveXml(fileName)
    End Function
    ''' <summary>
    ''' Creates the output folder and the original-file folder under the root, and copies the DTD
    ''' from the application's DTD folder when it is missing. Any exception, such as a missing
    ''' source DTD, shows a message and returns False.
    ''' </summary>
    Public Function SaveXml(ByVal outFileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim pathname As String = System.IO.Path.GetDirectoryName(outFileName)
            If Not Directory.Exists(pathname) Then
                Directory.CreateDirectory(pathname)
            End If
            Dim orgPathname As String = System.IO.Path.Combine(_fileInfo.RootPath, _
                                              _fileInfo.OriginalFileFolderName)
            If Not Directory.Exists(orgPathname) Then
                Directory.CreateDirectory(orgPathname)
            End If

            Dim dtdPath As String
            dtdPath = System.IO.Path.Combine(pathname, _
                                            _fileInfo.DTDFile)
            If Not File.Exists(dtdPath) Then
                Dim fr As String
                fr = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, _
                                            "DTD", _
                                            _fileInfo.DTDFile)
                File.Copy(fr, dtdPath)
            End If
            ' Append is False, so an existing file is overwritten; the Finally block closes the
            ' writer on both success and failure.
            sw = New System.IO.StreamWriter(outFileName, _
                                            False, _
                                            System.Text.Encoding.GetEncoding("shift_jis"))

            'XML宣言
            sw.WriteLine("<?xml version=""1.0"" encoding=""Shift_JIS"" ?>")

            'DTD宣言
            sw.WriteLine("<!DOCTYPE " & _fileInfo.DocType & " SYSTEM """ & _fileInfo.DTDFile & """>")
            ' The DTD_version attribute is written as the fixed value 04, whatever DTD file name
            ' FileInfo holds.
            sw.WriteLine(String.Format("<{0} DTD_version=""04"">", _fileInfo.DocType) & vbCrLf)

            sw.WriteLine(MakeStartTag("ソフトウェア情報"))
            With _soft
                sw.WriteLine(MakeDataBetweenTag(.SoftName, "ソフトウェア名"))
                sw.WriteLine(MakeDataBetweenTag(.Version, "バージョン情報"))
                sw.WriteLine(MakeDataBetweenTag(.Vender, "メーカ名"))
                sw.WriteLine(MakeDataBetweenTag(.Contact, "メーカ連絡先"))
                sw.WriteLine(MakeDataBetweenTag(.TagForVender, "ソフトウェアメーカ用TAG"))
            End With
            sw.WriteLine(MakeEndTag("ソフトウェア情報"))

            Dim hasDataForAny As Boolean = False
            For i = 0 To _drawingData.Count - 1
                Dim info As DrawingInfo = _drawingData(i)
                ' Entries whose HasValues is false are left out of the output entirely.
                If Not info.HasValues Then Continue For
                '登録済みの図面が1件でもあれば
                hasDataForAny = True
                sw.WriteLine(MakeStartTag("図面情報"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawName, "図面名称"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawKind, "図面種類"))

                '階数
                Dim flrs() As String = info.DrawFloor.Split(","c)
                ' Splitting "" gives one empty element, so an entry without floors still writes
                ' one empty 階数 element, while "1F,2F" writes two.
                For Each flr As String In flrs
                    sw.WriteLine(MakeDataBetweenTag(flr, "階数"))
                Next

                sw.WriteLine(MakeDataBetweenTag(info.DrawNum, "図面総数"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawNo, "図面番号"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawScale, "図面尺度"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawInstCode, "施設識別コード"))
                sw.WriteLine(MakeDataBetweenTag(info.DrawBuildCode, "建築物識別コード"))

                Dim kinds() As String = info.DrawConstKind.Split(","c)
                For Each kind As String In kinds
                    sw.WriteLine(MakeDataBetweenTag(kind, "工事種別"))
                Next
                sw.WriteLine(MakeDataBetweenTag(info.DrawExist, "電子成果品の有無"))

                ' When 電子成果品の有無 is "0", DrawFile is cleared on the entry itself, not only in the
                ' output, so saving changes the in-memory list.
                If info.DrawExist = "0" Then
                    info.DrawFile = ""
                End If
                sw.WriteLine(MakeDataBetweenTag(info.DrawFile, "図面ファイル名"))

                ' A slot is skipped only when both its file name and its software name are empty;
                ' if either is filled, both elements are written.
                For m = 0 To info.OriginalData.Count - 1
                    Dim wInfo As OriginalInfo = info.OriginalData(m)
                    If wInfo.FileName = "" And _
                            wInfo.SoftName = "" Then
                        Continue For
                    End If
                    sw.WriteLine(MakeStartTag("図面オリジナルファイル情報"))
                    sw.WriteLine(MakeDataBetweenTag(wInfo.FileName, "図面オリジナルファイル名"))
                    sw.WriteLine(MakeDataBetweenTag(wInfo.SoftName, "図面オリジナルファイル作成ソフトウェア名"))
                    sw.WriteLine(MakeEndTag("図面オリジナルファイル情報"))
                Next
                With info.Other
                    ' その他 is written when the explanation is non-empty or reserved data exists;
                    ' inside it, blank reserved lines are skipped and the rest are written
                    ' trimmed.
                    If _
                     .Accept <> "" _
                     OrElse _
                     .HasReservedData Then
                        sw.WriteLine(MakeStartTag("その他"))
                        sw.WriteLine(MakeDataBetweenTag(.Accept, "受注者説明文"))
                        For m = 0 To .ReservedData.Count - 1
                            '空行ならば出力しない
                            If Trim(.ReservedData(m).Text) = "" Then Continue For
                            sw.WriteLine(MakeDataBetweenTag(.ReservedData(m).Text.Trim, "予備"))

                        Next
                        sw.WriteLine(MakeEndTag("その他"))
                    End If
                End With
                sw.WriteLine(MakeEndTag("図面情報"))
            Next

            ' If no entry has values, one skeleton 図面情報 with empty elements is written so the
            ' document still holds the element.
            If Not hasDataForAny Then
                sw.WriteLine(MakeStartTag("図面情報"))
                sw.WriteLine(MakeDataBetweenTag("", "図面名称"))
                sw.WriteLine(MakeDataBetweenTag("", "図面種類"))
                sw.WriteLine(MakeDataBetweenTag("", "階数"))
                sw.WriteLine(MakeDataBetweenTag("", "図面総数"))
                sw.WriteLine(MakeDataBetweenTag("", "図面番号"))
                sw.WriteLine(MakeDataBetweenTag("", "図面尺度"))
                sw.WriteLine(MakeDataBetweenTag("", "施設識別コード"))
                sw.WriteLine(MakeDataBetweenTag("", "建築物識別コード"))
                sw.WriteLine(MakeDataBetweenTag("", "工事種別"))
                sw.WriteLine(MakeDataBetweenTag("", "電子成果品の有無"))
                sw.WriteLine(MakeEndTag("図面情報"))

            End If
            Call sw.WriteLine(String.Format("</{0}>", _fileInfo.DocType) & vbCrLf)

            Return True
        Catch ex As Exception
            Debug.Print(Str(Err.Number) & Err.Description)
            MsgBox("ファイルの保存中にエラーが発生しました。" _
                & vbCrLf & outFileName & vbCrLf & _
                    Err.Description & "(" & Str(Err.Number) & ")", _
                    MsgBoxStyle.Exclamation, "エラー")
            Return False
        Finally
            If Not IsNothing(sw) Then
                sw.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' When the file is not saved, only multi-check mode with a hash from ReadXml counts as an
    ''' existing file; otherwise it returns False before any entry is checked. The result comes from
    ''' chkRlt.ErrorCount after every entry has been validated.
    ''' </summary>
    Public Function Validate(ByVal chkRlt As CheckResult) As Boolean
        'まず、ファイルは保存されてるこか

        If Not Saved Then
            If frmStart.MultiChecked And (Hash <> String.Empty) Then
                chkRlt.ExistsKanriFile = True
            Else
                chkRlt.ExistsKanriFile = False
                Return False
            End If
        Else
            chkRlt.ExistsKanriFile = True
        End If
        _checked = True

        '中のデータは妥当かな
        Dim dataCount As Integer = 0
        Dim fileCount As Integer = 0
        For i = 0 To _drawingData.Count - 1
            Dim wkDraw As DrawingInfo = _drawingData(i)
            If wkDraw.HasValues Then
                dataCount += 1
            End If
            If wkDraw.DrawFile <> "" Then
                fileCount += 1
            End If
            wkDraw.Validate(_fileInfo, False, chkRlt, _fileNames, _fileNamesOrg)
        Next
        If dataCount = 0 Then
            ' When no entry has values, the first entry is validated once more with True and no
            ' name lists.
            Call _drawingData(0).Validate(_fileInfo, True, chkRlt, Nothing, Nothing)
        End If

        ' The layer list is assumed present and is only checked when at least one entry names a
        ' drawing file.
        chkRlt.ExistsLayerList = True

        '図面が存在した場合はレイヤー名リストが同梱されてるはず（レイヤー名リストは必須）
        If fileCount >= 1 Then
            ' Multi-check mode looks in the dictionary from LoadFileNames, using the default
            ' case-sensitive key match; otherwise it checks the folder on disk.
            If frmStart.MultiChecked Then
                If _fileNames.ContainsKey("LAYERL_S.PDF") Then
                    chkRlt.ExistsLayerList = True
                Else
                    chkRlt.ExistsLayerList = False
                End If
            Else
                Dim fileName As String = System.IO.Path.Combine(_fileInfo.RootPath, _
                                                                _fileInfo.FolderName, _
                                                                "LAYERL_S.PDF")
                If File.Exists(fileName) Then
                    chkRlt.ExistsLayerList = True
                Else
                    chkRlt.ExistsLayerList = False
                End If
            End If

        End If

        If chkRlt.ErrorCount = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the non-empty DrawFile values in list order, empty rows excluded.
    ''' </summary>
    Public Function GetFileNameList() As String()
        Dim filenameLst As New List(Of String)
        For i = 0 To _drawingData.Count - 1
            Dim fileName As String = _drawingData(i).DrawFile
            If fileName <> String.Empty Then
                filenameLst.Add(fileName)
            End If
        Next
        Return filenameLst.ToArray
    End Function

    ''' <summary>
    ''' Disk files are added after the last entry with values. For example, if the last such entry
    ''' is at index 4, new names go into slots 5, 6 and onward, and entries are appended once the
    ''' list runs out.
    ''' </summary>
    Public Sub AddFileName()
        'データがセーブされていない場合には何もしない
        If Not Saved Then
            Exit Sub
        End If

        Dim fileNameLst As String() = GetFileNameList()

        Dim searchPath = System.IO.Path.Combine(_rootPath, _
                                                _fileInfo.FolderName)
        Dim filePath() As String = Directory.GetFiles(searchPath, "*.*", _
                                                         SearchOption.TopDirectoryOnly)
        Dim count As Integer = 0
        For i = _drawingData.Count - 1 To 0 Step -1
            If _drawingData(i).HasValues Then
                count = i + 1
                Exit For
            End If
        Next

        For Each f As String In filePath
            Dim fileName As String = System.IO.Path.GetFileName(f)
            Dim extName As String = System.IO.Path.GetExtension(f).ToUpper

            If extName = ".PDF" Or _
                     extName = ".SXF" Or _
                     extName = ".P21" Then
                ' Names already in the list are matched ignoring case, so a.pdf on disk does not
                ' duplicate an entry holding A.PDF.
                If fileNameLst.Contains(fileName, StringComparer.OrdinalIgnoreCase) Then
                Else
                    If count > _drawingData.Count - 1 Then
                        _drawingData.Add(New DrawingInfo)
                    End If
                    _drawingData(count).DrawFile = fileName
                    count += 1
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' idx is the 1-based position of each entry, empty ones included, passed to GetErrorInfo.
    ''' </summary>
    Public Function GetErrorDetails() As ArrayList
        Dim errDetails As New System.Collections.ArrayList
        Dim idx = 1
        For Each di As DrawingInfo In _drawingData
            errDetails.AddRange(di.GetErrorInfo(idx))
            idx += 1
        Next
        Return errDetails

    End Function
    ''' <summary>
    ''' The first call stores the dictionaries from GetFileNames. Later calls merge into them: a
    ''' name already present is set to 1 and a new name is added with 0, so A.PDF found in two calls
    ''' ends at 1.
    ''' </summary>
    Public Sub LoadFileNames(ByVal targetpath As String)
        Dim Path As String = System.IO.Path.Combine(targetpath, _
                                                     _fileInfo.FolderName)
        Dim reg = ".*[(\.P21)(\.PDF)(\.XMF)]$"
        If Directory.Exists(Path) Then
            If _fileNames Is Nothing Then
                _fileNames = GetFileNames(Path, reg)
            Else
                Dim f As Dictionary(Of String, Short) = GetFileNames(Path, reg)
                For Each kvp As KeyValuePair(Of String, Short) In f
                    If _fileNames.ContainsKey(kvp.Key) Then
                        _fileNames(kvp.Key) = 1
                    Else
                        Call _fileNames.Add(kvp.Key, 0)
                    End If
                Next
            End If
        End If

        Path = System.IO.Path.Combine(targetpath, _
                                       _fileInfo.OriginalFileFolderName)
        If Directory.Exists(Path) Then
            If _fileNamesOrg Is Nothing Then
                _fileNamesOrg = GetFileNames(Path, "")
            Else
                Dim f As Dictionary(Of String, Short) = GetFileNames(Path, "")
                For Each kvp As KeyValuePair(Of String, Short) In f
                    If _fileNamesOrg.ContainsKey(kvp.Key) Then
                        _fileNamesOrg(kvp.Key) = 1
                    Else
                        Call _fileNamesOrg.Add(kvp.Key, 0)
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sub-lists are emptied before the entries are dropped, and the list is then reseeded in the
    ''' same shape the constructor builds. The backup is reset, but the file name dictionaries, hash
    ''' and checked flag are left unchanged.
    ''' </summary>
    Public Sub Clear()
        For Each di As DrawingInfo In _drawingData
            di.OriginalData.Clear()
            di.Other.ReservedData.Clear()
        Next
        _drawingData.Clear()

        For i = 1 To 30
            _drawingData.Add(New DrawingInfo)
            For j = 1 To 3
                _drawingData(i - 1).OriginalData.Add(New OriginalInfo)
            Next
            For j = 1 To 30
                _drawingData(i - 1).Other.ReservedData.Add(New TextBox)
            Next
        Next
        Call AcceptEdit()
    End Sub

#End Region
End Class
