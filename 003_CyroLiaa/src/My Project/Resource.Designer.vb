'------------------------------------------------------------------------------
' Strongly typed access to Resource.resx (the strings that the code reads).
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources
    Friend Module Resource
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CyroLia.a.Resource", GetType(Resource).Assembly)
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

        Friend ReadOnly Property MyString8() As String
            Get
                Return ResourceManager.GetString("MyString8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MyString9() As String
            Get
                Return ResourceManager.GetString("MyString9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MyString11() As String
            Get
                Return ResourceManager.GetString("MyString11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MyString12() As String
            Get
                Return ResourceManager.GetString("MyString12", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
