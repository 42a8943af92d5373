''' <summary>
''' A shape made of a list of AspectContext points, a list of child shapes and a pathHeader tag.
''' Indexed reads and writes of points and children go through helper classes. aam and SearchServer
''' build copies that convert pathHeader but share the point list.
''' </summary>
Public Class SelectionSet
    Public pathHeader As Object
    Private m_locPts As New System.Collections.Generic.List(Of AspectContext)
    Private m_childShapes As New System.Collections.Generic.List(Of SelectionSet)
    Friend dVal As Double = ConditionFactory.zw(560)
    Friend bFill As Boolean
    Public az As String = ""

    Public Sub New()
        pathHeader = ConditionFactory.NavigateCondition(568)
    End Sub

    Public Function NavigateCondition(ByVal i As Long) As SelectionSet

        Return ClientHelper.NavigateCondition(m_childShapes, CType(i, Integer))


    End Function


    Public Sub NavigateCondition(ByVal i As Integer, ByVal s As SelectionSet)

        ControlProvider.NavigateCondition(m_childShapes, i, s)


    End Sub


    ''' <summary>
    ''' Assigning Points copies the List reference, not its items, so the copy and the original
    ''' share one point list and an edit made through either shows in both. The copy starts with an
    ''' empty child list.
    ''' </summary>
    Public Function aam() As SelectionSet
        Dim newShape As New SelectionSet
        newShape.pathHeader = ProcessService.NavigateCondition(pathHeader)
        newShape.Points = Points

        Return newShape
    End Function

    Public Function SearchServer() As SelectionSet
        Dim newShape As New SelectionSet
        newShape.pathHeader = ProcessService.NavigateCondition(pathHeader)
        newShape.Points = Points

        ' Children are copied only when their count exceeds the ConditionFactory threshold;
        ' otherwise the copy keeps its own empty child list.
        If MemoryOptions.NavigateCondition(ChildShapes) > ConditionFactory.NavigateCondition(556) Then
            EmulatorFactory.NavigateCondition(newShape.ChildShapes, ChildShapes)
        End If

        Return newShape
    End Function


    Public Function NavigateCondition(ByVal i As Integer) As AspectContext

        Return QueueCollection.NavigateCondition(m_locPts, i)

    End Function

    ''' <summary>
    ''' AspectContext is a Structure, so locPt is a copy. Setting its fields changes nothing in
    ''' m_locPts until FileService writes it back at index i.
    ''' </summary>
    Public Sub NavigateCondition(ByVal i As Integer, ByVal pointX As Double, ByVal pointY As Double)

        Dim locPt As AspectContext

        locPt = QueueCollection.NavigateCondition(m_locPts, i)

        locPt.pathHeader = pointX
        locPt.messageEnabled = pointY

        FileService.NavigateCondition(m_locPts, i, locPt)

    End Sub

    Public Sub NavigateCondition(ByVal i As Integer, ByVal locPt As AspectContext)

        FileService.NavigateCondition(m_locPts, i, locPt)


    End Sub

    Public Sub aan()

        SelectionLoader.NavigateCondition(m_childShapes)

    End Sub


    ''' <summary>
    ''' The setter swaps the whole list reference, which any earlier copy made by SearchServer will
    ''' no longer share.
    ''' </summary>
    Public Property ChildShapes() As System.Collections.Generic.List(Of SelectionSet)
        Get
            Return m_childShapes
        End Get
        Set(ByVal Value As System.Collections.Generic.List(Of SelectionSet))
            m_childShapes = Value
        End Set
    End Property


    Public Property Points() As System.Collections.Generic.List(Of AspectContext)
        Get
            Return m_locPts
        End Get
        Set(ByVal Value As System.Collections.Generic.List(Of AspectContext))
            m_locPts = Value
        End Set
    End Property


End Class
