Imports Autodesk.AutoCAD.Runtime

Public Class ProjectCollection
    Implements IExtensionApplication

    Sub New()

    End Sub

    Public Sub Initialize() Implements IExtensionApplication.Initialize

        Dim ReactService As New AddinSite
        ReactService.ReduceProject()

    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub




End Class
