Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Resources.resx の文字列リソース
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CalsEC2017.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0001() As String
            Get
                Return ResourceManager.GetString("ERRMSG0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0002() As String
            Get
                Return ResourceManager.GetString("ERRMSG0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0004() As String
            Get
                Return ResourceManager.GetString("ERRMSG0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0005() As String
            Get
                Return ResourceManager.GetString("ERRMSG0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0006() As String
            Get
                Return ResourceManager.GetString("ERRMSG0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0007() As String
            Get
                Return ResourceManager.GetString("ERRMSG0007", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0008() As String
            Get
                Return ResourceManager.GetString("ERRMSG0008", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ERRMSG0009() As String
            Get
                Return ResourceManager.GetString("ERRMSG0009", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0001() As String
            Get
                Return ResourceManager.GetString("INFMSG0001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0002() As String
            Get
                Return ResourceManager.GetString("INFMSG0002", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0003() As String
            Get
                Return ResourceManager.GetString("INFMSG0003", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0004() As String
            Get
                Return ResourceManager.GetString("INFMSG0004", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0005() As String
            Get
                Return ResourceManager.GetString("INFMSG0005", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG0006() As String
            Get
                Return ResourceManager.GetString("INFMSG0006", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property INFMSG9999() As String
            Get
                Return ResourceManager.GetString("INFMSG9999", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
