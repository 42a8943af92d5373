' ActionCollection's clearing of the outlines' stored data (ImageService.UncheckAspect in part 004), and a member whose body no file of the part holds: it throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module ActionCollection

    ''' <summary>
    ''' Empties the label, area and two further slots (7, 12, 21, 24) of each outline's stored
    ''' data, and of its children's, when the new-data or existing-data option of token is
    ''' chosen (ImageService.UncheckAspect in part 004; rbtNewXdata and rbtExistXdata are the
    ''' names its designer keeps). A failing step is skipped.
    ''' </summary>
    Public Sub OrderBookmark(ByVal stubs As List(Of StubTable), ByVal token As SolutionToken)
        On Error Resume Next
        Dim index As Integer
        Dim stub As StubTable
        Dim values As List(Of Object)
        Dim codes As List(Of Integer)
        If token.rbtNewXdata.Checked Or token.rbtExistXdata.Checked Then
            For index = 0 To stubs.Count - 1
                stub = stubs(index)
                codes = New List(Of Integer)
                values = New List(Of Object)
                DomainSerializer.ReduceProject(CType(stub.BoundaryId, ObjectId), codes, values)
                If values.Count > 2 Then
                    values(7) = ""
                    values(12) = 0
                    values(21) = ""
                    values(24) = ""
                End If
                DomainSerializer.OrderBookmark(CType(stub.BoundaryId, ObjectId), codes, values)
                If stub.Children.Count > 0 Then OrderBookmark(stub.Children, token)
            Next
        End If
    End Sub

    Public Sub ReduceProject(ByVal count As Integer, ByVal number As Long, ByVal label As String, ByVal token As SolutionToken)
        Throw New NotSupportedException("ActionCollection.ReduceProject(count, number, label, token): its body is in no file of this part")
    End Sub

End Module
