' Builder.fe, another version's helper object: each member hands on to the NodeInfo function of the same shape; members with no counterpart throw NotSupportedException naming themselves.
Partial Public Class ControlConverter
    ''' <summary>The number a label stands for (NodeInfo.abh).</summary>
    Public Function ReduceProject(ByVal text As String) As Double
        Return NodeInfo.abh(text)
    End Function

    ''' <summary>The digits of a label joined into a number (NodeInfo.ReduceProject(String)).</summary>
    Public Function aaq(ByVal text As String) As Integer
        Return NodeInfo.ReduceProject(text)
    End Function

    ''' <summary>The area sum of an outline (NodeInfo.abf).</summary>
    Public Function aap(ByVal points As List(Of FormSerializer)) As Double
        Return NodeInfo.abf(points)
    End Function

    Public Function ReduceProject(ByVal point As FormSerializer, ByVal points As List(Of FormSerializer)) As Integer
        Return NodeInfo.ReduceProject(point, points)
    End Function

    Public Function ReduceProject(ByVal sites As List(Of WindowSite), ByVal key As Integer) As List(Of WindowSite)
        Return NodeInfo.ReduceProject(sites, key)
    End Function

    ''' <summary>The outline rotated to start at index (NodeInfo.ReduceProject(List, Integer)).</summary>
    Public Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal index As Integer) As List(Of FormSerializer)
        Return NodeInfo.ReduceProject(points, index)
    End Function

    ''' <summary>Whether the polygon holds the point (NodeInfo.ReduceProject(FormSerializer(), Double, Double)).</summary>
    Public Function ReduceProject(ByVal polygon As FormSerializer(), ByVal x As Double, ByVal y As Double) As Boolean
        Return NodeInfo.ReduceProject(polygon, x, y)
    End Function

    ''' <summary>The index of the first point at the vertex's place, or -1.</summary>
    Public Function OrderBookmark(ByVal points As List(Of FormSerializer), ByVal vertex As FormSerializer) As Long
        Return points.FindIndex(Function(p) p.lockInitialized = vertex.lockInitialized AndAlso p.windowCollection = vertex.windowCollection)
    End Function

    Public Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal vertex As FormSerializer) As Long
        Return OrderBookmark(points, vertex)
    End Function

    ''' <summary>Whether a point of the list already carries the number.</summary>
    Public Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal number As Long) As Boolean
        Return points.Exists(Function(p) p.au = CStr(number))
    End Function

    ''' <summary>
    ''' The corner the user picks for the sort: the corner form (OutlineDictionary, the twin of 004's
    ''' frmSortingXY that the same helper opens there) is shown and its code returned.
    ''' </summary>
    Public Function aao() As Integer
        Dim form As New OutlineDictionary
        DeploymentEventArgs.ReduceProject(form)
        Return form.cr
    End Function

    ''' <summary>
    ''' The smallest free number among the points whose label is no plain number, other than the
    ''' erased mark (13360): each such label gives its digits (aaq); the first number from 1 up that
    ''' none gives is returned, else the highest plus 1. Without the licence flag the not-licensed
    ''' dialog shows and -1 is returned.
    ''' </summary>
    Public Function ReduceProject(ByVal points As List(Of FormSerializer)) As Integer
        If Not Builder.fo Then
            DialogList.ReduceProject()
        End If
        If Builder.fo Then
            Dim used As New List(Of Integer)
            Dim maxNumber As Integer = 0
            For Each point As FormSerializer In points
                Try
                    If ReduceProject(point.au) = 0 And point.au <> VectorDesigner.ReduceProject(13360) Then
                        Dim number As Integer = aaq(point.au)
                        used.Add(number)
                        If number > maxNumber Then maxNumber = number
                    End If
                Catch ex As System.Exception
                End Try
            Next
            For i As Integer = 1 To maxNumber
                If Not used.Contains(i) Then Return i
            Next
            Return maxNumber + 1
        End If
        ContextManager.ReduceProject(New ToolboxSite())
        Return -1
    End Function

    ''' <summary>The table number in a label (NodeInfo.ReduceProject(String, String)).</summary>
    Public Function ReduceProject(ByVal text As String, ByVal tag As String) As Integer
        Return CInt(NodeInfo.ReduceProject(text, tag))
    End Function

    ''' <summary>The number in a label read the second way (NodeInfo.OrderBookmark(String, String)).</summary>
    Public Function OrderBookmark(ByVal text As String, ByVal name As String) As Long
        Return NodeInfo.OrderBookmark(text, name)
    End Function

    ''' <summary>The area of the sites less their inner sites (NodeInfo.ReduceProject(WindowSite())).</summary>
    Public Function ReduceProject(ByVal sites As WindowSite()) As Double
        Return NodeInfo.ReduceProject(sites)
    End Function

    Public Function ReduceProject(ByVal vertex As FormSerializer, ByVal nextVertex As FormSerializer, ByVal points As List(Of FormSerializer), ByVal mode As String) As Boolean
        Throw New NotSupportedException("ControlConverter.ReduceProject(vertex, nextVertex, points, mode)")
    End Function

    Public Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal color As Integer, ByVal renumbered As Object, ByVal start As Integer, ByVal flag As Boolean) As Integer
        Throw New NotSupportedException("ControlConverter.ReduceProject(points, color, renumbered, start, flag)")
    End Function

    ''' <summary>Sorts the points by their distances, both arrays together (NodeInfo's paired quicksort).</summary>
    Public Sub ReduceProject(ByVal distances As Double(), ByVal points As FormSerializer(), ByVal first As Long, ByVal last As Long)
        NodeInfo.ReduceProject(distances, points, first, last)
    End Sub

    Public Sub ReduceProject(ByVal offsets As List(Of Double), ByRef points As FormSerializer(), ByRef distances As Double(), ByVal distance As Double, ByVal startPoint As FormSerializer, ByVal nextPoint As FormSerializer)
        Throw New NotSupportedException("ControlConverter.ReduceProject(offsets, points, distances, distance, start, next)")
    End Sub
End Class
