' AssistantManager's helpers, as another version of the window calls them.
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>
''' The helpers another version of this window calls. Where this part holds the same job under
''' another name, the helper hands on to it; the others are in no file of this part.
''' </summary>
Partial Public Class AssistantManager

    Private ReadOnly nodeFinder As New ListIndexFinder()

    Private ReadOnly Property promptPrefix As String
        Get
            Throw New NotSupportedException("AssistantManager.promptPrefix: its text is in no file of this part")
        End Get
    End Property

    Private ReadOnly Property appSettings As Object()
        Get
            Return CType(ContextDictionary.fp, Object())
        End Get
    End Property

    Private Function StartInteraction(ByVal form As System.Windows.Forms.Form) As Autodesk.AutoCAD.EditorInput.EditorUserInteraction
        Return VectorSettings.StartUserInteraction(form)
    End Function

    Private Function AreaValue(ByVal text As String) As Double
        Return FormInvoker.abh(text)
    End Function

    Private Function NumberValue(ByVal text As String) As Double
        Return FormInvoker.abh(text)
    End Function

    Private Function GetScreenRect() As System.Windows.Rect
        Return DriveContext.ReduceProject()
    End Function

    Private Sub EraseObjects(ByVal ids As List(Of ObjectId), ByVal id As ObjectId)
        ImageAttribute.ReduceProject(ids, id)
    End Sub

    Private Sub SelectBorders(ByVal ids As List(Of ObjectId))
        DriveContext.OrderBookmark(ids)
    End Sub

    Private Function CollectBorders(ByVal owner As System.Windows.Forms.Form) As List(Of ObjectId)
        Return SymbolType.ReduceProject(CType(owner, AssistantManager))
    End Function

    Private Sub CheckSetting(ByVal name As String)
        Dim exists As Boolean = ImageAttribute.ReduceProject(name)
    End Sub

    Private Sub ReloadSettings()
        ContextDictionary.acm()
    End Sub

    Private Function CrossProduct(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return FormInvoker.ReduceProject(x1, y1, centreX, centreY, x2, y2)
    End Function

End Class

''' <summary>The index of an item in a list, as AssistantManager's nodeFinder gives it.</summary>
Friend NotInheritable Class ListIndexFinder
    Friend Function FindIndex(Of T)(ByVal list As List(Of T), ByVal item As T) As Integer
        Return list.IndexOf(item)
    End Function
End Class
