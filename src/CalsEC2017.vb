' Provides the data and helper layer for an order-information editor that keeps its data in XML
' files. OrderInfo holds two trimmed text fields and checks them against rules shared by every
' instance. Validate records an error code for each field, which GetErrorNumber and
' Utility.GetErrorColor turn into display colours. Utility fills WinForms lists from
' comma-separated code files, escapes text into XML elements, walks folders, looks up the program
' registered for a file type, and loads report, drawing and index objects from their XML files.
' XmlDoc is a cursor over a loaded XmlDocument: LoadXml, then SetRootNode, then MoveToChildNode
' and BackToParentNode in matched pairs, with a depth counter that stops the cursor climbing above
' the root.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32

''' <summary>
''' Holds the two order fields, raises change notifications through the inherited OnPropertyChanged,
''' and keeps one validation error code per field.
''' </summary>
Public Class OrderInfo
    Inherits NotifyPropertyChanged

    Private _orderCode As String = String.Empty
    Private _orderName As String = String.Empty
    Public Property OrderCode As String
        Get
            Return _orderCode
        End Get
        Set(value As String)
            ' The trimmed value is stored before the change event is raised, so a handler that
            ' reads OrderCode during the event sees the new value. The comparison uses the
            ' trimmed value, so a change that only adds spaces raises no event. A Nothing value
            ' throws on Trim.
            If _orderCode <> value.Trim() Then
                _orderCode = value.Trim
                OnPropertyChanged("OrderCode")
            End If
        End Set
    End Property

    Public Property OrderName As String
        Get
            Return _orderName
        End Get
        Set(value As String)
            ' As in OrderCode, the event fires after the field changes, and padding-only changes
            ' raise nothing.
            If _orderName <> value.Trim() Then
                _orderName = value.Trim
                OnPropertyChanged("OrderName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Validation rules keyed by property name, built by the first constructor call and then shared
    ''' by all instances; its keys decide which fields Validate checks and which names
    ''' GetErrorNumber accepts.
    ''' </summary>
    Private Shared _datainfos As Dictionary(Of String, DataInfo)
    ''' <summary>
    ''' Per-instance error code for each key of _datainfos, filled by the constructor and rewritten
    ''' by each Validate call.
    ''' </summary>
    Private _errNumber As New Dictionary(Of String, Short)

    Public Sub New()
        If IsNothing(_datainfos) Then
            _datainfos = New Dictionary(Of String, DataInfo)
            _datainfos.Add("OrderCode", New DataInfo("発注者コード", 2, 8, DataInfo.enmRequirement.reqMust, -1, "工事情報", "発注者コード", -1, String.Empty))
            _datainfos.Add("OrderName", New DataInfo("発注者名称", 5, 254, DataInfo.enmRequirement.reqMust, -1, "工事情報", "発注者名称", -1, String.Empty))
        End If
        ' Every rule key gets an entry here, so GetErrorNumber works before the first Validate and
        ' then returns the no-error code.
        For Each key As String In _datainfos.Keys
            _errNumber.Add(key, ComData.VAL_NO_ERROR)
        Next
    End Sub

    Public Function Clone() As OrderInfo
        ' MemberwiseClone is shallow, so the copy gets its own _errNumber; Validate on either one
        ' leaves the other's error numbers alone.
        Dim copy As OrderInfo = DirectCast(MemberwiseClone(), OrderInfo)
        copy._errNumber = New Dictionary(Of String, Short)(_errNumber)
        Return copy
    End Function

    ''' <summary>
    ''' Returns False if any field fails its check, but still checks every field, so chkRlt gets a
    ''' count for each failure and not just the first.
    ''' </summary>
    Public Function Validate(info As FileInfo, ByRef chkRlt As CheckResult) As Boolean
        Dim result As Boolean = True
        For Each key As String In _datainfos.Keys
            Dim err As Short
            Dim value As String = ""
            Select Case key
                Case "OrderCode"
                    value = OrderCode.Trim
                Case "OrderName"
                    value = OrderName.Trim
            End Select
            ' Validation.CheckValue returns one error code per value; the Select below turns that
            ' code into the matching counter in chkRlt.
            err = Validation.CheckValue(value, _datainfos(key))
            If err <> ComData.VAL_NO_ERROR Then
                result = False
            End If
            Select Case err
                Case ComData.VAL_NONWRITE_ERROR
                    chkRlt.NonWriteCount += 1
                Case ComData.VAL_NOTUSEDCHAR_ERROR
                    chkRlt.NotUsedCharCount += 1
                Case ComData.VAL_OVERLENGTH_ERROR
                    chkRlt.OverLengthCount += 1
                Case ComData.VAL_NO_ERROR
                    If key = "FileName" Then
                        Dim filePath As String = Path.Combine(info.RootPath, info.OriginalFileFolderName, value)
                        If Not File.Exists(filePath) Then
                            err = ComData.VAL_NOTFOUND_ERROR
                            chkRlt.NotFoundFileCount += 1
                        End If
                    End If
            End Select
            ' The code is stored even when it is the no-error value, which clears a failure left
            ' by an earlier call.
            _errNumber(key) = err
        Next
        Return result
    End Function

    ''' <summary>
    ''' Throws KeyNotFoundException for any name that is not a rule key, here OrderCode and
    ''' OrderName.
    ''' </summary>
    Public Overrides Function GetErrorNumber(name As String) As Short
        Return _errNumber(name)
    End Function
End Class

''' <summary>
''' Shared helpers for the WinForms screens, the code-list files, folders, registry lookups and XML
''' loading.
''' </summary>
Public Class Utility

    ''' <summary>
    ''' Collects controls depth first in pre-order, each child followed by all of its descendants;
    ''' for a form holding a panel with a button, then a text box, the result is panel, button, text
    ''' box.
    ''' </summary>
    Public Shared Function GetAllControls(top As Control) As Control()

        Dim arr As New ArrayList

        For Each child As Control In top.Controls
            arr.Add(child)
            arr.AddRange(GetAllControls(child))
        Next

        Return CType(arr.ToArray(GetType(Control)), Control())
    End Function

    ''' <summary>
    ''' 開始タグ生成
    ''' </summary>
    Public Shared Function MakeStartTag(tagName As String) As String
        ' The tag name is inserted as given, with no escaping, so it must already be a valid XML
        ' name.
        Return String.Format(String.Format("<{0}>", tagName))
    End Function

    ''' <summary>
    ''' 終了タグ生成
    ''' </summary>
    Public Shared Function MakeEndTag(tagName As String) As String
        Return String.Format(String.Format("</{0}>", tagName))
    End Function

    ''' <summary>
    ''' タグで囲まれたデータを生成
    ''' </summary>
    Public Shared Function MakeDataBetweenTag(data As String, tagName As String) As String
        '例外文字を変換
        data = data.Replace("&", "&amp;")
        ' The ampersand replacement above must stay first; otherwise the ampersands in &quot;,
        ' &apos;, &lt; and &gt; would be escaped a second time into &amp;quot; and so on.
        data = data.Replace("""", "&quot;")
        data = data.Replace("'", "&apos;")
        data = data.Replace("<", "&lt;")
        data = data.Replace(">", "&gt;")
        ' For data a<b and tag X this returns <X>a&lt;b</X>.
        Return MakeStartTag(tagName) & data & MakeEndTag(tagName)
    End Function

    ''' <summary>
    ''' Meant for a RowPostPaint handler; it writes the 1-based row number right-aligned in the row
    ''' header, with the width cut by 4 pixels so the digits stay clear of the header's right edge.
    ''' </summary>
    Public Shared Sub DrawingRowNumber(dgv As DataGridView, e As DataGridViewRowPostPaintEventArgs)
        ' Calculate the bounds of the row header   
        Dim rect As Rectangle = New Rectangle(e.RowBounds.Location.X, _
                                              e.RowBounds.Location.Y, _
                                              dgv.RowHeadersWidth - 4, _
                                              dgv.Rows(e.RowIndex).Height)

        ' Draw the row number (in the RowHeader) to the row header's bounds using TextRenderer
        TextRenderer.DrawText(e.Graphics, _
                              (e.RowIndex + 1).ToString(), _
                              dgv.RowHeadersDefaultCellStyle.Font, _
                              rect, _
                              dgv.RowHeadersDefaultCellStyle.ForeColor, _
                              TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
    End Sub

    ''' <summary>
    ''' Rebinds a grid combo column to the code file chosen by listType; the enum's numeric value
    ''' indexes listFiles, so the enum order must match the array order.
    ''' </summary>
    Public Shared Sub SetComboItems(colum As DataGridViewComboBoxColumn, listType As ComData.enmComboListKind)
        If colum.IsDataBound Then
            colum.DataSource = Nothing
        End If
        Dim listFiles() As String = {"メディア種別.txt", "図面種類.txt", "図面尺度.txt", "工事種別※2.txt", "工事_報告書_大分類_7.txt", "工事_報告書_大分類_0.txt", "工事_報告書_大分類_1.txt", "工事_報告書_大分類_2.txt", "工事_報告書_大分類_3.txt", "工事_報告書_大分類_4.txt", "工事_報告書_大分類_5.txt", "工事_報告書_大分類_6.txt", "工事_報告書_大分類_8.txt", "設計_報告書_大分類.txt", "設計_報告書_小分類.txt", "電子成果品の有無.txt"}

        Dim cds As List(Of String()) = Nothing
        ' The files are read from the code folder under the application's base directory; a
        ' missing file makes ReadCsv throw.
        Dim csvPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "code", listFiles(CInt(listType)))
        cds = Utility.ReadCsv(csvPath)

        'データテーブルコンバートＳＴ
        Dim destTbl As New DataTable
        destTbl.Columns.Add("code", Type.GetType("System.String"))
        destTbl.Columns.Add("name", Type.GetType("System.String"))
        destTbl.Columns.Add("type", Type.GetType("System.String"))
        ' Each row needs at least three fields, or indexing cd(2) throws.
        For Each cd As String() In cds
            destTbl.Rows.Add(New Object() {cd(0), cd(1), cd(2)})
        Next
        colum.DataSource = destTbl
        colum.DisplayMember = "name"
        ' Display and value are both the name column, so the cell stores the visible name and not
        ' the code.
        colum.ValueMember = "name"
    End Sub

    ''' <summary>
    ''' Same as the column version, but its file list has one more entry, so enum values up to the
    ''' last entry are valid here.
    ''' </summary>
    Public Shared Sub SetComboItems(combo As ComboBox, listType As ComData.enmComboListKind)
        combo.DataSource = Nothing
        Dim listFiles() As String = {"メディア種別.txt", "図面種類.txt", "図面尺度.txt", "工事種別※2.txt", "工事_報告書_大分類_7.txt", "工事_報告書_大分類_0.txt", "工事_報告書_大分類_1.txt", "工事_報告書_大分類_2.txt", "工事_報告書_大分類_3.txt", "工事_報告書_大分類_4.txt", "工事_報告書_大分類_5.txt", "工事_報告書_大分類_6.txt", "工事_報告書_大分類_8.txt", "設計_報告書_大分類.txt", "設計_報告書_小分類.txt", "電子成果品の有無.txt", "工事分野.txt"}

        Dim cds As List(Of String()) = Nothing
        Dim csvPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "code", listFiles(CInt(listType)))
        cds = Utility.ReadCsv(csvPath)

        'データテーブルコンバートＳＴ
        Dim destTbl As New DataTable
        destTbl.Columns.Add("code", Type.GetType("System.String"))
        destTbl.Columns.Add("name", Type.GetType("System.String"))
        destTbl.Columns.Add("type", Type.GetType("System.String"))
        For Each cd As String() In cds
            destTbl.Rows.Add(New Object() {cd(0), cd(1), cd(2)})
        Next
        combo.DataSource = destTbl
        combo.DisplayMember = "name"
        combo.ValueMember = "name"
    End Sub

    ''' <summary>
    ''' Fills a list box from one of the five code files, again indexed by the enum value, and binds
    ''' the selected value to the third field.
    ''' </summary>
    Public Shared Sub SetListBoxItems(listBox As ListBox, listType As ComData.enmListItem)
        If Not IsNothing(listBox.DataSource) Then
            listBox.DataSource = Nothing
        End If
        Dim listFiles() As String = {"発注機関コード.txt", "工事業種.txt", "工事種別.txt", "工法型式.txt", "業務種別.txt"}
        Dim csvPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "code", listFiles(CInt(listType)))
        Dim cds As List(Of String()) = Utility.ReadCsv(csvPath)
        'データテーブルコンバートＳＴ
        Dim destTbl As New DataTable
        destTbl.Columns.Add("code1", Type.GetType("System.String"))
        destTbl.Columns.Add("name", Type.GetType("System.String"))
        destTbl.Columns.Add("code2", Type.GetType("System.String"))
        ' For the order-code list the display text puts the third field before the name, so a row
        ' a,b,c shows as c：b while its value stays c.
        If listType = ComData.enmListItem.OrderCode Then
            For Each cd As String() In cds
                destTbl.Rows.Add(New Object() {cd(0), String.Format(String.Format("{0}：{1}", cd(2), cd(1))), cd(2)})
            Next
        Else
            For Each cd As String() In cds
                destTbl.Rows.Add(New Object() {cd(0), cd(1), cd(2)})
            Next
        End If

        listBox.DataSource = destTbl
        listBox.DisplayMember = "name"
        listBox.ValueMember = "code2"
    End Sub

    ''' <summary>
    ''' Same loading and display rules as SetListBoxItems, applied to a CheckedListBox.
    ''' </summary>
    Public Shared Sub SetCheckedListBoxItems(clistBox As CheckedListBox, listType As ComData.enmListItem)
        If Not IsNothing(clistBox.DataSource) Then
            clistBox.DataSource = Nothing
        End If
        Dim listFiles() As String = {"発注機関コード.txt", "工事業種.txt", "工事種別.txt", "工法型式.txt", "業務種別.txt"}
        Dim csvPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "code", listFiles(CInt(listType)))
        Dim cds As List(Of String()) = Utility.ReadCsv(csvPath)
        'データテーブルコンバートＳＴ
        Dim destTbl As New DataTable
        destTbl.Columns.Add("code1", Type.GetType("System.String"))
        destTbl.Columns.Add("name", Type.GetType("System.String"))
        destTbl.Columns.Add("code2", Type.GetType("System.String"))
        If listType = ComData.enmListItem.OrderCode Then
            For Each cd As String() In cds
                destTbl.Rows.Add(New Object() {cd(0), String.Format(String.Format("{0}：{1}", cd(2), cd(1))), cd(2)})
            Next
        Else
            For Each cd As String() In cds
                destTbl.Rows.Add(New Object() {cd(0), cd(1), cd(2)})
            Next
        End If

        clistBox.DataSource = destTbl
        clistBox.DisplayMember = "name"
        clistBox.ValueMember = "code2"
    End Sub

    Public Shared Sub ShowExceptionErrMsg(name As String, ex As Exception)
        Dim errMsg As String()
        ' Splitting the stack trace at carriage returns keeps just its first line, so the message
        ' shows the message text and the innermost frame.
        errMsg = ex.StackTrace.Split(New Char() {ChrW(13)})
        MessageBox.Show(ex.Message & vbCrLf & vbCrLf & errMsg(0), "エラー:" & name, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Sub ShowErrMsg(msg As String)
        MessageBox.Show(msg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Function ShowConfirmMsg(msg As String, Optional caption As String = "確認", Optional messageBoxButtons As MessageBoxButtons = Windows.Forms.MessageBoxButtons.YesNo, Optional messageBoxIcon As MessageBoxIcon = Windows.Forms.MessageBoxIcon.Question) As DialogResult
        ' Button2 is the default, so with Yes/No pressing Enter answers No and a confirmation is
        ' never given by accident.
        Return MessageBox.Show(msg, caption, messageBoxButtons, messageBoxIcon, MessageBoxDefaultButton.Button2)
    End Function

    Public Shared Function ShowCompletedMsg(msg As String, Optional caption As String = "確認") As DialogResult
        Return MessageBox.Show(msg, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Function

    ''' <summary>
    '''  アプリケーション名とバージョンをタイトル用に取得
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function GetAppTitle() As String
        Dim APP_NAME As String = My.Application.Info.Title
        Dim ver As Version = My.Application.Info.Version
        Return String.Format(String.Format("{0} Ver {1}.{2}", APP_NAME, ver.Major, ver.Minor))
    End Function

    ''' <summary>
    ''' Returns 0 for a missing folder. The total is rounded to megabytes at the top call only.
    ''' </summary>
    Public Shared Function GetFolderSize(dirInfo As DirectoryInfo, Optional megaByte As Boolean = True) As Decimal
        Dim size As Decimal = 0

        If dirInfo.Exists Then
            Dim fInfo As System.IO.FileInfo
            'サブフォルダーからファイルの一覧を取得
            For Each fInfo In dirInfo.GetFiles()
                size += fInfo.Length()
            Next

            'サブフォルダを取得する
            Dim dInfo As DirectoryInfo
            For Each dInfo In dirInfo.GetDirectories()
                ' Subfolders are summed in bytes, with megaByte set to False, so rounding happens
                ' once, on the grand total.
                size += GetFolderSize(dInfo, False)
            Next
            If megaByte Then
                ' Divides by 1024 squared and rounds to two places away from zero; 1,572,864 bytes
                ' gives 1.5.
                size = CDec(Math.Round(size / (1024 ^ 2), 2, MidpointRounding.AwayFromZero))
            End If
        End If
        Return size
    End Function

    ''' <summary>
    ''' Walks the folder tree and clears the read-only flag on the folder, its files and all
    ''' subfolders.
    ''' </summary>
    Public Shared Sub RemoveReadonlyAttribute(dirInfo As DirectoryInfo)
        If (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            ' Setting Normal replaces every attribute, so hidden, system or archive flags on a
            ' read-only item are cleared too.
            dirInfo.Attributes = FileAttributes.Normal
        End If
        'サブフォルダーからファイルの一覧を取得
        Dim fInfo As System.IO.FileInfo
        For Each fInfo In dirInfo.GetFiles()
            If (fInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fInfo.Attributes = FileAttributes.Normal
            End If
        Next

        'サブフォルダを取得する
        Dim dInfo As DirectoryInfo
        For Each dInfo In dirInfo.GetDirectories()
            RemoveReadonlyAttribute(dInfo)
        Next
    End Sub

    ''' <summary>
    ''' Empty means no subfolders and no files; a missing folder makes the Directory calls throw.
    ''' </summary>
    Public Shared Function IsDirectoryEmpty(dir As String) As Boolean
        Dim ary As String()
        ary = Directory.GetDirectories(dir)
        If 0 < ary.Length Then Return False

        ary = Directory.GetFiles(dir)
        If 0 < ary.Length Then Return False

        Return True
    End Function

    ''' <summary>
    ''' The no-error code and any code not listed keep the system colour; each known error code has
    ''' its own colour.
    ''' </summary>
    Public Shared Function GetErrorColor(errNumber As Short) As Color
        Dim errColor As Color = ComData.VAL_COLOR_SYSTEM
        Select Case errNumber
            Case ComData.VAL_NO_ERROR
            Case ComData.VAL_NONWRITE_ERROR
                errColor = ComData.VAL_COLOR_ERR1
            Case ComData.VAL_NOTUSEDCHAR_ERROR
                errColor = ComData.VAL_COLOR_ERR2
            Case ComData.VAL_OVERLENGTH_ERROR
                errColor = ComData.VAL_COLOR_ERR3
            Case ComData.VAL_NOTFOUND_ERROR
                errColor = ComData.VAL_COLOR_ERR4
        End Select
        Return errColor
    End Function

    Public Shared Function ReadCsv(path As String) As List(Of String())
        ' Code page 932 is the Japanese Shift_JIS encoding, used as the default for the code
        ' files.
        Return ReadCsv(path, Encoding.GetEncoding(932))
    End Function

    ''' <summary>
    ''' Returns one string array per record; quoted fields may contain commas and surrounding spaces
    ''' are trimmed, and records need not have equal field counts.
    ''' </summary>
    Public Shared Function ReadCsv(path As String, encode As Encoding) As List(Of String())
        Dim l As List(Of String()) = New List(Of String())

        Using parser As TextFieldParser = New TextFieldParser(path, encode)
            parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            parser.Delimiters = New String() {","}
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True
            ' TextFieldParserオブジェクトから1行ずつ読み込む
            Do Until parser.EndOfData
                Dim row As String() = parser.ReadFields()
                l.Add(row)
            Loop
            parser.Close()
        End Using
        Return l
    End Function

    ''' <summary>
    ''' ファイルをクリックして開くことが出来るアプリケーション情報を取得
    ''' </summary>
    ''' <param name="path"></param>
    ''' <returns></returns>
    Public Shared Function GetApplicationName(path As String) As String
        ' Finds the open command registered for the file's extension and reports the program as
        ' NAME[file version], or an empty string when no .EXE appears in the command.
        Dim rgsTxt As String = FindAssociatedCommand(path).ToUpper()
        '関連プログラムが見つからなかった時
        Dim np As Integer = rgsTxt.IndexOf(".EXE")
        If np = -1 Then
            Return String.Empty
        End If
        ' The command is cut just after the first .EXE and its quotes removed; a command of
        ' "C:\APP\X.EXE" "%1" becomes C:\APP\X.EXE before environment variables are expanded.
        rgsTxt = ExpandEnviron(rgsTxt.Substring(0, np + 4).Replace("""", ""))
        If rgsTxt = String.Empty Then
            Return String.Empty
        End If
        'ソフト名とバージョンを取得
        Dim ver As FileVersionInfo = FileVersionInfo.GetVersionInfo(rgsTxt)
        ' GetVersionInfo above throws FileNotFoundException when the expanded path does not exist.
        ' The result has the form NAME[file version], with NAME in upper case. Without an original
        ' file name in the version resource, NAME comes from the executable's own name.
        Dim filenameWithoutExt As String = System.IO.Path.GetFileNameWithoutExtension(If(ver.OriginalFilename, rgsTxt)).ToUpper()
        '戻り文字
        Return String.Format("{0}[{1}]", filenameWithoutExt, ver.FileVersion)
    End Function

    Private Shared Function FindAssociatedCommand(fileName As String) As String
        Return FindAssociatedCommand(fileName, "open")
    End Function

    ''' <summary>
    ''' An extension must start with a dot, or the result is empty.
    ''' </summary>
    Private Shared Function FindAssociatedCommand(fileName As String, extra As String) As String
        Dim ext As String = System.IO.Path.GetExtension(fileName)
        If ext.Length = 0 OrElse ext.Chars(0) <> "."c Then
            Return System.String.Empty
        End If
        ' If the extension key has its own shell subkey, the command is read from there; otherwise
        ' its default value names the file type whose shell key holds the command.
        If ExistClassesRootKey(ext & "\shell") Then
            Return GetShellCommandFromClassesRoot(ext, extra)
        End If
        Dim fileType As String = GetDefaultValueFromClassesRoot(ext)
        If fileType.Length = 0 Then
            Return System.String.Empty
        End If
        Return GetShellCommandFromClassesRoot(fileType, extra)
    End Function

    Private Shared Function ExistClassesRootKey(keyName As String) As Boolean
        Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyName)
        If regKey Is Nothing Then
            Return False
        End If
        regKey.Close()
        Return True
    End Function

    ''' <summary>
    ''' Returns the key's unnamed default value, or an empty string when the key or the value is
    ''' missing.
    ''' </summary>
    Private Shared Function GetDefaultValueFromClassesRoot(keyName As String) As String
        Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyName)
        If regKey Is Nothing Then
            Return System.String.Empty
        End If
        Dim value As String = CType(regKey.GetValue(System.String.Empty, System.String.Empty), String)
        regKey.Close()
        Return value
    End Function

    Private Shared Function GetShellCommandFromClassesRoot(fileType As String, extra As String) As String
        If extra.Length = 0 Then
            extra = GetDefaultValueFromClassesRoot(fileType & "shell").Split(","c)(0)
            If extra.Length = 0 Then
                extra = "open"
            End If
        End If
        Return GetDefaultValueFromClassesRoot(System.String.Format("{0}\shell\{1}\command", fileType, extra))
    End Function

    ''' <summary>
    ''' Text outside the %NAME% pairs is kept, and each %NAME% is replaced by its environment value,
    ''' which is empty when the variable is undefined. An unmatched % is kept literally with
    ''' everything after it. With no % at all, the whole input is returned unchanged.
    ''' </summary>
    Private Shared Function ExpandEnviron(inSource As String) As String
        Dim pos1, pos2 As Integer
        Dim result As String = System.String.Empty
        Do
            ' pos2 starts at 0, so the first search begins at the first character; InStr and Mid
            ' are 1-based.
            pos1 = InStr(pos2 + 1, inSource, "%", CompareMethod.Binary)
            If pos1 = 0 Then
                Exit Do
            End If
            ' Copies the text between the end of the last variable and the next %; for %A%\X.EXE
            ' the first pass copies nothing, the second pass appends the value of A, and the tail
            ' \X.EXE is added after the loop.
            result = result & Mid(inSource, pos2 + 1, pos1 - pos2 - 1)
            pos2 = InStr(pos1 + 1, inSource, "%", CompareMethod.Binary)
            If pos2 = 0 Then
                Exit Do
            End If
            result = result & Environ(Mid(inSource, pos1 + 1, pos2 - pos1 - 1))
        Loop
        If pos1 = 0 Then
            result = result & Right(inSource, Len(inSource) - pos2)
        Else
            result = result & Right(inSource, Len(inSource) - pos1 + 1)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns reports keyed by folder name; an object is created even when its XML is missing, so
    ''' every expected folder has an entry.
    ''' </summary>
    Public Shared Function LoadReportData(dataPath As String, koji As Boolean) As Dictionary(Of String, Report)
        Dim dicReps As New Dictionary(Of String, Report)
        If koji Then
            ' Relies on the numeric order of enmFileKind: every value from FILE_PLAN to FILE_OTHRS
            ' gets a report.
            For i As Integer = ComData.enmFileKind.FILE_PLAN To ComData.enmFileKind.FILE_OTHRS
                Dim rep As New Report(CType(i, ComData.enmFileKind), dataPath, koji)
                Dim xmlPath As String = Path.Combine(dataPath, rep.FileInfo.FolderName, rep.FileInfo.XmlFile)
                If File.Exists(xmlPath) Then
                    rep.ReadXml(xmlPath)
                End If
                ' Add throws if two kinds share a folder name.
                dicReps.Add(rep.FileInfo.FolderName, rep)
            Next
        Else
            Dim rep As New Report(ComData.enmFileKind.FILE_REPORT, dataPath, koji)
            Dim xmlPath As String = Path.Combine(dataPath, rep.FileInfo.FolderName, rep.FileInfo.XmlFile)
            If File.Exists(xmlPath) Then
                rep.ReadXml(xmlPath)
            End If
            dicReps.Add(rep.FileInfo.FolderName, rep)
        End If

        Return dicReps
    End Function

    ''' <summary>
    ''' Builds the drawing object and fills it from its XML only when that file exists, or returns
    ''' it unfilled.
    ''' </summary>
    Public Shared Function LoadDrawingData(dataPath As String, koji As Boolean) As Drawing
        Dim draw As New Drawing(dataPath, koji)
        Dim xmlPath As String = Path.Combine(dataPath, draw.FileInfo.FolderName, draw.FileInfo.XmlFile)
        If File.Exists(xmlPath) Then
            draw.ReadXml(xmlPath)
        End If
        Return draw
    End Function

    Public Shared Function LoadIndexCData(dataPath As String) As IndexC
        Dim idxC As New IndexC(dataPath)
        ' The index XML sits directly in dataPath, not in a subfolder like the report and drawing
        ' files.
        Dim xmlPath As String = Path.Combine(dataPath, idxC.FileInfo.XmlFile)
        If File.Exists(xmlPath) Then
            idxC.ReadXml(xmlPath)
        End If
        Return idxC
    End Function

    Public Shared Function LoadIndexDData(dataPath As String) As IndexD
        Dim idxD As New IndexD(dataPath)
        Dim xmlPath As String = Path.Combine(dataPath, idxD.FileInfo.XmlFile)
        If File.Exists(xmlPath) Then
            idxD.ReadXml(xmlPath)
        End If
        Return idxD
    End Function

    Public Shared Function GetXmlDataOf(inTagName As String, ByRef ioXml As XmlDoc, Optional ByRef inIndex As Integer = 0) As String
        ' 現在イベント中の要素内にある<inTagName>要素のデータを返す
        ' inIndex = <inTagName>要素の階数    0 start
        '                                    1, 2, 3, ...
        ' 　　　　<inTagName>要素が無ければ、空文字が返る
        Dim ret As String
        ' When the child is missing, the cursor stays where it was and the caller's position is
        ' kept.
        If ioXml.MoveToChildNode(inTagName, CShort(inIndex)) = False Then
            Return String.Empty
        End If
        ret = ioXml.NodeText
        ' Stepping back keeps the caller's cursor on the same element, so a run of calls can read
        ' sibling values from one parent.
        If ioXml.BackToParentNode() = False Then
            Return String.Empty
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Lists file names in the top folder, with no subfolders, each mapped to the no-error code so
    ''' callers can later record per-file errors.
    ''' </summary>
    Public Shared Function GetFileNames(targetPath As String, Optional pattern As String = "") As Dictionary(Of String, Short)
        Dim flist As New StringCollection()
        If pattern <> "" Then
            ' The pattern is matched, unanchored, against the file name alone, not the full path;
            ' an empty pattern keeps every file.
            Dim r As New System.Text.RegularExpressions.Regex(pattern)
            For Each fullName As String In System.IO.Directory.GetFiles(targetPath, "*.*", System.IO.SearchOption.TopDirectoryOnly)
                Dim fname As String = System.IO.Path.GetFileName(fullName)
                If r.IsMatch(fname) Then
                    flist.Add(System.IO.Path.GetFileName(fname))
                End If
            Next
        Else
            For Each fullName As String In System.IO.Directory.GetFiles(targetPath, "*.*", System.IO.SearchOption.TopDirectoryOnly)
                flist.Add(System.IO.Path.GetFileName(fullName))
            Next
        End If

        Dim ret As New Dictionary(Of String, Short)

        If flist.Count > 0 Then
            Dim se As StringEnumerator = flist.GetEnumerator()
            While se.MoveNext()
                ret.Add(se.Current, ComData.VAL_NO_ERROR)
            End While
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Reads the whole file as a stream and returns the SHA-256 digest as 64 upper-case hex
    ''' characters.
    ''' </summary>
    Public Shared Function GetHash256(filepath As String) As Object
        'ファイルを読み込み、SHA256のハッシュ値を計算する
        Dim bs As Byte()
        Using fs As New System.IO.FileStream(filepath, IO.FileMode.Open, System.IO.FileAccess.Read)
            Using sha As System.Security.Cryptography.SHA256 = SHA256.Create()
                bs = sha.ComputeHash(fs)
            End Using
        End Using

        Dim result As New System.Text.StringBuilder()
        For i As Integer = 0 To bs.Length - 1
            ' X2 writes each byte as two upper-case hex digits, zero-padded, so 10 becomes 0A.
            result.AppendFormat("{0:X2}", bs(i))
        Next i
        Return result.ToString()
    End Function

    ''' <summary>
    ''' 管理ファイルの有無
    ''' 1:INDEX_C のみ 2:INDEX_D のみ 3:両方存在 0:両方とも存在しない
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function ExistKanriFile(dataPath As String) As Integer
        ' The two checks add separate bits, so the result can be tested as flags: 3 means bits 1
        ' and 2 are both set.
        Dim ret As Integer = 0
        If File.Exists(Path.Combine(dataPath, "INDEX_C.XML")) Then
            ret += 1
        End If
        If File.Exists(Path.Combine(dataPath, "INDEX_D.XML")) Then
            ret += 2
        End If

        Return ret
    End Function

    ''' <summary>
    ''' A kind not listed here gives an empty folder name.
    ''' </summary>
    Public Shared Function GetReportFolderName(fileKind As ComData.enmFileKind) As String

        Dim ret As String = String.Empty
        Select Case fileKind
            Case ComData.enmFileKind.FILE_PLAN
                ret = "PLAN"
            Case ComData.enmFileKind.FILE_SCHEDULE
                ret = "SCHEDULE"
            Case ComData.enmFileKind.FILE_MEET
                ret = "MEET"
            Case ComData.enmFileKind.FILE_MATERIAL
                ret = "MATERIAL"
            Case ComData.enmFileKind.FILE_PROCESS
                ret = "PROCESS"
            Case ComData.enmFileKind.FILE_INSPECT
                ret = "INSPECT"
            Case ComData.enmFileKind.FILE_SALVAGE
                ret = "SALVAGE"
            Case ComData.enmFileKind.FILE_MAINT
                ret = "MAINT"
            Case ComData.enmFileKind.FILE_OTHRS
                ret = "OTHRS"
            Case ComData.enmFileKind.FILE_REPORT
                ret = "REPORT"
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' 日付からyyyy-MM-ddの文字を返す
    ''' フォーマットできない場合は入力値を返す
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    Public Shared Function GetDateTimeFromPicker(dt As String) As String
        ' Parsing follows the current culture; any time of day is dropped, leaving a four-digit
        ' year, two-digit month and two-digit day.
        Dim d As Date
        If Date.TryParse(dt, d) Then
            Return d.ToString("yyyy-MM-dd")
        End If
        Return dt
    End Function

End Class

''' <summary>
''' Keeps one current element over a loaded document; values are read by moving the cursor down and
''' back up again.
''' </summary>
Public Class XmlDoc
    Private _fileName As String
    Private _xDoc As Xml.XmlDocument
    Private _xNode As Xml.XmlNode
    ''' <summary>
    ''' 1 at the root, increased on each step down and decreased on each step up; BackToParentNode
    ''' uses it to refuse leaving the root.
    ''' </summary>
    Private _generation As Short    ' XML世代数（ href="xxx" の属性を除く）   0：未確定

    ''' <summary>
    ''' 現在イベント中の要素
    ''' </summary>
    Public ReadOnly Property XmlNode() As Xml.XmlNode
        Get
            Return _xNode
        End Get
    End Property

    ''' <summary>
    ''' 現在イベント中の要素内にあるテキストデータ
    ''' </summary>
    Public ReadOnly Property NodeText() As String
        Get
            Return _xNode.InnerText
        End Get
    End Property

    ''' <summary>
    ''' 現在イベント中の要素のＸＭＬの世代数
    ''' </summary>
    Public ReadOnly Property Generation() As Short
        Get
            Return _generation
        End Get
    End Property

    ''' <summary>
    ''' XMLリーダを初期化する
    ''' </summary>
    Public Sub LoadXml(ByVal inFileName As String)
        ' The depth is reset because the new document has no current element until SetRootNode;
        ' XmlDocument.Load throws on a missing or malformed file and nothing here catches it.
        _generation = 0
        _fileName = inFileName
        _xDoc = New Xml.XmlDocument
        _xDoc.Load(inFileName)
    End Sub

    ''' <summary>
    ''' ファイル内の最上位の要素に移る
    ''' </summary>
    ''' <param name="inRootTagName">最上位要素のタグ名</param>
    ''' <returns>成否（上手くいかない場合、ファイルの形式が想定外の模様）</returns>
    Public Function SetRootNode(ByVal inRootTagName As String) As Boolean
        Dim xNode As System.Xml.XmlNode

        ' The cursor is cleared first, so after a failed call the cursor is gone and later moves
        ' fail until a root is set.
        _xNode = Nothing

        Try
            ' The document's children can include the declaration and comments, so only element
            ' nodes are compared with the tag name.
            For Each xNode In _xDoc.ChildNodes
                If xNode.NodeType = System.Xml.XmlNodeType.Element Then
                    If (xNode.Name = inRootTagName) Then
                        _xNode = xNode
                        _generation = 1
                        Exit For
                    End If
                End If
            Next
            ' A missing root tag is reported to the user here, so callers need only check the
            ' False result.
            If IsNothing(_xNode) Then
                Dim msg As String
                msg = "予期しないファイル形式です。" & vbCrLf & _fileName & ": <" & inRootTagName & "> タグは存在しません。"
                MessageBox.Show(msg)
                Return False
            End If
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 現在イベント中の要素内にある<inTagName>要素に移る
    ''' </summary>
    ''' <param name="inTagName">移りたい要素のタグ名</param>
    ''' <returns>成否</returns>
    Public Function MoveToChildNode(ByVal inTagName As String, Optional ByVal index As Short = 0) As Boolean
        ' index picks the nth matching child element, counting from 0. On failure the cursor and
        ' depth are left unchanged, and with no current element the exception is caught and False
        ' returned.
        Dim i As Integer = 0
        Dim iCount As Short
        Dim r As Boolean = False

        Try
            For i = 0 To _xNode.ChildNodes.Count - 1
                Dim xy As System.Xml.XmlNode
                xy = _xNode.ChildNodes.Item(i)
                If xy.NodeType = System.Xml.XmlNodeType.Element Then
                    If xy.Name = inTagName Then
                        iCount += 1S
                        ' With index 1, the first match gives iCount 1, 0 < 1 skips it, and the
                        ' second match, 1 < 1 false, is selected.
                        If iCount - 1 < index Then
                            Continue For
                        End If
                        r = True
                        _xNode = xy
                        _generation += 1S
                        Exit For
                    End If
                End If
            Next
        Catch
            Return False
        End Try
        Return r
    End Function

    ''' <summary>
    ''' 現在イベント中の要素の１つ上の階数の要素に移る
    ''' </summary>
    ''' <returns>成否</returns>
    Public Function BackToParentNode() As Boolean

        Try
            ' Depth 1 is the root and 0 means no root is set; both refuse the move, so the cursor
            ' never leaves the root element.
            If _generation <= 1 Then
                Return False
            End If
            _xNode = _xNode.ParentNode
            _generation -= 1S
        Catch
            Return False
        End Try
        Return True
    End Function

End Class
