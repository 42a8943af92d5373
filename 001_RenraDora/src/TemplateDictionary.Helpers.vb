' What TemplateDictionary's code names and no file of this part declares: the other program's
' session, settings, block, layer and progress helpers, and three OpenFile overloads of the form.
' They are nested, so they stand only for the names as TemplateDictionary sees them. Where the
' twin grid forms of this part (ControlStack, SolutionOptions) show the same job, the member hands
' on to this part's member; the others stop with NotSupportedException naming themselves.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Partial Public Class TemplateDictionary

    Private NotInheritable Class EditorHelper
        Friend Shared Function StartUserInteraction(ByVal form As System.Windows.Forms.Form) As Autodesk.AutoCAD.EditorInput.EditorUserInteraction
            Return VectorSettings.StartUserInteraction(form)
        End Function
    End Class

    Private NotInheritable Class AcadSession
        Friend Shared Function IsDocumentOpen() As Boolean
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument IsNot Nothing
        End Function
        Friend Shared ReadOnly Property AppTitle As String
            Get
                Throw New NotSupportedException("AcadSession.AppTitle: the other program's title is in no file of this part")
            End Get
        End Property
    End Class

    Private NotInheritable Class PublicVariables
        Friend Shared ReadOnly Property GridSettings(ByVal index As Integer) As Object
            Get
                Throw New NotSupportedException("PublicVariables.GridSettings: the other program's settings are in no file of this part")
            End Get
        End Property
        Friend NotInheritable Class GridConverter
            Friend Shared Function GetX(ByVal bottom As Double, ByVal left As Double, ByVal zone As Integer) As Double
                Throw New NotSupportedException("PublicVariables.GridConverter.GetX: it is in no file of this part")
            End Function
            Friend Shared Function GetY(ByVal bottom As Double, ByVal left As Double, ByVal zone As Integer) As Double
                Throw New NotSupportedException("PublicVariables.GridConverter.GetY: it is in no file of this part")
            End Function
        End Class
        Friend NotInheritable Class AngleFormatter
            Friend Shared Function Format(ByVal value As Double, ByVal part As Integer) As String
                Throw New NotSupportedException("PublicVariables.AngleFormatter.Format: it is in no file of this part")
            End Function
        End Class
    End Class

    Private NotInheritable Class BlockUtility
        Friend Shared Function LoadBlock(ByVal blockName As String, ByVal doCreate As Boolean) As Boolean
            Return ReferenceSerializer.DetachTreeNode(blockName, doCreate)
        End Function
        Friend Shared Function InsertBlock(ByVal blockName As String, ByVal position As GridPoint, ByVal layerName As String, ByVal colorIndex As Integer, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String, ByVal text4 As String, ByVal scale As Integer) As ObjectId
            Return ReferenceSerializer.FreeView(blockName, New AssemblyScope With {.X = position.X, .Y = position.Y}, layerName, colorIndex, text1, text2, text3, text4, scale)
        End Function
    End Class

    Private NotInheritable Class LayerUtility
        Friend Shared Function CreateLayer(ByVal layerName As String) As Boolean
            Return SelectionToken.CreateLayer(layerName)
        End Function
    End Class

    Private NotInheritable Class ProgressMeter
        Friend Shared Property Cancelled As Boolean
            Get
                Return CommandResolver.fz
            End Get
            Set(ByVal value As Boolean)
                CommandResolver.fz = value
            End Set
        End Property
        Friend Shared Sub Start(ByVal message As String, ByVal start As Integer, ByVal limit As Long)
            CommandResolver.FreeView(message, start, limit)
        End Sub
        Friend Shared Sub Update(ByVal message As String, ByVal start As Integer, ByVal limit As Long, ByVal current As Long)
            CommandResolver.FreeView(message, start, limit, current)
        End Sub
        Friend Shared Sub Finish()
            CommandResolver.FreeView()
        End Sub
    End Class

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TemplateDictionary.OpenFile(sender, e): its body is in no file of this part")
    End Sub

    Private Sub OpenFile(ByRef left As Double, ByRef bottom As Double, ByRef invalid As Boolean)
        Throw New NotSupportedException("TemplateDictionary.OpenFile(left, bottom, invalid): its body is in no file of this part")
    End Sub

    Private Function OpenFile(ByVal firstCorner As Point3d, ByVal secondCorner As Object, ByVal left As Double, ByVal bottom As Double, ByVal cornerType As Integer) As Object
        Throw New NotSupportedException("TemplateDictionary.OpenFile(firstCorner, secondCorner, left, bottom, cornerType): its body is in no file of this part")
    End Function

End Class
