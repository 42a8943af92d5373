' Small members of MenuHelper, DomainLayout, ViewStack, frmDeclareDigitLn and frmMegPlanParameter: the start-vertex turn, lambdas kept out of On Error Resume Next routines, and two members that throw NotSupportedException naming themselves.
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

        ' The lambda of MenuHelper's point lookup, outside the routine that runs under On Error
        ' Resume Next (Visual Basic allows no lambda over locals there).
        Friend Function FindPointsAt(ByVal points As List(Of MyPoint3d), ByVal px As Double, ByVal py As Double) As List(Of MyPoint3d)
            Return points.FindAll(Function(point) (Math.Abs(point.x - px) <= 0.00001) And (Math.Abs(point.y - py) <= 0.00001))
        End Function
    End Module

    Partial Module DomainLayout
        ' No member of the part saves a named layout to the host's options.
        Public Sub SaveStandardLayoutToOptions(ByVal layoutName As String)
            Throw New NotSupportedException("DomainLayout.SaveStandardLayoutToOptions")
        End Sub
    End Module

    Partial Module ViewStack
        ' The lambda of the numbering routine, outside its On Error Resume Next body.
        Friend Function FindNumberIndex(ByVal points() As MyPoint3d, ByVal number As Long) As Integer
            Return Array.FindIndex(points, Function(point As MyPoint3d) CDbl(point.number) = number)
        End Function
    End Module
End Namespace

Namespace DaldaTor
    Partial Class frmDeclareDigitLn
        ' The sort lambda of GetNumberList as a method: that routine runs under On Error Resume Next,
        ' where Visual Basic allows no lambda over Me.
        Private Function CompareNormalized(ByVal x As Object, ByVal y As Object) As Integer
            Return NormalizeNumber(x).CompareTo(NormalizeNumber(y))
        End Function
    End Class

    Partial Class frmMegPlanParameter
        ' The region button's handler is in no file of the part.
        Private Sub PrintPartition(ByVal sender As Object, ByVal e As System.EventArgs)
            Throw New NotSupportedException("frmMegPlanParameter.PrintPartition")
        End Sub
    End Class
End Namespace
