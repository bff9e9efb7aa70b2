''' <summary>
''' Holds the file and folder settings that validation uses to locate files, such as
''' DrawingInfo.Validate combining RootPath, FolderName and a drawing file name. The constructor
''' converts isExistOrg so 0 gives False and any other value True; Clone makes a shallow copy.
''' </summary>
Public Class FileInfo

    Public Sub New(xmlFile As String, dtdFile As String, docType As String, folderName As String, isExistOrg As Integer, orgFolderName As String, _
                   Optional rootPath As String = "")
        Me.XmlFile = xmlFile
        Me.DTDFile = dtdFile
        Me.DocType = docType
        Me.FolderName = folderName
        Me.IsExistOrg = CType(isExistOrg, Boolean)
        Me.OriginalFileFolderName = orgFolderName

        Me.RootPath = rootPath
    End Sub

    Public Property XmlFile As String
    Public Property DTDFile As String
    Public Property DocType As String
    Public Property FolderName As String
    Public Property IsExistOrg As Boolean
    Public Property OriginalFileFolderName As String
    Public Property RootPath As String


    Public Function Clone() As FileInfo
        Return CType(Me.MemberwiseClone, FileInfo)
    End Function

End Class
