''' <summary>
''' A tree node that holds child nodes and a list of points.
''' </summary>
Public Class StubTable
    Public BoundaryId As Object
#Region "Private Declarations"
    Private m_points As New List(Of AssemblyScope)
    Private m_children As New List(Of StubTable)
#End Region
#Region "Class Level Variables"
    Public Property Children() As List(Of StubTable)
        Get
            Return m_children
        End Get
        Set(ByVal value As List(Of StubTable))
            m_children = value
        End Set
    End Property
    Public Property Points() As List(Of AssemblyScope)
        Get
            Return m_points
        End Get
        Set(ByVal value As List(Of AssemblyScope))
            m_points = value
        End Set
    End Property
    Friend ce As Double = DriveQueue.aaa(4872)
    Friend cf As Boolean

    Public cg As String = ""

#End Region

    Public Sub New()
        BoundaryId = DriveQueue.ReduceProject(4880)
    End Sub
#Region "Class Methods"

    ''' <summary>
    ''' Overloads are chosen by argument type. A Long index returns a child node, while an Integer
    ''' index returns a point.
    ''' </summary>
    Public Function ReduceProject(ByVal index As Long) As StubTable
        Dim child As StubTable = ConfigScope.ReduceProject(m_children, CInt(index))
        Return child
    End Function

    Public Sub ReduceProject(ByVal index As Integer, ByVal child As StubTable)
        SymbolEditor.ReduceProject(m_children, index, child)
    End Sub

    Public Function aau() As StubTable
        Dim duplicate As New StubTable

        ' Copy the values over
        duplicate.Points = Me.Points
        duplicate.BoundaryId = XmlFileCollection.ReduceProject(BoundaryId)

        Return duplicate
    End Function

    Public Function OrderBookmark() As StubTable
        Dim duplicate As New StubTable

        ' Copy the values over
        duplicate.Points = Me.Points
        duplicate.BoundaryId = XmlFileCollection.ReduceProject(BoundaryId)

        ' Now copy all child items to the duplicate
        If AssemblyCollection.ReduceProject(Me.Children) > DriveQueue.ReduceProject(4868) Then
            PageInvoker.ReduceProject(duplicate.Children, Me.Children)
        End If

        Return duplicate
    End Function
#End Region
#Region "Class Methods:  Points"
    Public Function ReduceProject(ByVal index As Integer) As AssemblyScope
        Dim point As AssemblyScope = ImageService.ReduceProject(m_points, index)
        Return point
    End Function

    Public Sub ReduceProject(ByVal index As Integer, ByVal x As Double, ByVal y As Double)
        Dim point As AssemblyScope = ImageService.ReduceProject(m_points, index)

        point.lockInitialized = x
        point.windowCollection = y

        ' Writing the point back keeps the change even if AssemblyScope is a value type.
        ResourceStream.ReduceProject(m_points, index, point)
    End Sub

    Public Sub ReduceProject(ByVal index As Integer, ByVal point As AssemblyScope)
        ResourceStream.ReduceProject(m_points, index, point)
    End Sub

    Public Sub aav()
        XmlFileStack.ReduceProject(m_children)
    End Sub
#End Region
End Class
