' LanguageSet: the other version's string resources, read as DriveLoader reads its own, from an embedded resource named after the class that the build does not hold.
Namespace CyroLia.c
Friend Module LanguageSet

    Private userData As Global.System.Resources.ResourceManager

    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(userData, Nothing) Then
                userData = New Global.System.Resources.ResourceManager("LanguageSet", GetType(LanguageSet).Assembly)
            End If
            Return userData
        End Get
    End Property

    Friend ReadOnly Property c_100() As String
        Get
            Return ResourceManager.GetString("c_100")
        End Get
    End Property

    Friend ReadOnly Property c_1000() As String
        Get
            Return ResourceManager.GetString("c_1000")
        End Get
    End Property

    Friend ReadOnly Property c_10000() As String
        Get
            Return ResourceManager.GetString("c_10000")
        End Get
    End Property

    Friend ReadOnly Property c_100000() As String
        Get
            Return ResourceManager.GetString("c_100000")
        End Get
    End Property

    Friend ReadOnly Property c_200() As String
        Get
            Return ResourceManager.GetString("c_200")
        End Get
    End Property

    Friend ReadOnly Property c_2000() As String
        Get
            Return ResourceManager.GetString("c_2000")
        End Get
    End Property

    Friend ReadOnly Property c_20000() As String
        Get
            Return ResourceManager.GetString("c_20000")
        End Get
    End Property

    Friend ReadOnly Property c_25() As String
        Get
            Return ResourceManager.GetString("c_25")
        End Get
    End Property

    Friend ReadOnly Property c_250() As String
        Get
            Return ResourceManager.GetString("c_250")
        End Get
    End Property

    Friend ReadOnly Property c_50() As String
        Get
            Return ResourceManager.GetString("c_50")
        End Get
    End Property

    Friend ReadOnly Property c_500() As String
        Get
            Return ResourceManager.GetString("c_500")
        End Get
    End Property

    Friend ReadOnly Property c_5000() As String
        Get
            Return ResourceManager.GetString("c_5000")
        End Get
    End Property

    Friend ReadOnly Property c_50000() As String
        Get
            Return ResourceManager.GetString("c_50000")
        End Get
    End Property

    Friend ReadOnly Property c_cogoNumber() As String
        Get
            Return ResourceManager.GetString("c_cogoNumber")
        End Get
    End Property

    Friend ReadOnly Property c_createline() As String
        Get
            Return ResourceManager.GetString("c_createline")
        End Get
    End Property

    Friend ReadOnly Property c_error() As String
        Get
            Return ResourceManager.GetString("c_error")
        End Get
    End Property

    Friend ReadOnly Property c_information() As String
        Get
            Return ResourceManager.GetString("c_information")
        End Get
    End Property

    Friend ReadOnly Property c_largest() As String
        Get
            Return ResourceManager.GetString("c_largest")
        End Get
    End Property

    Friend ReadOnly Property c_pointRefer() As String
        Get
            Return ResourceManager.GetString("c_pointRefer")
        End Get
    End Property

    Friend ReadOnly Property c_processProject_1() As String
        Get
            Return ResourceManager.GetString("c_processProject_1")
        End Get
    End Property

    Friend ReadOnly Property c_processProject_2() As String
        Get
            Return ResourceManager.GetString("c_processProject_2")
        End Get
    End Property

    Friend ReadOnly Property c_processpointno() As String
        Get
            Return ResourceManager.GetString("c_processpointno")
        End Get
    End Property

    Friend ReadOnly Property c_runProjectSetting_1() As String
        Get
            Return ResourceManager.GetString("c_runProjectSetting_1")
        End Get
    End Property

    Friend ReadOnly Property c_runProjectSetting_2() As String
        Get
            Return ResourceManager.GetString("c_runProjectSetting_2")
        End Get
    End Property

    Friend ReadOnly Property c_warning() As String
        Get
            Return ResourceManager.GetString("c_warning")
        End Get
    End Property
End Module
End Namespace
