' DeploymentLoader hands these on to ToolboxEditor; written from 004's ViewStack (the same module), with AspectContext for its MyPoint3d (as 002's own readers fill it: x pathHeader, y messageEnabled, x0 uriLength and y0 line from tags 13919/13924, type g, object h, parent l, number j, renamed n, modified p) and the settings slots AssemblySet.ep for its cq.

Partial Module ToolboxEditor

    ''' <summary>
    ''' The first free number from Offset among points of type Count (field g), as 004's ViewStack
    ''' gives it: a gap up to the highest number sets bIsRenegadeEsri False; none gives the highest
    ''' plus 1 (or Offset when nothing is numbered or Offset lies above it) with True. LeaveGaps
    ''' searches from 1, moves the point numbered Offset to the free number and returns Offset.
    ''' </summary>
    Friend Function NavigateCondition(ByRef arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal Count As Integer, ByRef bIsRenegadeEsri As Boolean, Optional ByVal Offset As Integer = 1, Optional ByVal LeaveGaps As Boolean = False) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim currentNumber As Long
            Dim firstNumber As Integer
            Dim sameTypePoints(0) As AspectContext
            Dim sameTypeIndexes(0) As Integer
            Dim z, maxNumber, freeNumber, newNumber As Long
            Dim aGrip, foundPoint As AspectContext
            On Error Resume Next
            For z = 0 To arrExclusions.Count - 1
                aGrip = arrExclusions(z)
                If aaz(aGrip.j) > 0 And aGrip.g = Count Then
                    ReDim Preserve sameTypePoints(UBound(sameTypePoints) + 1)
                    sameTypePoints(UBound(sameTypePoints)) = aGrip
                    ReDim Preserve sameTypeIndexes(UBound(sameTypeIndexes) + 1)
                    sameTypeIndexes(UBound(sameTypeIndexes)) = z
                End If
                If aaz(aGrip.j) > maxNumber Then maxNumber = CLng(aaz(aGrip.j))
            Next
            freeNumber = 0
            firstNumber = Offset
            If LeaveGaps Then Offset = 1
            For currentNumber = Offset To maxNumber
                If NumberIndex(sameTypePoints, currentNumber) = -1 Then
                    freeNumber = currentNumber
                    Exit For
                End If
            Next
            If freeNumber > 0 Then
                bIsRenegadeEsri = False
                newNumber = freeNumber
            Else
                bIsRenegadeEsri = True
                newNumber = maxNumber + 1
                If maxNumber = 0 Or Offset > maxNumber Then newNumber = Offset
            End If
            If LeaveGaps Then
                currentNumber = -1
                currentNumber = NumberIndex(sameTypePoints, firstNumber)
                If currentNumber <> -1 Then
                    foundPoint = sameTypePoints(currentNumber)
                    DirectoryInvoker.NavigateReference(CType(foundPoint.h, Teigha.DatabaseServices.ObjectId), newNumber)
                    foundPoint.j = CStr(newNumber)
                    arrExclusions(sameTypeIndexes(currentNumber)) = foundPoint
                End If
                Return firstNumber
            End If
            Return newNumber
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>The index of the point numbered number; -1 for none (a label that is no number throws).</summary>
    Private Function NumberIndex(ByVal points() As AspectContext, ByVal number As Long) As Integer
        Return Array.FindIndex(points, Function(point As AspectContext) CDbl(point.j) = number)
    End Function

    ''' <summary>
    ''' False when an end of the segment lies within 0.00001 of a point whose label is not a plain
    ''' number, or (unless field is settings slot 52) of a point whose non-zero (uriLength, line)
    ''' equals neither end; an empty list gives False; otherwise True (004's ViewStack).
    ''' </summary>
    Friend Function NavigateCondition(ByVal locPt As AspectContext, ByVal ptLeft As AspectContext, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            On Error Resume Next
            If arrExclusions.Count = 0 Then Return False
            For Each p As AspectContext In arrExclusions
                If (Math.Abs(locPt.pathHeader - p.pathHeader) < 0.00001 And Math.Abs(locPt.messageEnabled - p.messageEnabled) < 0.00001) _
                        Or (Math.Abs(ptLeft.pathHeader - p.pathHeader) < 0.00001 And Math.Abs(ptLeft.messageEnabled - p.messageEnabled) < 0.00001) Then
                    If aaz(p.j) = 0 Then Return False
                    If field <> AssemblySet.ep(52) Then
                        If p.uriLength <> 0 Or p.line <> 0 Then
                            If (locPt.pathHeader - p.uriLength <> 0 Or locPt.messageEnabled - p.line <> 0) And _
                               (ptLeft.pathHeader - p.uriLength <> 0 Or ptLeft.messageEnabled - p.line <> 0) Then Return False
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

    ''' <summary>
    ''' The first index whose x and y each lie within the tolerance in settings slot 54 of the point
    ''' and whose l text (the parent) matches the point's; -1 for none (004's ViewStack).
    ''' </summary>
    Friend Function SearchServer(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal locPt As AspectContext) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim tolerance As Double = Convert.ToDouble(AssemblySet.HideTreeNode(CStr(AssemblySet.ep(54))))
            On Error Resume Next
            For z As Integer = 0 To arr.Count - 1
                If Math.Abs(locPt.pathHeader - arr(z).pathHeader) < tolerance And Math.Abs(locPt.messageEnabled - arr(z).messageEnabled) < tolerance And _
                    arr(z).l.ToString = locPt.l.ToString Then Return z
            Next
            Return -1
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Collects the pairs of vPt (x, y, x, y, ...) that lie on the segment ptCenter–ptLeft, more
    ''' than dAngle from both ends, into tarray, with their distance from ptCenter at the same
    ''' index in vRangles; collinearity by the ratios along x and y agreeing within dAngle (004's ViewStack).
    ''' </summary>
    Friend Sub NavigateCondition(ByVal vPt() As Double, ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)
        Dim pt As New AspectContext
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim TG1, TG2, lView As Double
            On Error GoTo L0
            For z As Long = 0 To UBound(vPt) Step 2
                pt.pathHeader = vPt(z)
                pt.messageEnabled = vPt(z + 1)
                If (Math.Abs(pt.pathHeader - ptCenter.pathHeader) > dAngle Or Math.Abs(pt.messageEnabled - ptCenter.messageEnabled) > dAngle) And _
                   (Math.Abs(pt.pathHeader - ptLeft.pathHeader) > dAngle Or Math.Abs(pt.messageEnabled - ptLeft.messageEnabled) > dAngle) Then
                    On Error Resume Next
                    TG1 = Math.Abs((pt.pathHeader - ptCenter.pathHeader) / (ptLeft.pathHeader - ptCenter.pathHeader))
                    TG2 = Math.Abs((pt.messageEnabled - ptCenter.messageEnabled) / (ptLeft.messageEnabled - ptCenter.messageEnabled))
                    lView = Math.Abs(TG1 - TG2)
                    If CStr(lView) = DeviceSite.NavigateReference(8739) Then Continue For
                    If (TG2 >= 0 And TG2 <= 1) Or (TG1 >= 0 And TG1 <= 1) Then
                        If lView < dAngle Or (Math.Abs(pt.pathHeader - ptCenter.pathHeader) < dAngle And Math.Abs(ptLeft.pathHeader - ptCenter.pathHeader) < dAngle) _
                           Or (Math.Abs(pt.messageEnabled - ptCenter.messageEnabled) < dAngle And Math.Abs(ptLeft.messageEnabled - ptCenter.messageEnabled) < dAngle) Then
                            AddHit(tarray, vRangles, pt, Math.Sqrt((pt.pathHeader - ptCenter.pathHeader) ^ 2 + (pt.messageEnabled - ptCenter.messageEnabled) ^ 2))
                        End If
                    End If
                End If
            Next
L0:
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
        End If
    End Sub

    ''' <summary>
    ''' The same collection by each point's distance to the segment: below dAngle, and more than
    ''' dAngle from both ends (004's ViewStack).
    ''' </summary>
    Friend Sub NavigateCondition(ByVal arr As System.Collections.Generic.List(Of Double), ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal dAngle As Double, ByVal ptCenter As AspectContext, ByVal ptLeft As AspectContext)
        Dim pt As New AspectContext
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim TG1, lView, drawingShadow As Double
            On Error GoTo L0
            For z As Integer = 0 To arr.Count - 1 Step 2
                pt.pathHeader = arr(z)
                pt.messageEnabled = arr(z + 1)
                If Math.Abs(SegmentDistance(pt, ptCenter, ptLeft)) < dAngle Then
                    TG1 = Math.Sqrt((pt.pathHeader - ptCenter.pathHeader) ^ 2 + (pt.messageEnabled - ptCenter.messageEnabled) ^ 2)
                    lView = Math.Sqrt((pt.pathHeader - ptLeft.pathHeader) ^ 2 + (pt.messageEnabled - ptLeft.messageEnabled) ^ 2)
                    drawingShadow = Math.Sqrt((ptCenter.pathHeader - ptLeft.pathHeader) ^ 2 + (ptCenter.messageEnabled - ptLeft.messageEnabled) ^ 2)
                    If drawingShadow - TG1 > dAngle And drawingShadow - lView > dAngle And lView > dAngle And TG1 > dAngle Then
                        On Error Resume Next
                        AddHit(tarray, vRangles, pt, TG1)
                    End If
                End If
            Next
L0:
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            arr.Clear()
        End If
    End Sub

    ''' <summary>Appends a point and its distance to the two parallel arrays (an empty array starts them).</summary>
    Private Sub AddHit(ByRef tarray() As AspectContext, ByRef vRangles() As Double, ByVal pt As AspectContext, ByVal distance As Double)
        If tarray Is Nothing OrElse UBound(tarray) = -1 Then
            ReDim tarray(0)
            ReDim vRangles(0)
        Else
            ReDim Preserve tarray(UBound(tarray) + 1)
            ReDim Preserve vRangles(UBound(vRangles) + 1)
        End If
        tarray(UBound(tarray)) = pt
        vRangles(UBound(vRangles)) = distance
    End Sub

    ''' <summary>
    ''' Distance from pt to the segment a–b: to a when the foot of the perpendicular falls before a,
    ''' to b when after b, else to the foot. Example: (5,3) and (0,0)–(10,0) give 3.
    ''' </summary>
    Private Function SegmentDistance(ByVal pt As AspectContext, ByVal a As AspectContext, ByVal b As AspectContext) As Double
        Dim vx As Double = b.pathHeader - a.pathHeader, vy As Double = b.messageEnabled - a.messageEnabled
        Dim t As Double = (pt.pathHeader - a.pathHeader) * vx + (pt.messageEnabled - a.messageEnabled) * vy
        If t <= 0 Then Return Math.Sqrt((pt.pathHeader - a.pathHeader) ^ 2 + (pt.messageEnabled - a.messageEnabled) ^ 2)
        Dim vv As Double = vx * vx + vy * vy
        If vv <= t Then Return Math.Sqrt((pt.pathHeader - b.pathHeader) ^ 2 + (pt.messageEnabled - b.messageEnabled) ^ 2)
        Return Math.Sqrt((pt.pathHeader - a.pathHeader - t / vv * vx) ^ 2 + (pt.messageEnabled - a.messageEnabled - t / vv * vy) ^ 2)
    End Function

    ''' <summary>
    ''' Adds to Val (field first, record second) one summary record per name key of field 7: a
    ''' marker (strings 8752, 8761, 8768, 8777) and its number, or the text from the last string
    ''' 3768 cut at the first end marker (3774, 5897, 3101); fields 13, 14, 16 and 21 are worked out
    ''' from the matching records (004's ViewStack). Val comes back grown; the result stays Nothing
    ''' there, as in the twin.
    ''' </summary>
    Friend Function NavigateCondition(ByRef Val(,) As String) As String(,)
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim r As Long
            Dim DU As Double
            Dim k As Long
            Dim key, output As String
            Dim grown(,), summary() As String
            Dim z, idPosition As Integer
            Dim keys As Object() = Nothing
            For r = 0 To UBound(Val, 2)
                key = ""
                output = ""
                For Each marker As Integer In New Integer() {8752, 8761, 8768, 8777}
                    If InStr(Val(7, r), DeviceSite.NavigateReference(marker)) <> 0 Then
                        output = DeviceSite.NavigateReference(marker)
                        key = output & CStr(NavigateCondition(Val(7, r), output) - 1)
                        Exit For
                    End If
                Next
                If output = "" Then
                    If Val(7, r).Contains(DeviceSite.NavigateReference(3768)) Then
                        z = Val(7, r).LastIndexOf(DeviceSite.NavigateReference(3768))
                        key = Val(7, r).Substring(z, Val(7, r).Length - z)
                    Else
                        key = Val(7, r)
                    End If
                    idPosition = key.IndexOf(DeviceSite.NavigateReference(3774))
                    If idPosition = -1 Then idPosition = key.IndexOf(DeviceSite.NavigateReference(5897))
                    If idPosition = -1 Then idPosition = key.IndexOf(DeviceSite.NavigateReference(3101))
                    If idPosition = -1 Then idPosition = key.Length
                    key = key.Substring(0, idPosition)
                End If
                If key <> "" Then
                    If NavigateCondition(keys, key) = False Then
                        On Error Resume Next
                        If UBound(keys) = -1 Then
                            ReDim keys(0)
                        Else
                            ReDim Preserve keys(UBound(keys) + 1)
                        End If
                        keys(UBound(keys)) = key
                    End If
                End If
            Next
            On Error Resume Next
            grown = Val
            If UBound(keys) <> -1 Then
                For k = 0 To UBound(keys)
                    r = 0
                    DU = 0
                    ReDim summary(UBound(Val))
                    If UBound(Val) <> -1 Then
                        For r = r To UBound(Val, 2)
                            If InStr(Val(7, r), CStr(keys(k))) <> 0 Then
                                If Val(7, r) = CStr(keys(k)) Or (InStr(Val(7, r), DeviceSite.NavigateReference(8784)) <> 0 And InStr(Val(7, r), DeviceSite.NavigateReference(3101)) = 0) Then
                                    For idPosition = 0 To UBound(summary)
                                        summary(idPosition) = Val(idPosition, r)
                                    Next
                                End If
                                If InStr(Val(7, r), DeviceSite.NavigateReference(8791)) Or InStr(Val(7, r), CStr(keys(k)) & DeviceSite.NavigateReference(3101)) Or Val(7, r) = CStr(keys(k)) Then
                                    If Val(7, r) = CStr(keys(k)) Then DU = DU + CDbl(Val(13, r))
                                Else
                                    DU = DU + CDbl(Val(13, r))
                                End If
                            End If
                        Next
                    End If
                    If summary(0) <> "" Then
                        summary(12) = summary(20)
                        If InStr(summary(7), DeviceSite.NavigateReference(8752)) = 0 Then summary(21) = CStr(keys(k))
                        summary(13) = CStr(DU)
                        summary(14) = CStr(CDbl(summary(20)) - DU)
                        summary(16) = CStr(Math.Round(3.5 * CDbl(AssemblySet.HideTreeNode(summary(15))) * Math.Sqrt(CDbl(AssemblySet.HideTreeNode(CStr(DU)))), 0))
                        summary(21) = Left(summary(21), InStr(summary(21), DeviceSite.NavigateReference(5897)) - 1)
                        If UBound(grown) = -1 Then
                            ReDim grown(UBound(summary), 0)
                        Else
                            ReDim Preserve grown(UBound(grown), UBound(grown, 2) + 1)
                        End If
                        For idPosition = 0 To UBound(summary)
                            grown(idPosition, UBound(grown, 2)) = summary(idPosition)
                        Next
                    End If
                Next
            End If
            If grown Is Nothing Then grown = Val
            Val = grown
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Val = Nothing
            Return Nothing
        End If
    End Function
End Module
