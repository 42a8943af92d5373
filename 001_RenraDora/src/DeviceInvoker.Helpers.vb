' DeviceInvoker's helpers, as another version of the window calls them.
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>
''' The helpers another version of this window calls. The licence test and check are this part's
''' own (ContextDictionary.fo, ClientFactory.ReduceProject); the selection helpers are in no file of
''' this part.
''' </summary>
Partial Public Class DeviceInvoker

    Private ReadOnly Property IsRegistered As Boolean
        Get
            Return ContextDictionary.fo
        End Get
    End Property

    Private Sub CheckRegistration()
        ClientFactory.ReduceProject()
    End Sub

    Private ReadOnly Property RegistrationKey As String
        Get
            Throw New NotSupportedException("DeviceInvoker.RegistrationKey: it is in no file of this part")
        End Get
    End Property

    Private ReadOnly Property EntityFilters(ByVal index As Integer) As Object
        Get
            Throw New NotSupportedException("DeviceInvoker.EntityFilters: they are in no file of this part")
        End Get
    End Property

    Private Function SelectAllEntities(ByVal filter As Object) As List(Of ObjectId)
        Return ImageAttribute.acv(CStr(filter))
    End Function

    Private Function SelectEntities(ByVal kind As String, ByVal filter As Object, ByVal value As Object, Optional ByVal text As String = "") As List(Of ObjectId)
        Throw New NotSupportedException("DeviceInvoker.SelectEntities: it is in no file of this part")
    End Function

    Private Sub PickEntities(ByVal owner As System.Windows.Forms.Form, ByRef ids As List(Of ObjectId))
        DriveContext.ReduceProject(owner, ids)
    End Sub

    Private Function GetEntityValues(ByVal kind As String, ByVal filter As Object, Optional ByVal countOnly As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("DeviceInvoker.GetEntityValues: it is in no file of this part")
    End Function

End Class
