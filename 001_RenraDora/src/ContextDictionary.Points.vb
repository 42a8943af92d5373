' ContextDictionary's point lookups, after NetworkToken in part 004; the one whose twin is not there throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports autocad = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module ContextDictionary

    ''' <summary>
    ''' Erases the point blocks (ar) of the points within 0.00001 of vertex; with flag set, only of
    ''' those whose number reads as 0. An erased point stays in the list, marked with the text
    ''' OutlineProvider.ReduceProject(13351) (the mark FindMinimumNumber skips) and the coordinates
    ''' -10000, -10000, so later coordinate lookups miss it.
    ''' </summary>
    Public Sub ReduceProject(ByVal vertex As AssemblyScope, ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        On Error Resume Next
        If points.Count = 0 Then Exit Sub
        Dim k As Integer
        Dim point As AssemblyScope
        Dim numberValue As Double
        Dim ent As Entity
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            For k = 0 To points.Count - 1
                point = points(k)
                If flag Then
                    numberValue = fe.ReduceProject(point.au)
                Else
                    numberValue = 0
                End If
                If Math.Abs(point.lockInitialized - vertex.lockInitialized) < 0.00001 And Math.Abs(point.windowCollection - vertex.windowCollection) < 0.00001 And numberValue = 0 Then
                    If CType(point.ar, ObjectId) <> ObjectId.Null Then
                        ent = CType(tr.GetObject(CType(point.ar, ObjectId), OpenMode.ForWrite, True), Entity)
                        If ent.IsErased = False Then
                            ent.Erase()
                            point.au = OutlineProvider.ReduceProject(13351)
                            point.lockInitialized = -10000
                            point.windowCollection = -10000
                            points(k) = point
                        End If
                    End If
                End If
            Next
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' As ReduceProject(vertex, points, flag), for every point of the list whatever its place.
    ''' </summary>
    Public Sub OrderBookmark(ByRef points As List(Of AssemblyScope), ByVal flag As Boolean)
        On Error Resume Next
        If points.Count = 0 Then Exit Sub
        Dim k As Integer
        Dim point As AssemblyScope
        Dim numberValue As Double
        Dim ent As Entity
        Dim doc As Document = autocad.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            For k = 0 To points.Count - 1
                point = points(k)
                If flag Then
                    numberValue = fe.ReduceProject(point.au)
                Else
                    numberValue = 0
                End If
                If numberValue = 0 Then
                    If CType(point.ar, ObjectId) <> ObjectId.Null Then
                        ent = CType(tr.GetObject(CType(point.ar, ObjectId), OpenMode.ForWrite, True), Entity)
                        If ent.IsErased = False Then
                            ent.Erase()
                            point.au = OutlineProvider.ReduceProject(13351)
                            point.lockInitialized = -10000
                            point.windowCollection = -10000
                            points(k) = point
                        End If
                    End If
                End If
            Next
            tr.Commit()
        End Using
    End Sub

    Public Function ReduceProject(ByVal startPoint As AssemblyScope, ByVal endPoint As AssemblyScope, ByVal pointMode As Integer, ByVal data As Object, ByVal lineItems As List(Of MethodProvider), ByVal layerName As String, ByVal token As SolutionToken) As ObjectId
        Throw New NotSupportedException("ContextDictionary.ReduceProject(startPoint, endPoint, ...): its body is in no file of this part")
    End Function

    ''' <summary>
    ''' The outlines of items that share a vertex with item, each listed once: a vertex matches when
    ''' its origin (logSet, outputID) lies within 0.05 of the other's X and Y on both axes. Nothing
    ''' after the registration window when no licence holds.
    ''' </summary>
    Public Function ReduceProject(ByVal items As List(Of MenuItemSerializer), ByVal item As MenuItemSerializer) As List(Of MenuItemSerializer)
        If fo = False Then
            Dim licensed As Boolean = ClientFactory.ReduceProject()
        End If
        If fo = True Then
            Dim found As New List(Of MenuItemSerializer)()
            Dim tolerance As Double = 0.05
            Dim vertex, candidatePoint As AssemblyScope
            Dim candidate As MenuItemSerializer
            On Error Resume Next
            If items.Count <> 0 Then
                For m As Integer = 0 To item.lockInitialized.Count - 1
                    vertex = item.lockInitialized(m)
                    For k As Integer = 0 To items.Count - 1
                        candidate = items(k)
                        For n As Integer = 0 To candidate.lockInitialized.Count - 1
                            candidatePoint = candidate.lockInitialized(n)
                            If Math.Abs(vertex.logSet - candidatePoint.lockInitialized) < tolerance And Math.Abs(vertex.outputID - candidatePoint.windowCollection) < tolerance Then
                                If Not ContainsItem(found, candidate) Then
                                    found.Add(candidate)
                                End If
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
            Return found
        End If
        Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
        Return Nothing
    End Function

    ''' <summary>True when items holds an outline with the same entity (bo) as item.</summary>
    Private Function ContainsItem(ByVal items As List(Of MenuItemSerializer), ByVal item As MenuItemSerializer) As Boolean
        For index As Integer = 0 To items.Count - 1
            If items(index).bo.Equals(item.bo) Then
                Return True
            End If
        Next
        Return False
    End Function

End Module
