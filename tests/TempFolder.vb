''' <summary>
''' テストごとの一時フォルダ
''' </summary>
Public Class TempFolder
    Implements IDisposable

    ''' <summary>
    ''' A GUID in "N" format keeps each test's folder name unique under the system temp path.
    ''' </summary>
    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "calsec_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Path)
    End Sub

    ''' <summary>空のファイルを作る（サブフォルダも作る）</summary>
    Public Function Touch(ParamArray parts As String()) As String
        Dim file As String = IO.Path.Combine(Path, IO.Path.Combine(parts))
        ' Creates any missing subfolders named in parts before the write.
        Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "x")
        Return file
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, removing every file made by Touch.
        Directory.Delete(Path, True)
    End Sub
End Class
