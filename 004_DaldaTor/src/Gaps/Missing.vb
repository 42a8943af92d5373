' Members that 004's code calls and no file declares, written from what their callers and the matching writers show.
Imports DaldaTor

Namespace CyroLia.c
    Partial Module MenuHelper
        ''' <summary>
        ''' Turns points so that they start at the start vertex stored on the contour: the numbering
        ''' pass writes it as the 1070 value after the 9551 application name. Without it the order
        ''' stays.
        ''' </summary>
        Public Sub BatchBuildCommand(ByRef points As List(Of MyPoint3d), ByVal contourId As Teigha.DatabaseServices.ObjectId)
            Dim data As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(9551), contourId, Nothing, Nothing)
            If data.Count > 1 AndAlso points.Count > 0 Then
                points = NetworkToken.cf.SortingPointArray(points, CInt(data(1)))
            End If
        End Sub
    End Module
End Namespace
