' Represents a node that holds a list of FormSerializer points and a list of child WindowSite
' nodes, each read and written by index through helper calls. Clone and CopyWithChildren build a
' new node that takes this node's child list reference and a converted lockInitialized value.
' CopyWithChildren also calls a helper on both child lists when a count check passes. Both lists
' are created at field declaration, so a new node has non-null lists until a property setter
' assigns Nothing.
Partial Public Class WindowSite

    Private _points As List(Of FormSerializer) = New List(Of FormSerializer)
    Private _children As List(Of WindowSite) = New List(Of WindowSite)
    Friend ck As Double = SolutionSite.aaa(4880)
    Friend IsMarked As Boolean
    Public cm As String = ("")
    Public lockInitialized = SolutionSite.ReduceProject(4888)

    Public Sub New()
        Dim newPoints As List(Of FormSerializer) = New List(Of FormSerializer)()
        Dim newChildren As List(Of WindowSite) = New List(Of WindowSite)()
    End Sub

    ''' <summary>
    ''' Reads a child by index through LineStream.ReduceProject. CInt narrows the Long index and
    ''' throws OverflowException for values outside the Integer range.
    ''' </summary>
    Public Function GetChild(index As Long) As WindowSite
        GetChild = LineStream.ReduceProject(_children, CInt(index))
    End Function

    Public Sub SetChild(index As Integer, ByVal value As WindowSite)
        ViewOptions.ReduceProject(_children, index, value)
    End Sub

    Public Function Clone() As WindowSite
        ' Only the child list and lockInitialized are carried over. The copy starts with an empty point
        ' list and default ck, IsMarked and cm.
        Dim NewSub As WindowSite = New WindowSite()
        ' Assigning ChildList copies the reference, so the clone and the original share one child
        ' list, and edits made through either appear in both.
        NewSub.ChildList = ChildList
        NewSub.lockInitialized = CommandTable.ReduceProject(lockInitialized)
        Clone = NewSub
    End Function

    Public Function CopyWithChildren() As WindowSite
        Dim NewSub As WindowSite = New WindowSite()
        NewSub.ChildList = ChildList
        NewSub.lockInitialized = CommandTable.ReduceProject(lockInitialized)
        ' The helper runs only when the child count check passes. NewSub.ChildList was just set to
        ' this same list, so both arguments refer to one list object.
        If PluginInvoker.ReduceProject(ChildList) > SolutionSite.ReduceProject(4876) Then
            EditorStack.ReduceProject(NewSub.ChildList, ChildList)
        End If
        CopyWithChildren = NewSub
    End Function

    Public Function GetPoint(index As Integer) As FormSerializer
        GetPoint = AssistantEventArgs.ReduceProject(_points, index)
    End Function

    ''' <summary>
    ''' Reads the point at index, sets its lockInitialized and windowCollection fields from x and y,
    ''' then stores it back at the same index.
    ''' </summary>
    Sub SetPoint(index As Integer, x As Double, y As Double)
        Dim point As FormSerializer = _
            AssistantEventArgs.ReduceProject(_points, index)
        point.lockInitialized = x
        point.windowCollection = y
        QueueSerializer.ReduceProject(_points, index, point)
    End Sub

    Sub SetPoint(index As Integer, ByVal Value As FormSerializer)
        QueueSerializer.ReduceProject(_points, index, Value)
    End Sub

    Sub ClearChildren()
        PcitureInvoker.ReduceProject(_children)
    End Sub

#Region "Properties"

    ''' <summary>
    ''' The getter returns the live list, and the setter replaces it outright without copying.
    ''' </summary>
    Public Property ChildList() As List(Of WindowSite)
        Get
            Return _children
        End Get
        Set(ByVal Value As List(Of WindowSite))
            _children = Value

        End Set
    End Property

    ''' <summary>
    ''' Callers receive the live point list, so changing it changes this node's points directly.
    ''' </summary>
    Public Property GeneralList() As List(Of FormSerializer)
        Get
            Return _points
        End Get
        Set(ByVal Value As List(Of FormSerializer))
            _points = Value

        End Set
    End Property

#End Region

End Class
