'------------------------------------------------------------------------------
' Strongly typed access to Resources.resx (the strings that the code reads).
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CyroLia.a.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Resource_Error_StartModuleShell() As String
            Get
                Return ResourceManager.GetString("Resource_Error_StartModuleShell", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_KeyEnter() As String
            Get
                Return ResourceManager.GetString("Resource_Error_KeyEnter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_MessageText() As String
            Get
                Return ResourceManager.GetString("Resource_Error_MessageText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_SelectCert() As String
            Get
                Return ResourceManager.GetString("Resource_Error_SelectCert", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_Start() As String
            Get
                Return ResourceManager.GetString("Resource_Error_Start", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_LoadingData2() As String
            Get
                Return ResourceManager.GetString("Resource_LoadingData2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_picturePath() As String
            Get
                Return ResourceManager.GetString("Resource_Error_picturePath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_finger() As String
            Get
                Return ResourceManager.GetString("Resource_Error_finger", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Resource_Error_crypt() As String
            Get
                Return ResourceManager.GetString("Resource_Error_crypt", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
