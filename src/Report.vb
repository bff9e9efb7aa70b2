''' <summary>
''' Keeps the report entries for one kind of XML index file, loads them from that file, writes them
''' back as Shift_JIS XML that points at a DTD, and checks them. The constructor picks the XML, DTD,
''' doctype and folder strings from the file kind, then pre-fills 30 entries, each with 3
''' original-file slots and 30 reserved-text boxes. A second list holds clones made by AcceptEdit,
''' so CancelEdit can restore the rows; both constructors, ReadXml and Clear end by calling
''' AcceptEdit. LoadFileNames fills the two file-name dictionaries that Validate hands to each entry
''' when frmStart.MultiChecked is set. AddFileName appends entries for PDFs in the folder that no
''' row names yet.
''' </summary>
Public Class Report
    ''' <summary>
    ''' Written as the software block at the head of every saved file; a new instance carries the
    ''' SoftwareInfo constants.
    ''' </summary>
    Private _soft As New SoftwareInfo
    ''' <summary>
    ''' The live rows, handed out as ShiryoData; CancelEdit and Clear empty and refill this same
    ''' list instance.
    ''' </summary>
    Private _reportData As New BindingListExt(Of ReportInfo)
    ''' <summary>
    ''' Snapshot of cloned rows used only by CancelEdit; only AcceptEdit refreshes it.
    ''' </summary>
    Private _backUpData As New BindingListExt(Of ReportInfo)
    ''' <summary>
    ''' Its current node moves with MoveToChildNode and BackToParentNode, so GetDataFromXml pairs
    ''' every move into a child with a move back.
    ''' </summary>
    Private _xml As XmlDoc
    Private _rootPath As String
    Private _fileInfo As FileInfo
    Private _fileKind As Integer
    Private _isKoji As Boolean
    ''' <summary>
    ''' Set only by Validate once the management-file check passes; the copy constructor leaves it
    ''' False.
    ''' </summary>
    Private _checked As Boolean = False
    ''' <summary>
    ''' Stays Nothing until ReadXml succeeds; VB string comparison treats Nothing as equal to
    ''' String.Empty, so Validate sees it as empty until then.
    ''' </summary>
    Private _hash As String

    ''' <summary>
    ''' After the first LoadFileNames, a name found again is set to 1 and a newly found name is
    ''' added as 0; first-load values come from Utility.GetFileNames.
    ''' </summary>
    Private _fileNames As Dictionary(Of String, Int16)
    Private _fileNamesOrg As Dictionary(Of String, Int16)

    ''' <summary>
    ''' fileKind must be one of the ten kinds handled below; with any other value _fileInfo stays
    ''' Nothing and setting RootPath throws.
    ''' </summary>
    Public Sub New(ByVal fileKind As ComData.enmFileKind, ByVal rootPath As String,
                   ByVal isKoji As Boolean)
        _xml = New XmlDoc
        _isKoji = isKoji

        ' The fixed 30 x 3 x 30 layout gives the form slots to bind to; GetDataFromXml grows these
        ' lists only when a file holds more.
        For i As Integer = 1 To 30
            _reportData.Add(New ReportInfo(isKoji))
            For s As Integer = 1 To 3
                _reportData(i - 1).OriginalData.Add(New OriginalInfo)
            Next

            For j As Integer = 1 To 30
                _reportData(i - 1).Other.ReservedData.Add(New TextBox())
            Next

        Next

        Select Case fileKind
            Case ComData.enmFileKind.FILE_PLAN
                ' Every case passes the same argument pattern; only the file, DTD, doctype and
                ' folder strings differ, and the -1 and empty arguments are the same for all
                ' kinds.
                _fileInfo = New FileInfo("PLAN.XML", "PLAN_B04.DTD",
                                     "plandata", "PLAN",
                                     -1, "PLAN\ORG", "")
            Case ComData.enmFileKind.FILE_SCHEDULE
                _fileInfo = New FileInfo("SCHEDULE.XML", "SCHD_B04.DTD",
                             "scheduledata", "SCHEDULE",
                             -1, "SCHEDULE\ORG", "")
            Case ComData.enmFileKind.FILE_MEET
                _fileInfo = New FileInfo("MEET.XML", "MEET_B04.DTD",
                             "meetdata", "MEET",
                             -1, "MEET\ORG", "")
            Case ComData.enmFileKind.FILE_MATERIAL
                _fileInfo = New FileInfo("MATERIAL.XML", "MTRL_B04.DTD",
                             "materialdata", "MATERIAL",
                             -1, "MATERIAL\ORG", "")
            Case ComData.enmFileKind.FILE_PROCESS
                _fileInfo = New FileInfo("PROCESS.XML", "PROC_B04.DTD",
                             "processdata", "PROCESS",
                             -1, "PROCESS\ORG", "")
            Case ComData.enmFileKind.FILE_INSPECT
                _fileInfo = New FileInfo("INSPECT.XML", "INSP_B04.DTD",
                             "inspectdata", "INSPECT",
                             -1, "INSPECT\ORG", "")
            Case ComData.enmFileKind.FILE_SALVAGE
                _fileInfo = New FileInfo("SALVAGE.XML", "SLVG_B04.DTD",
                             "salvagedata", "SALVAGE",
                             -1, "SALVAGE\ORG", "")
            Case ComData.enmFileKind.FILE_MAINT
                _fileInfo = New FileInfo("MAINT.XML", "MNT_B04.DTD",
                             "maintdata", "MAINT",
                             -1, "MAINT\ORG", "")
            Case ComData.enmFileKind.FILE_OTHRS
                _fileInfo = New FileInfo("OTHRS.XML", "OTHR_B04.DTD",
                             "othrsdata", "OTHRS",
                             -1, "OTHRS\ORG", "")
            Case ComData.enmFileKind.FILE_REPORT
                _fileInfo = New FileInfo("REPORT.XML", "REP_B04.DTD",
                             "reportdata", "REPORT",
                             -1, "REPORT\ORG", "")
        End Select
        ' Both copies are needed: SaveXml builds paths from _fileInfo.RootPath, while Saved,
        ' FolderExists and AddFileName use _rootPath; the RootPath setter updates only the field.
        _fileInfo.RootPath = rootPath
        _rootPath = rootPath
        _fileKind = fileKind
        ' Snapshots the empty layout, so an immediate CancelEdit gives back 30 blank entries.
        AcceptEdit()
    End Sub

    ''' <summary>
    ''' The root path, kind, file info and rows are taken from the source, and the copy is backed up
    ''' for CancelEdit; the check flag and hash keep their initial values.
    ''' </summary>
    Public Sub New(ByVal source As Report)
        _xml = New XmlDoc
        _rootPath = source.RootPath
        _isKoji = source._isKoji
        _fileKind = source._fileKind
        _fileInfo = source.FileInfo.Clone()

        ' Only the source's rows are cloned, with no 30-row pre-fill; the file-name dictionaries
        ' stay Nothing until LoadFileNames or the setters fill them.
        For i As Integer = 0 To source.ShiryoData.Count - 1
            _reportData.Add(source.ShiryoData(i).Clone())
        Next
        AcceptEdit()
    End Sub

    Public Property RootPath() As String
        Get
            Return _rootPath
        End Get
        Set(root As String)
            _rootPath = root
        End Set
    End Property

    Public ReadOnly Property Saved() As Boolean
        Get
            ' True only when the XML file exists under _rootPath\FolderName.
            Dim xmlFilePath As String =
                System.IO.Path.Combine(_rootPath, _fileInfo.FolderName, _fileInfo.XmlFile)
            Return System.IO.File.Exists(xmlFilePath)
        End Get
    End Property

    Public ReadOnly Property FolderExists As Boolean
        Get
            Dim reportFolderPath As String =
                System.IO.Path.Combine(_rootPath, _fileInfo.FolderName)
            Return System.IO.Directory.Exists(reportFolderPath)
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list itself, so edits made through it change the rows that AcceptEdit and
    ''' CancelEdit work on.
    ''' </summary>
    Public ReadOnly Property ShiryoData() As BindingListExt(Of ReportInfo)
        Get
            Return _reportData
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

    Public Property FileNames() As Dictionary(Of String, Int16)
        Get
            Return _fileNames
        End Get
        Set(list As Dictionary(Of String, Int16))
            _fileNames = list
        End Set
    End Property

    Public Property FileNamesOrg() As Dictionary(Of String, Int16)
        Get
            Return _fileNamesOrg
        End Get
        Set(list As Dictionary(Of String, Int16))
            _fileNamesOrg = list
        End Set
    End Property
#Region "XMLファイルからの読込"
    ''' <summary>
    ''' Walks the root's 資料情報 children by index. For each it copies seven text fields, up to 100
    ''' original-file children and, from the first その他 child, the explanation text and up to 100 予備
    ''' values. Existing rows are overwritten in place, and rows are added only past the current
    ''' count. Returns False with a message only when the 予備 limit was hit.
    ''' </summary>
    Private Function GetDataFromXml() As Boolean
        Dim readSoftInfoTooMuch As Boolean = False
        Dim readOrgDataTooMuch As Boolean = False
        Dim readReservedDataTooMuch As Boolean = False

        '資料情報
        Dim infoCount As Short = 0
        ' The loop ends when MoveToChildNode finds no child at infoCount; BackToParentNode at the
        ' end of the body returns to the root for the next search.
        While _xml.MoveToChildNode("資料情報", infoCount)
            ' Adds a row only when the file has more entries than rows, e.g. infoCount 30 with 30
            ' pre-filled rows adds the 31st.
            If _reportData.Count - 1 < infoCount Then
                _reportData.Add(New ReportInfo(_isKoji))
            End If

            '資料大分類
            '資料小分類
            '資料作成日
            '資料副題
            '資料名称
            '資料ファイル名
            '資料ファイル作成ソフトウェア名
            With _reportData(infoCount)
                .MaterialBKind = Utility.GetXmlDataOf("資料大分類", _xml)
                .MaterialSKind = Utility.GetXmlDataOf("資料小分類", _xml)
                .MaterialName = Utility.GetXmlDataOf("資料名称", _xml)
                .CreateDate = Utility.GetXmlDataOf("資料作成日", _xml)
                .SubTitle = Utility.GetXmlDataOf("資料副題", _xml)
                .FileName = Utility.GetXmlDataOf("資料ファイル名", _xml)
                .SoftName = Utility.GetXmlDataOf("資料ファイル作成ソフトウェア名", _xml)
            End With

            'オリジナルデータ情報
            Dim orgDataCount As Short = 0

            ' The 100 original-file limit is per entry, so the flag is cleared for each entry.
            readOrgDataTooMuch = False
            If readOrgDataTooMuch = False Then
                While _xml.MoveToChildNode("資料オリジナルファイル情報", orgDataCount)
                    If _reportData(infoCount).OriginalData.Count - 1 < orgDataCount Then
                        _reportData(infoCount).OriginalData.Add(New OriginalInfo)
                    End If

                    With _reportData(infoCount).OriginalData(orgDataCount)
                        '資料オリジナルファイル名
                        .FileName = Utility.GetXmlDataOf("資料オリジナルファイル名", _xml)
                        '資料オリジナルファイル作成ソフトウェア名
                        .SoftName = Utility.GetXmlDataOf("資料オリジナルファイル作成ソフトウェア名", _xml)
                    End With

                    ' The return value is ignored, but the move back is needed so the next search
                    ' looks under the entry and not inside the original-file node.
                    If _xml.BackToParentNode() = False Then
                    End If
                    orgDataCount += 1S
                    ' orgDataCount reaches 100 after the 100th child, so later original-file
                    ' children of this entry are not read.
                    If orgDataCount > 99 Then
                        readOrgDataTooMuch = True
                        Exit While
                    End If
                End While
            End If

            'その他
            Dim otherCountInfo As Short = 0

            ' Only the first その他 child of the entry is read.
            If _xml.MoveToChildNode("その他", 0) Then
                With _reportData(infoCount).Other
                    .Accept = Utility.GetXmlDataOf("受注者説明文", _xml)

                    Dim dataStr As String
                    If readReservedDataTooMuch = False Then
                        While True
                            ' Fetches the otherCountInfo-th 予備 value; the first empty result ends
                            ' the loop.
                            dataStr = Utility.GetXmlDataOf("予備", _xml, otherCountInfo)
                            If dataStr = "" Then
                                Exit While
                            End If
                            ' The 30 pre-filled boxes are reused, and index 30 onward adds a new
                            ' TextBox.
                            If .ReservedData.Count - 1 < otherCountInfo Then .ReservedData.Add(New TextBox())
                            .ReservedData(otherCountInfo).Text = dataStr
                            otherCountInfo += 1S
                            ' Once set, this flag is never cleared, so 予備 reading is skipped for
                            ' every later entry as well.
                            If otherCountInfo > 99 Then
                                readReservedDataTooMuch = True
                                Exit While
                            End If
                        End While
                    End If
                End With

                If _xml.BackToParentNode() = False Then
                End If
            End If

            ' Returns to the root so the next MoveToChildNode finds the following 資料情報 sibling.
            If _xml.BackToParentNode() = False Then
            End If
            infoCount += 1S
            ' Set once infoCount reaches 1000 entries; on its own it does not end the loop.
            If infoCount > 999 Then readSoftInfoTooMuch = True

            ' The loop leaves early only when all three limits are flagged at the same time.
            If readSoftInfoTooMuch = True And
                readOrgDataTooMuch = True And
                    readReservedDataTooMuch = True Then
                Exit While
            End If
        End While

        Dim msg As String = String.Empty
        ' Only the 予備 limit produces an error; hitting the other limits ends their reading without
        ' a message.
        If readReservedDataTooMuch = True Then msg &= "<予備>"

        If msg <> "" Then
            msg = "以下の項目の要素数が制限を超えました。" & vbCrLf &
                msg & vbCrLf & "処理を中止します。"
            System.Windows.Forms.MessageBox.Show(
                msg, "エラー",
                System.Windows.Forms.MessageBoxButtons.OK,
                System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds the snapshot from a Clone of each current row; called by both constructors, ReadXml
    ''' and Clear.
    ''' </summary>
    Public Sub AcceptEdit()
        _backUpData.Clear()
        For i As Integer = 0 To _reportData.Count - 1
            _backUpData.Add(_reportData(i).Clone)
        Next
    End Sub
    ''' <summary>
    ''' Refills from fresh clones of the snapshot, so the snapshot itself stays untouched and can
    ''' serve another CancelEdit.
    ''' </summary>
    Public Sub CancelEdit()
        _reportData.Clear()
        For i As Integer = 0 To _backUpData.Count - 1
            _reportData.Add(_backUpData(i).Clone)
        Next
    End Sub
    ''' <summary>
    ''' Exact, case-sensitive match on FileName; First throws InvalidOperationException when no row
    ''' has that name.
    ''' </summary>
    Public Function GetReportInfo(ByVal fileName As String) As ReportInfo
        Return (_reportData.First(Function(v) v.FileName = fileName))
    End Function

    ''' <summary>
    ''' Counts only rows with a non-empty FileName, e.g. names "", "a.pdf", "", "b.pdf" with index 1
    ''' return the "b.pdf" row; returns Nothing past the last named row.
    ''' </summary>
    Public Function GetReportInfoWithIndex(ByVal index As Integer) As ReportInfo
        Dim loopCount As Integer = 0
        For Each v As ReportInfo In _reportData
            If v.FileName = String.Empty Then
                Continue For
            Else
                If loopCount = index Then Return v
                loopCount += 1
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Steps run in order: load, check root, fill rows, snapshot, hash. Any exception shows a
    ''' message with the file name and returns False, leaving the hash unchanged.
    ''' </summary>
    Public Function ReadXml(ByVal inFileName As String) As Boolean
        Try
            _xml.LoadXml(inFileName)
            ' A document whose root does not match this kind's DocType is rejected with no
            ' message.
            If _xml.SetRootNode(_fileInfo.DocType) = False Then Return False
            If GetDataFromXml() = False Then
                Return False
            End If
            AcceptEdit()
            ' Taken only after a successful parse; Validate treats a non-empty hash as a loaded
            ' file when the XML is not in the folder.
            _hash = Utility.GetHash256(inFileName)
            Return True
        Catch ex As System.Exception
            Debug.WriteLine(ex.Message)

            MsgBox("ファイルの読み込み中にエラーが発生しました。" & vbCrLf &
                inFileName & vbCrLf &
                Err.Description & "(" & Str(Err.Number) & ")",
                MsgBoxStyle.Exclamation, "エラー")
            Return False
        End Try
    End Function

    Public Function SaveXml() As Boolean
        With _fileInfo
            Return SaveXml(System.IO.Path.Combine(.RootPath, .FolderName, .XmlFile))
        End With
    End Function

    ''' <summary>
    ''' Creates the XML folder and the ORG folder, copies the DTD next to the XML if absent, then
    ''' writes the file. Returns True, or False after a message box; the writer is closed in Finally
    ''' in both cases.
    ''' </summary>
    Public Function SaveXml(ByVal outFileName As String)
        Dim sr As System.IO.StreamWriter = Nothing
        Try
            Dim dirPath As String = System.IO.Path.GetDirectoryName(outFileName)
            If System.IO.Directory.Exists(dirPath) = False Then
                System.IO.Directory.CreateDirectory(dirPath)
            End If
            Dim orgPath As String = System.IO.Path.Combine(_fileInfo.RootPath,
                                                           _fileInfo.OriginalFileFolderName)
            If System.IO.Directory.Exists(orgPath) = False Then
                System.IO.Directory.CreateDirectory(orgPath)
            End If

            Dim outDTDfile As String = System.IO.Path.Combine(dirPath, _fileInfo.DTDFile)
            If System.IO.File.Exists(outDTDfile) = False Then
                ' The DTD must exist under the application's DTD directory; if it is missing, the
                ' copy throws and nothing is written.
                Dim sourceDTDfile As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "DTD", _fileInfo.DTDFile)
                System.IO.File.Copy(sourceDTDfile, outDTDfile)
            End If

            ' False overwrites any existing file; the encoding matches the Shift_JIS declaration
            ' written next.
            sr = New System.IO.StreamWriter(outFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))

            sr.WriteLine("<?xml version=""1.0"" encoding=""Shift_JIS"" ?>")
            sr.WriteLine(String.Format("<!DOCTYPE {0} SYSTEM ""{1}"">", _fileInfo.DocType, _fileInfo.DTDFile))
            sr.WriteLine(String.Format("<{0} DTD_version=""04"">", _fileInfo.DocType) & vbCrLf)

            '■ソフトウェア情報
            sr.WriteLine(Utility.MakeStartTag("ソフトウェア情報"))
            With _soft
                sr.WriteLine(Utility.MakeDataBetweenTag(.SoftName, "ソフトウェア名"))
                sr.WriteLine(Utility.MakeDataBetweenTag(.Version, "バージョン情報"))
                sr.WriteLine(Utility.MakeDataBetweenTag(.Vender, "メーカ名"))
                sr.WriteLine(Utility.MakeDataBetweenTag(.Contact, "メーカ連絡先"))
                sr.WriteLine(Utility.MakeDataBetweenTag(.TagForVender, "ソフトウェアメーカ用TAG"))
            End With
            sr.WriteLine(Utility.MakeEndTag("ソフトウェア情報"))

            Dim hasShiryoData As Boolean = False
            For i As Integer = 0 To _reportData.Count - 1
                With _reportData(i)
                    ' Rows with no values are left out entirely, so unused pre-filled slots never
                    ' reach the file.
                    If .HasValues = False Then Continue For
                    hasShiryoData = True
                    sr.WriteLine(Utility.MakeStartTag("資料情報"))

                    sr.WriteLine(Utility.MakeDataBetweenTag(.MaterialBKind, "資料大分類"))
                    sr.WriteLine(Utility.MakeDataBetweenTag(.MaterialSKind, "資料小分類"))
                    sr.WriteLine(Utility.MakeDataBetweenTag(.MaterialName, "資料名称"))
                    Dim d As Date
                    ' Text that parses under the current culture is written as four-digit year,
                    ' two-digit month and two-digit day joined by hyphens; any other text is
                    ' written unchanged.
                    If DateTime.TryParse(.CreateDate, d) Then
                        sr.WriteLine(Utility.MakeDataBetweenTag(d.ToString("yyyy-MM-dd"), "資料作成日"))
                    Else
                        sr.WriteLine(Utility.MakeDataBetweenTag(.CreateDate, "資料作成日"))
                    End If
                    sr.WriteLine(Utility.MakeDataBetweenTag(.SubTitle, "資料副題"))
                    sr.WriteLine(Utility.MakeDataBetweenTag(.FileName, "資料ファイル名"))
                    sr.WriteLine(Utility.MakeDataBetweenTag(.SoftName, "資料ファイル作成ソフトウェア名"))

                    For s As Integer = 0 To .OriginalData.Count - 1
                        With .OriginalData(s)
                            ' A slot is written only if it has a file name or a software name.
                            If .FileName = "" And
                               .SoftName = "" Then Continue For
                            sr.WriteLine(Utility.MakeStartTag("資料オリジナルファイル情報"))

                            '資料オリジナルファイル名
                            sr.WriteLine(Utility.MakeDataBetweenTag(.FileName, "資料オリジナルファイル名"))
                            '資料オリジナルファイル作成ソフトウェア名
                            sr.WriteLine(Utility.MakeDataBetweenTag(.SoftName, "資料オリジナルファイル作成ソフトウェア名"))

                            sr.WriteLine(Utility.MakeEndTag("資料オリジナルファイル情報"))
                        End With
                    Next
                    With .Other
                        ' その他 is written only when there is explanation text or reserved data;
                        ' each 予備 value is trimmed, and blank ones are skipped.
                        If .Accept <> "" OrElse .HasReservedData Then
                            sr.WriteLine(Utility.MakeStartTag("その他"))
                            sr.WriteLine(Utility.MakeDataBetweenTag(.Accept, "受注者説明文"))
                            For r As Integer = 0 To .ReservedData.Count - 1
                                If Trim(.ReservedData(r).Text) <> "" Then
                                    sr.WriteLine(Utility.MakeDataBetweenTag(.ReservedData(r).Text.Trim, "予備"))
                                End If
                            Next
                            sr.WriteLine(Utility.MakeEndTag("その他"))
                        End If
                    End With
                    sr.WriteLine(Utility.MakeEndTag("資料情報"))
                End With
            Next
            ' When no row has values, one 資料情報 element with empty children is still written.
            If hasShiryoData = False Then
                sr.WriteLine(Utility.MakeStartTag("資料情報"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料大分類"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料小分類"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料名称"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料作成日"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料ファイル名"))
                sr.WriteLine(Utility.MakeDataBetweenTag("", "資料ファイル作成ソフトウェア名"))

                sr.WriteLine(Utility.MakeEndTag("資料情報"))

            End If
            sr.WriteLine(String.Format("</{0}>", _fileInfo.DocType) & vbCrLf)
            Return True
        Catch ex As System.Exception
            MsgBox("ファイルの保存中にエラーが発生しました。" & vbCrLf &
                outFileName & vbCrLf &
                Err.Description & "(" & Str(Err.Number) & ")",
                MsgBoxStyle.Exclamation, "エラー")
            Return False
        Finally
            If Not IsNothing(sr) Then sr.Close()
        End Try
    End Function
    Public Function Validate(ByVal chkRlt As CheckResult) As Boolean
        If Saved = False Then
            ' In multi-check mode, a file read earlier counts even when the XML is absent from the
            ' folder.
            If frmStart.MultiChecked And Hash <> String.Empty Then
                chkRlt.ExistsKanriFile = True
            Else
                chkRlt.ExistsKanriFile = False
                ' Returns before any row check, leaving _checked unchanged.
                Return False
            End If
        Else
            chkRlt.ExistsKanriFile = True
        End If
        _checked = True
        Dim existsValue As Integer = 0
        ' Every row is validated, empty ones included; in multi-check mode each row also gets the
        ' two file-name dictionaries.
        For i As Integer = 0 To _reportData.Count - 1
            With _reportData(i)
                If .HasValues = True Then
                    existsValue += 1
                End If
                If frmStart.MultiChecked Then
                    .Validate(_fileInfo, False, chkRlt, _fileNames, _fileNamesOrg)
                Else
                    .Validate(_fileInfo, False, chkRlt, Nothing, Nothing)
                End If
            End With
        Next
        ' When no row has values, row 0, already checked in the loop, is checked again with the
        ' True flag.
        If existsValue = 0 Then _reportData(0).Validate(_fileInfo, True, chkRlt, Nothing, Nothing)
        ' Counts every error in chkRlt, including any recorded before this call.
        Return chkRlt.ErrorCount = 0
    End Function

    ''' <summary>
    ''' Named rows in row order; empty names are skipped.
    ''' </summary>
    Public Function GetFileNameList() As String()
        Dim result As New List(Of String)
        For i As Integer = 0 To _reportData.Count - 1
            Dim fileName As String = _reportData(i).FileName
            If fileName <> String.Empty Then
                result.Add(fileName)
            End If
        Next
        Return result.ToArray
    End Function

    Public Sub AddFileName()
        ' Does nothing until the XML file exists in the folder.
        If Not Saved Then Exit Sub
        Dim keepList As String() = GetFileNameList()
        Dim folderPath As String = System.IO.Path.Combine(_rootPath, _fileInfo.FolderName)
        ' Top level only; the extension is upper-cased, so .pdf and .PDF both match.
        Dim fileNames() As String = System.IO.Directory.GetFiles(folderPath, "*.*", System.IO.SearchOption.TopDirectoryOnly).Where(Function(f) System.IO.Path.GetExtension(f).ToUpper = ".PDF").ToArray
        Dim idx As Integer = 0

        ' New names start just after the last row with values, or at row 0 when no row has any.
        For t As Integer = _reportData.Count - 1 To 0 Step -1
            If _reportData(t).HasValues Then
                idx = t + 1
                Exit For
            End If
        Next

        ' Each PDF not already named (ignoring case) is written into the next row, overwriting
        ' that row's FileName and SoftName, and a row is added past the end. E.g. rows 0-2 used
        ' and two new PDFs fill rows 3 and 4.
        For Each path As String In fileNames
            Dim fileName As String = System.IO.Path.GetFileName(path)
            If keepList.Contains(fileName, StringComparer.OrdinalIgnoreCase) = False Then
                If idx > _reportData.Count - 1 Then
                    _reportData.Add(New ReportInfo(_isKoji))
                End If
                _reportData(idx).FileName = fileName
                _reportData(idx).SoftName = Utility.GetApplicationName(fileName)
                idx += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes each row's 1-based position, counting empty rows, so the numbers match row order.
    ''' </summary>
    Public Function GetErrorDetails() As ArrayList
        Dim result As New ArrayList
        Dim index As Integer = 1

        For Each rpt As ReportInfo In _reportData
            result.AddRange(rpt.GetErrorInfo(index))
            index += 1
        Next
        Return result
    End Function

    ''' <summary>
    ''' Reads from targetpath, not _rootPath. The first call takes the result as is, and later calls
    ''' merge it: e.g. {a.pdf} followed by a folder holding a.pdf and b.pdf gives a.pdf = 1 and
    ''' b.pdf = 0. A missing folder leaves that dictionary unchanged, possibly Nothing.
    ''' </summary>
    Public Sub LoadFileNames(ByVal targetpath As String)
        Dim folderPath As String = System.IO.Path.Combine(targetpath,
                                                            _fileInfo.FolderName)
        Dim filter As String = ".*(\.PDF)$"
        If System.IO.Directory.Exists(folderPath) Then
            If _fileNames Is Nothing Then
                _fileNames = Utility.GetFileNames(folderPath, filter)
            Else
                Dim temp = Utility.GetFileNames(folderPath, filter)
                For Each kvp As KeyValuePair(Of String, Int16) In temp
                    If _fileNames.ContainsKey(kvp.Key) Then
                        _fileNames.Item(kvp.Key) = 1
                    Else
                        _fileNames.Add(kvp.Key, 0)
                    End If
                Next
            End If
        End If

        folderPath = System.IO.Path.Combine(targetpath,
                    _fileInfo.OriginalFileFolderName)
        If System.IO.Directory.Exists(folderPath) Then
            If _fileNamesOrg Is Nothing Then
                ' No filter, so every file in the original-file folder is listed.
                _fileNamesOrg = Utility.GetFileNames(folderPath, "")
            Else
                Dim temp = Utility.GetFileNames(folderPath, "")
                For Each kvp As KeyValuePair(Of String, Int16) In temp
                    If _fileNamesOrg.ContainsKey(kvp.Key) Then
                        _fileNamesOrg.Item(kvp.Key) = 1
                    Else
                        _fileNamesOrg.Add(kvp.Key, 0)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties each old row's sub-lists, then rebuilds the same 30-row layout the constructor makes
    ''' and snapshots it, so CancelEdit afterwards returns to the blank layout.
    ''' </summary>
    Public Sub Clear()
        For Each v As ReportInfo In _reportData
            v.OriginalData.Clear()
            v.Other.ReservedData.Clear()
        Next
        _reportData.Clear()
        For i As Integer = 1 To 30
            _reportData.Add(New ReportInfo(_isKoji))
            For s As Integer = 1 To 3
                _reportData(i - 1).OriginalData.Add(New OriginalInfo)
            Next
            For j As Integer = 1 To 30
                _reportData(i - 1).Other.ReservedData.Add(New TextBox())
            Next
        Next
        AcceptEdit()
    End Sub

End Class
