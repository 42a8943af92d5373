' Form whose buttons each store a value from SolutionSite.ReduceProject in cr and then pass the
' form to ImageManager.ReduceProject. The constructor sets a starting cr and sets up Button11 when
' TemplateEditor.ReduceProject accepts the current ObjectId. Button10 works on a selection, and
' Button10 and Button11 also store an ObjectId in cs before handing the form over.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class OutlineDictionary

#Region "Declaration"

    Public cr As Integer
    Friend cs As ObjectId

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If DialogList.ReduceProject() Then
            cr = SolutionSite.ReduceProject(5388)
        Else
            ' In this branch, ImageManager receives the form before cr is assigned on the next
            ' line.
            ImageManager.ReduceProject(Me)
            cr = SolutionSite.ReduceProject(5392)
        End If

        Dim currentId As ObjectId = TextFileQueue.lockInitialized.ReduceProject()
        Dim emptyId As ObjectId = Nothing
        If TemplateEditor.ReduceProject(currentId, emptyId) Then
            ' The second argument is True whenever SolutionSite.ReduceProject(5396) is nonzero.
            AddinSet.ReduceProject(Button11, SolutionSite.ReduceProject(5396) <> 0)
        End If

    End Sub

#Region "Handlers"

    ''' <summary>
    ''' Buttons 1 to 9 differ only in the value put in cr. Because cr is set first, ImageManager
    ''' gets the form with the new value already in place.
    ''' </summary>
    Private Sub FormatActivator(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        cr = SolutionSite.ReduceProject(5336)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub BuildPackage(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        cr = SolutionSite.ReduceProject(5340)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub DisposeResource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        cr = SolutionSite.ReduceProject(5344)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub DetachDirectory(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        cr = SolutionSite.ReduceProject(5348)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub UncheckControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        cr = SolutionSite.ReduceProject(5352)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub SelectClient(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        cr = SolutionSite.ReduceProject(5356)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub ViewXmlFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        cr = SolutionSite.ReduceProject(5360)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub RemoveReference(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        cr = SolutionSite.ReduceProject(5364)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub DetachFunction(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        cr = SolutionSite.ReduceProject(5368)
        ImageManager.ReduceProject(Me)
    End Sub

    Private Sub SelectRegistry(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim selection As List(Of ObjectId) = AssemblyDesigner.ReduceProject()
        ' The interaction object is disposed as soon as MenuItemList has processed the selection,
        ' even if that call throws.
        Using interaction As EditorUserInteraction = OptionsDictionary.ReduceProject(Me)
            MenuItemList.UnregisterProject(selection)
        End Using
        ' When the check on the selection matches, ContextDesigner takes the form and cr and cs
        ' keep their values.
        If ConnectionEditor.ReduceProject(selection) = SolutionSite.ReduceProject(5372) Then
            ContextDesigner.ReduceProject(Me)
        Else
            cr = SolutionSite.ReduceProject(5376)
            ' cs comes from the selection and is pushed to TextFileQueue.lockInitialized before
            ' the form is handed over.
            cs = XmlFile.ReduceProject(selection, SolutionSite.ReduceProject(5380))
            TextFileQueue.lockInitialized.ReduceProject(cs)
            ImageManager.ReduceProject(Me)
        End If
    End Sub

    Private Sub AttachComponent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        cr = SolutionSite.ReduceProject(5384)
        ' This reads the current ObjectId back, whereas Button10 writes one.
        cs = TextFileQueue.lockInitialized.ReduceProject()
        ImageManager.ReduceProject(Me)
    End Sub

#End Region

End Class
