Imports Teigha.Runtime
Namespace DaldaTor
Public Class Commands
    Implements Teigha.Runtime.IExtensionApplication
    ''' <summary>
    ''' The host calls this on load. MpBuildMenu swallows its own errors, so none reach the host.
    ''' </summary>
    Public Sub Initialize() Implements IExtensionApplication.Initialize

        Dim lm As LoadMenu

        lm = New LoadMenu
        Call lm.MpBuildMenu()

    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

End Class
End Namespace
