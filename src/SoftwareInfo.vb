''' <summary>
''' Holds the software name, version, maker, contact and vendor tag that Report writes into its
''' ソフトウェア情報 block; the constructor fills them from the class constants with an empty tag.
''' </summary>
Public Class SoftwareInfo

    Public Const DATA_SOFT_NAME As String = "電子成果品作成支援・検査システム"
    Public Const DATA_SOFT_VERSION As String = "4.2"
    Private Const DATA_SOFT_MAKER As String = "見本開発室"
    Private Const DATA_SOFT_CONTACT As String = "架空県見本市1丁目1番1号"
    Private Const DATA_SOFT_TAG As String = ""
    Public Property SoftName As String
    Public Property Version As String
    Public Property Vender As String
    Public Property Contact As String
    Public Property TagForVender As String

    Public Sub New()
        SoftName = DATA_SOFT_NAME
        Version = DATA_SOFT_VERSION
        Vender = DATA_SOFT_MAKER
        Contact = DATA_SOFT_CONTACT
        TagForVender = ""
    End Sub

    ''' <summary>
    ''' A shallow copy is enough here, because every property is an immutable string.
    ''' </summary>
    Public Function Clone() As SoftwareInfo
        Return CType(MemberwiseClone(), SoftwareInfo)
    End Function

End Class
