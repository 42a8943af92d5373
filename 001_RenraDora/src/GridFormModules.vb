' The modules of the other program whose grid form SolutionOptions is. Its twin in this part is
' ControlStack (the same form in the other build), which calls this part's members of the same
' job; each member here hands on to that member. ConfigModule's values and the form's
' txtGridCell_TextChanged handler are in no file of this part.
Imports Autodesk.AutoCAD.DatabaseServices

Friend Module RegisterModule
    ''' <summary>ControlStack calls ComponentInvoker.FreeView() at the same place.</summary>
    Friend Function CheckLicense() As Boolean
        Return ComponentInvoker.FreeView()
    End Function
    ''' <summary>ControlStack shows ComponentInvoker.uriDisposed at the same place.</summary>
    Friend ReadOnly Property UserName As Object
        Get
            Return ComponentInvoker.uriDisposed
        End Get
    End Property
End Module

Friend Module BlockModule
    Friend Function LoadBlock(ByVal blockName As String, ByVal doCreate As Boolean) As Boolean
        Return ReferenceSerializer.DetachTreeNode(blockName, doCreate)
    End Function
    Friend Function InsertBlock(ByVal blockName As String, ByVal position As GridPoint, ByVal layerName As String, ByVal colorIndex As Integer, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String, ByVal scale As Double) As ObjectId
        Return ReferenceSerializer.FreeView(blockName, New AssemblyScope With {.X = position.X, .Y = position.Y}, layerName, colorIndex, text1, text2, text3, scale)
    End Function
End Module

Friend Module ProgressModule
    Friend Property Stopped As Boolean
        Get
            Return CommandResolver.fz
        End Get
        Set(ByVal value As Boolean)
            CommandResolver.fz = value
        End Set
    End Property
    Friend Sub ShowProgress(ByVal message As String, ByVal start As Integer, ByVal limit As Long)
        CommandResolver.FreeView(message, start, limit)
    End Sub
    Friend Sub ShowProgress(ByVal message As String, ByVal start As Integer, ByVal limit As Long, ByVal current As Long)
        CommandResolver.FreeView(message, start, limit, current)
    End Sub
    Friend Sub CloseProgress()
        CommandResolver.FreeView()
    End Sub
End Module

Friend Module ConfigModule
    Friend ReadOnly Property Values As Object()
        Get
            Throw New NotSupportedException("ConfigModule.Values: the other program's settings are in no file of this part")
        End Get
    End Property
End Module

Partial Public Class SolutionOptions
    Private Sub txtGridCell_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("SolutionOptions.txtGridCell_TextChanged: its body is in no file of this part")
    End Sub
End Class
