' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
' Here: the other build's names for this build's modules (the same global names acv, abh; the same shapes of call).
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>The other build's name for ImageAttribute (acv is the one global name both builds call).</summary>
Partial Class SolutionSettings
    Friend Shared Function acv(ByVal name As String) As List(Of ObjectId)
        Return ImageAttribute.acv(name)
    End Function
End Class

''' <summary>The other build's name for the Line geometry module.</summary>
Friend NotInheritable Class WindowHelper
    Friend Shared Function DetachTreeNode(ByVal points As List(Of AssemblyScope)) As Double
        Return Line.GetArea(points)
    End Function
    Friend Shared Function DetachTreeNode(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return Line.GetWayNewFromSegment(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function
    Friend Shared Function HideDatabase(ByVal segmentLine1 As AssemblyScope, ByVal segmentLine2 As AssemblyScope, ByVal ENDLINE1 As AssemblyScope, ByVal ENDLINE2 As AssemblyScope, Optional ByRef ByPoint As AssemblyScope = Nothing) As Boolean
        Return Line.GetWayNewFromSegmentGauss(segmentLine1, segmentLine2, ENDLINE1, ENDLINE2, ByPoint)
    End Function
End Class

''' <summary>The other build's name for DomainSerializer's XData reader.</summary>
Partial Class DeploymentAttribute
    Friend Shared Sub FreeView(ByVal id As ObjectId, ByRef codes As List(Of Integer), ByRef values As List(Of Object))
        DomainSerializer.ReduceProject(id, codes, values)
    End Sub
    Friend Shared Function FreeView(ByVal name As String, ByVal id As ObjectId, ByRef codes As List(Of Integer), ByRef values As List(Of Object)) As List(Of Object)
        Return DomainSerializer.ReadXData(name, id, codes, values)
    End Function
End Class

''' <summary>The other build's name for the LineLoader progress meter.</summary>
Partial Class CommandResolver
    Friend Shared Sub FreeView(ByVal message As String, ByVal start As Integer, ByVal limit As Long)
        LineLoader.ReduceProject(message, start, limit)
    End Sub
    Friend Shared Sub FreeView(ByVal message As String, ByVal start As Integer, ByVal limit As Long, ByVal current As Long)
        LineLoader.ReduceProject(message, start, limit, current)
    End Sub
    Friend Shared Sub FreeView()
        LineLoader.ReduceProject()
    End Sub
End Class

''' <summary>The other build's name for LineOptions' named-dictionary record reader and writer.</summary>
Partial Class XmlFileEventArgs
    Friend Shared Function FreeView(ByVal dictionaryName As String, ByVal key As String) As ResultBuffer
        Return LineOptions.ReduceProject(dictionaryName, key)
    End Function
    Friend Shared Sub FreeView(ByVal dictionaryName As String, ByVal key As String, ByVal buffer As ResultBuffer)
        LineOptions.ReduceProject(dictionaryName, key, buffer)
    End Sub
End Class

''' <summary>The other build's name for FormInvoker.</summary>
Partial Class IconSet
    Friend Shared Function abh(ByVal text As String) As Double
        Return FormInvoker.abh(text)
    End Function
    Friend Shared Function FreeView(ByVal x1 As Double, ByVal y1 As Double, ByVal centreX As Double, ByVal centreY As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return FormInvoker.ReduceProject(x1, y1, centreX, centreY, x2, y2)
    End Function
    Friend Shared Function FreeView(ByVal value As Object) As Boolean
        Return FormInvoker.ReduceProject(value)
    End Function
End Class

Partial Module ContextDictionary
    ''' <summary>The other build's name for UnregisterProject(String).</summary>
    Public Function HideDatabase(ByVal value As String) As String
        Return UnregisterProject(value)
    End Function
    ''' <summary>The other build's name for DisposeAspect(String).</summary>
    Public Function ConnectAssembly(ByVal value As String) As String
        Return DisposeAspect(value)
    End Function
End Module

''' <summary>The other build's names for ImageAttribute's group readers.</summary>
Partial Class SolutionSettings
    Friend Shared Function acw(ByVal name As String) As ObjectId
        Return ImageAttribute.acw(name)
    End Function
