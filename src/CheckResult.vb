''' <summary>
''' 妥当性チェックの結果（エラー件数）
''' </summary>
Public Class CheckResult
    Public NonWriteCount As Integer         '必須未記入
    Public NotUsedCharCount As Integer      '禁止文字
    Public OverLengthCount As Integer       'データ長
    Public NotFoundFileCount As Integer     'ファイル未検出
    Public ExistsKanriFile As Boolean = True    '管理ファイルの有無
    Public ExistsLayerList As Boolean = True    'レイヤリストファイルの有無

    Public ReadOnly Property ErrorCount As Integer
        Get
            ' Each counter adds its count, and each missing file adds one. Two unfilled fields
            ' plus a missing layer list give 3.
            Return NonWriteCount + NotUsedCharCount + OverLengthCount + NotFoundFileCount _
                + If(ExistsKanriFile, 0, 1) + If(ExistsLayerList, 0, 1)
        End Get
    End Property
End Class
