' What Network's code names and no file of this part declares: the other program's texts, grid
' file table, coordinate helpers and block insertion, and three UpdateFunction overloads of the
' form. Network is the same grid window as SolutionOptions and ControlStack; where those show the
' job (licence check, editor interaction, block load, progress flag), the member hands on to this
' part's member of the same job; the others stop with NotSupportedException naming themselves.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Partial Public Class Network

    Private Function GetLocalizeReference(ByVal key As String) As String
        Throw New NotSupportedException("Network.GetLocalizeReference: the other program's texts are in no file of this part")
    End Function

    Private ReadOnly Property strSeparator As String
        Get
            Throw New NotSupportedException("Network.strSeparator: the other program's texts are in no file of this part")
        End Get
    End Property

    Private ReadOnly Property GridFiles(ByVal index As Integer) As Object
        Get
            Throw New NotSupportedException("Network.GridFiles: the other program's grid settings are in no file of this part")
        End Get
    End Property

    ''' <summary>ControlStack calls ComponentInvoker.FreeView() at the same place.</summary>
    Private Function USERRC() As Boolean
        Return ComponentInvoker.FreeView()
    End Function

    Private Function GetUserInteraction(ByVal form As System.Windows.Forms.Form) As Autodesk.AutoCAD.EditorInput.EditorUserInteraction
        Return VectorSettings.StartUserInteraction(form)
    End Function

    Private Function ImportBlock(ByVal blockName As String, ByVal doCreate As Boolean) As Boolean
        Return ReferenceSerializer.DetachTreeNode(blockName, doCreate)
    End Function

    Private Property ProgressCancel As Boolean
        Get
            Return CommandResolver.fz
        End Get
        Set(ByVal value As Boolean)
            CommandResolver.fz = value
        End Set
    End Property

    Private NotInheritable Class fn
        Friend Shared Function SetImageScale(ByVal y As Double, ByVal x As Double, ByVal zone As Integer) As Double
            Throw New NotSupportedException("fn.SetImageScale: it is in no file of this part")
        End Function
        Friend Shared Function ShowZone(ByVal y As Double, ByVal x As Double, ByVal zone As Integer) As Double
            Throw New NotSupportedException("fn.ShowZone: it is in no file of this part")
        End Function
    End Class

    Private NotInheritable Class fmt
        Friend Shared Function FormatCoordinate(ByVal value As Double, ByVal part As Integer) As String
            Throw New NotSupportedException("fmt.FormatCoordinate: it is in no file of this part")
        End Function
    End Class

    Private Function InsertBlock(ByVal blockName As String, ByVal data As BlockInsertData, ByVal layerName As String, ByVal colorIndex As Integer, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String, ByVal text4 As String, ByVal scale As Integer) As ObjectId
        Throw New NotSupportedException("Network.InsertBlock: it is in no file of this part")
    End Function

    Private Sub UpdateFunction(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("Network.UpdateFunction(sender, e): its body is in no file of this part")
    End Sub

    Private Sub UpdateFunction(ByRef stepX As Double, ByRef stepY As Double, ByRef invalid As Boolean)
        Throw New NotSupportedException("Network.UpdateFunction(stepX, stepY, invalid): its body is in no file of this part")
    End Sub

    Private Function UpdateFunction(ByVal firstCorner As Point3d, ByVal secondCorner As Object, ByVal stepX As Double, ByVal stepY As Double, ByVal boundType As Integer) As Object
        Throw New NotSupportedException("Network.UpdateFunction(firstCorner, secondCorner, stepX, stepY, boundType): its body is in no file of this part")
    End Function

End Class
