' DeploymentLoader's members that the files call and no file of any part holds: its ConfigStream routines written from
' 004's ViewStack (x pathPosition, y uriCache, x0 variableToken, y0 containerSet, type g, object h, number j: the fields WindowEditor converts to AspectContext's), as
' ToolboxEditor's AspectContext copies are.

Partial Public Class DeploymentLoader
    ''' <summary>
    ''' Collects the pairs of arr (x, y, x, y, ...) whose distance to the segment ptCenter–ptLeft is
    ''' below dAngle and that lie more than dAngle from both ends into tarray, with the distance
    ''' from ptCenter at the same index in vRangles.
    ''' </summary>
    Public Sub NavigateReference(ByVal arr As List(Of Double), ByRef tarray() As ConfigStream, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As ConfigStream, ByVal ptLeft As ConfigStream)
        Dim pt As New ConfigStream
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim TG1, lView, drawingShadow As Double
            On Error GoTo L0
            For z As Integer = 0 To arr.Count - 1 Step 2
                pt.pathPosition = arr(z)
                pt.uriCache = arr(z + 1)
                If Math.Abs(SegmentDistance(pt, ptCenter, ptLeft)) < dAngle Then
                    TG1 = Math.Sqrt((pt.pathPosition - ptCenter.pathPosition) ^ 2 + (pt.uriCache - ptCenter.uriCache) ^ 2)
                    lView = Math.Sqrt((pt.pathPosition - ptLeft.pathPosition) ^ 2 + (pt.uriCache - ptLeft.uriCache) ^ 2)
                    drawingShadow = Math.Sqrt((ptCenter.pathPosition - ptLeft.pathPosition) ^ 2 + (ptCenter.uriCache - ptLeft.uriCache) ^ 2)
                    If drawingShadow - TG1 > dAngle And drawingShadow - lView > dAngle And lView > dAngle And TG1 > dAngle Then
                        On Error Resume Next
                        If tarray Is Nothing OrElse UBound(tarray) = -1 Then
                            ReDim tarray(0)
                            ReDim vRangles(0)
                        Else
                            ReDim Preserve tarray(UBound(tarray) + 1)
                            ReDim Preserve vRangles(UBound(vRangles) + 1)
                        End If
                        tarray(UBound(tarray)) = pt
                        vRangles(UBound(vRangles)) = TG1
                    End If
                End If
            Next
L0:
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            arr.Clear()
        End If
    End Sub

    ''' <summary>Distance from pt to the segment a–b: to an end when the foot of the perpendicular falls outside it, else to the foot.</summary>
    Private Function SegmentDistance(ByVal pt As ConfigStream, ByVal a As ConfigStream, ByVal b As ConfigStream) As Double
        Dim vx As Double = b.pathPosition - a.pathPosition, vy As Double = b.uriCache - a.uriCache
        Dim t As Double = (pt.pathPosition - a.pathPosition) * vx + (pt.uriCache - a.uriCache) * vy
        If t <= 0 Then Return Math.Sqrt((pt.pathPosition - a.pathPosition) ^ 2 + (pt.uriCache - a.uriCache) ^ 2)
        Dim vv As Double = vx * vx + vy * vy
        If vv <= t Then Return Math.Sqrt((pt.pathPosition - b.pathPosition) ^ 2 + (pt.uriCache - b.uriCache) ^ 2)
        Return Math.Sqrt((pt.pathPosition - a.pathPosition - t / vv * vx) ^ 2 + (pt.uriCache - a.uriCache - t / vv * vy) ^ 2)
    End Function
End Class

Partial Public Class DeploymentLoader
    ''' <summary>The ordering chosen in the sorting dialog (MemoryTable, 004's frmSortingXY), shown modal.</summary>
    Public Function aag() As Integer
        Dim frm As New MemoryTable
        DomainResolver.ShowForm(frm)
        Return frm.SelectedAction
    End Function
End Class

Partial Public Class DeploymentLoader
    ''' <summary>
    ''' False when an end of the segment lies within 0.00001 of a point whose label is not a plain
    ''' number, or (unless field is settings slot 52) of a point whose non-zero (variableToken,
    ''' containerSet) equals neither end; an empty list gives False; otherwise True.
    ''' </summary>
    Public Function NavigateReference(ByVal locPt As ConfigStream, ByVal ptLeft As ConfigStream, ByVal points As List(Of ConfigStream), ByVal field As String) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            On Error Resume Next
            If points.Count = 0 Then Return False
            For Each p As ConfigStream In points
                If (Math.Abs(locPt.pathPosition - p.pathPosition) < 0.00001 And Math.Abs(locPt.uriCache - p.uriCache) < 0.00001) _
                        Or (Math.Abs(ptLeft.pathPosition - p.pathPosition) < 0.00001 And Math.Abs(ptLeft.uriCache - p.uriCache) < 0.00001) Then
                    If ToolboxEditor.aaz(p.j) = 0 Then Return False
                    If field <> AssemblySet.ep(52) Then
                        If p.variableToken <> 0 Or p.containerSet <> 0 Then
                            If (locPt.pathPosition - p.variableToken <> 0 Or locPt.uriCache - p.containerSet <> 0) And _
                               (ptLeft.pathPosition - p.variableToken <> 0 Or ptLeft.uriCache - p.containerSet <> 0) Then Return False
                        End If
                    End If
                End If
            Next
            Return True
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return False
        End If
    End Function
End Class

Partial Public Class DeploymentLoader
    ''' <summary>
    ''' The first free number from offset among points of type count (field g): a gap up to the
    ''' highest number, else the highest plus 1 (offset when nothing is numbered or offset lies
    ''' above it). leaveGaps searches from 1, moves the point numbered offset to the free number
    ''' and returns offset.
    ''' </summary>
    Public Function NavigateReference(ByVal points As List(Of ConfigStream), ByVal count As Integer, ByVal flag As Boolean, ByVal offset As Integer, ByVal leaveGaps As Boolean) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim currentNumber As Long
            Dim firstNumber As Integer
            Dim sameTypePoints(0) As ConfigStream
            Dim sameTypeIndexes(0) As Integer
            Dim z, maxNumber, freeNumber, newNumber As Long
            Dim aGrip, foundPoint As ConfigStream
            On Error Resume Next
            For z = 0 To points.Count - 1
                aGrip = points(z)
                If ToolboxEditor.aaz(aGrip.j) > 0 And aGrip.g = count Then
                    ReDim Preserve sameTypePoints(UBound(sameTypePoints) + 1)
                    sameTypePoints(UBound(sameTypePoints)) = aGrip
                    ReDim Preserve sameTypeIndexes(UBound(sameTypeIndexes) + 1)
                    sameTypeIndexes(UBound(sameTypeIndexes)) = z
                End If
                If ToolboxEditor.aaz(aGrip.j) > maxNumber Then maxNumber = CLng(ToolboxEditor.aaz(aGrip.j))
            Next
            freeNumber = 0
            firstNumber = offset
            If leaveGaps Then offset = 1
            For currentNumber = offset To maxNumber
                If NumberIndex(sameTypePoints, currentNumber) = -1 Then
                    freeNumber = currentNumber
                    Exit For
                End If
            Next
            If freeNumber > 0 Then
                flag = False
                newNumber = freeNumber
            Else
                flag = True
                newNumber = maxNumber + 1
                If maxNumber = 0 Or offset > maxNumber Then newNumber = offset
            End If
            If leaveGaps Then
                currentNumber = -1
                currentNumber = NumberIndex(sameTypePoints, firstNumber)
                If currentNumber <> -1 Then
                    foundPoint = sameTypePoints(currentNumber)
                    DirectoryInvoker.NavigateReference(CType(foundPoint.h, Teigha.DatabaseServices.ObjectId), newNumber)
                    foundPoint.j = CStr(newNumber)
                    points(sameTypeIndexes(currentNumber)) = foundPoint
                End If
                Return firstNumber
            End If
            Return newNumber
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    Private Function NumberIndex(ByVal points() As ConfigStream, ByVal number As Long) As Integer
        Return Array.FindIndex(points, Function(point As ConfigStream) CDbl(point.j) = number)
    End Function
End Class
