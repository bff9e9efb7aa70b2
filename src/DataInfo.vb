''' <summary>
''' Describes the validation rule for one input field: its display name, allowed-character mask,
''' maximum byte size and requirement level, plus the tab, category and row used when an error is
''' reported. The info classes build these once into shared dictionaries and pass each one, with the
''' field value, to Validation.CheckValue.
''' </summary>
Public Class DataInfo

    Public Enum enmRequirement
        reqMust                 'M:必須/必要な項目 Π:繰り返し
        reqConditional          'C:条件付の項目 ●：繰り返し
        reqOptional             'O:任意(オプション)項
        ''' <summary>
        ''' reqMove has the same value as reqOptional (2), so code cannot tell the two apart.
        ''' </summary>
        reqMove = reqOptional   '必須でない項目
    End Enum

    Public Enum enmDataType
        ''' <summary>
        ''' The values are sparse (4, 5, 8), so they cannot index a dense array.
        ''' </summary>
        dtCharNum = 4           '日付
        dtFreeChar = 5          '自由文字
        dtFileName = 8          'ファイル名
    End Enum

    ''' <summary>
    ''' Bit flags that combine with Or: MSN = 1 Or 2 = 3, MSAN = 1 Or 4 = 5, MSLAN = 1 Or 8 = 9,
    ''' MASKN = 2 Or 4 Or 8 = 14, MASKLA = 4 Or 8 = 12.
    ''' </summary>
    Public Const VAL_CHARCHK_NON As Integer = &H0       '制限なし
    Public Const VAL_CHARCHK_M As Integer = &H1         '数(0-9)英字(a-z,A-Z)'
    Public Const VAL_CHARCHK_SN As Integer = &H2        '記号(-_.()),数字(0-9)'
    Public Const VAL_CHARCHK_SAN As Integer = &H4       '記号(-_.(),数字(0-9),英字(a-z,A-Z)'
    Public Const VAL_CHARCHK_SLAN As Integer = &H8      '記号(-_.(),数字(0-9),英字(a-z,A-Z)'

    Public Const VAL_CHARCHK_MSN As Integer = VAL_CHARCHK_M Or VAL_CHARCHK_SN           '記号(-_.(),数字(0-9)
    Public Const VAL_CHARCHK_MSAN As Integer = VAL_CHARCHK_M Or VAL_CHARCHK_SAN         '記号(-_.(),数字(0-9),英字(a-z,A-Z)
    Public Const VAL_CHARCHK_MSLAN As Integer = VAL_CHARCHK_M Or VAL_CHARCHK_SLAN       '漢字, 記号(-_.(),数字(0-9),英字(a-z,A-Z)
    Public Const VAL_CHARCHK_MASKN As Integer = VAL_CHARCHK_SN Or VAL_CHARCHK_SAN Or VAL_CHARCHK_SLAN       '記号(-_.(),数字(0-9),英字(a-z,A-Z)'
    Public Const VAL_CHARCHK_MASKLA As Integer = VAL_CHARCHK_SAN Or VAL_CHARCHK_SLAN    '記号(-_.(),数字(0-9),英字(a-z,A-Z)'

    Public Property Name As String       'パラメータ名（PDFファイルの項目名）
    ''' <summary>
    ''' The constructors shown pass a VAL_CHARCHK_* mask here, not an enmDataType value.
    ''' </summary>
    Public Type As Integer
    Public Size As Integer      'バイト数
    Public Require As enmRequirement     '必須
    Public Parent As Integer
    Public Tab As String
    Public Category As String
    Public Row As Integer
    Public Bikou As String


    Public Sub New(ByVal name As String,
                   ByVal type As Integer,
                   ByVal size As Integer,
                   ByVal require As enmRequirement,
                   ByVal parent As Integer,
                   ByVal tab As String,
                   ByVal category As String,
                   Optional ByVal row As Integer = -1,
                   Optional ByVal bikou As String = "")
        Me.Name = name
        Me.Type = type
        Me.Size = size
        Me.Require = require
        Me.Parent = parent
        Me.Tab = tab
        Me.Category = category
        ' Row and Bikou default to -1 and "" when the caller omits them.
        Me.Row = row
        Me.Bikou = bikou
    End Sub

    Public Sub setSize(ByVal value As Integer)
        Me.Size = value
    End Sub
End Class