End Class

''' <summary>The other build's names for StubTable's outline, its points and its entity.</summary>
Partial Public Class StubTable
    Friend Function FreeView() As List(Of AssemblyScope)
        Return Points
    End Function
    Friend Sub FreeView(ByVal value As List(Of AssemblyScope))
        Points = value
    End Sub
    Friend Sub FreeView(ByVal value As List(Of StubTable))
        Children = value
    End Sub
    Friend Property uriDisposed As Object
        Get
            Return BoundaryId
        End Get
        Set(ByVal value As Object)
            BoundaryId = value
        End Set
    End Property
End Class

''' <summary>The other build's name for MenuItemSerializer's point list.</summary>
Partial Public Structure MenuItemSerializer
    Friend Property uriDisposed As List(Of AssemblyScope)
        Get
            Return lockInitialized
        End Get
        Set(ByVal value As List(Of AssemblyScope))
            lockInitialized = value
        End Set
    End Property
End Structure

''' <summary>The other build's names for MethodProvider's two ends.</summary>
Partial Public Structure MethodProvider
    Friend Property uriDisposed As AssemblyScope
        Get
            Return lockInitialized
        End Get
        Set(ByVal value As AssemblyScope)
            lockInitialized = value
        End Set
    End Property
    Friend Property idList As AssemblyScope
        Get
            Return logSet
        End Get
        Set(ByVal value As AssemblyScope)
            logSet = value
        End Set
    End Property
End Structure

''' <summary>The other build's names for LineLoader and DiskCollection.</summary>
Partial Class CommandResolver
    Friend Shared Property fz As Boolean
        Get
            Return LineLoader.fz
        End Get
        Set(ByVal value As Boolean)
            LineLoader.fz = value
        End Set
    End Property
End Class

Partial Class FormDesigner
    Friend Shared Function zx(ByRef number As Integer, ByRef flag As Boolean) As Boolean
        Return DiskCollection.zx(number, flag)
    End Function
    Friend Shared Sub DeleteLine(ByVal value As Boolean)
        DiskCollection.CloneMemory(value)
    End Sub
End Class

' The other build's names for the zone length calculations.
Partial Public Class Directory
    Public Function HideDatabase(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
        Return UnregisterProject(a, b, c)
    End Function
    Public Function ConnectAssembly(ByVal a As Double, ByVal b As Double, ByVal c As Integer) As Double
        Return DisposeAspect(a, b, c)
    End Function
End Class

' The other build's licence-file check (this build's DiskCollection.EnableBookmark(flag)).
Partial Class FormDesigner
    Friend Shared Function Insert(ByVal flag As Boolean) As Boolean
        Return DiskCollection.EnableBookmark(flag)
    End Function
End Class

' The other build's names for ContextDictionary members.
Partial Module ContextDictionary
    Public Sub ResolveComponent()
        UncheckView()
    End Sub
    Public Sub DeleteLine()
        CloneMemory()
    End Sub
    Friend Function FreeView(ByVal groupName As String) As List(Of MethodProvider)
        Return ReduceProject(groupName)
    End Function
    Public Sub FreeView(ByVal ids As List(Of ObjectId), ByVal id As ObjectId)
        ReduceProject(ids, id)
    End Sub
    Public Property uriAvailable As Integer
        Get
            Return timerPosition
        End Get
        Set(ByVal value As Integer)
            timerPosition = value
        End Set
    End Property
End Module

' The other build's names for the drawing settings holder declared in OutlineList.
Partial Public Class FormContext
    Friend Property fu As List(Of String)
        Get
            Return itemList
        End Get
        Set(ByVal value As List(Of String))
            itemList = value
        End Set
    End Property
    Friend Function acp(ByVal entityId As ObjectId) As List(Of Object)
        Return ReadData(entityId)
    End Function
End Class
