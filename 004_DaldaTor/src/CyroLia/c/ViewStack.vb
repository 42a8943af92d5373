' Collects the geometry, numbering and ordering helpers that work on MyPoint3d points, MyLine
' segments, Parcel outlines and string tables, and most of them share the overloaded name
' BatchBuildCommand. Most routines open the same way: when the shared flag cp is False they call
' Connection.BatchBuildCommand(), and unless cp is True afterwards they show frmRegistration and
' return a fallback value instead of doing their work. A chain of geometry calls builds on itself.
' The six-Double angle routine feeds the winding-number inside tests, which feed parcel
' containment, then nesting into IntroParcels, then flattening into outer parcels with their
' holes, and the net area sums rely on PolygonArea. Other routines parse label strings into
' numbers to find free or next numbers, locate points, edges and lines by tolerance, sort parallel
' arrays, and order parcel lists by a chosen mode before a final nearest-centre chain.
Imports DaldaTor
Imports System.Windows.Forms

Namespace CyroLia.c
Module ViewStack
    ''' <summary>
    ''' Used only by ExitDialog(Double, Double) as π when it adjusts angles for the left half-plane
    ''' and for a zero x component.
    ''' </summary>
    Private Const PiValue As Double = 3.14159265358979

    ''' <summary>
    ''' Returns the index in pathDisposed of whichever of two extreme points lies nearer to
    ''' userData: the topmost one (largest y) or the leftmost one (smallest x). Example: for points
    ''' (0,5), (-2,1), (3,2) and userData (-1,1), the topmost is index 0 at squared distance 1+16=17
    ''' and the leftmost is index 1 at squared distance 1+0=1, so the result is 1.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As MyPoint3d, ByVal pathDisposed As List(Of MyPoint3d)) As Integer
        ' When cp is False, Connection.BatchBuildCommand() is called and its result is thrown
        ' away. The If that follows reads cp again, so the work runs only if cp is True by then.
        ' Otherwise the Else branch shows frmRegistration modally and returns that routine's
        ' fallback value. The same guard opens most routines below.
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim z, countAttributes, i, z1 As Integer
            Dim GetMethod, TG1 As Double
            Dim AddAttributesForStructuredQueryLanguage As MyPoint3d
            Dim pointEnabledVersion, pointItemTemplate As MyPoint3d
            ' The first point seeds both extremes. Later points replace an extreme only on a
            ' strictly larger y or a strictly smaller x, so when several points tie, the earliest
            ' index is kept.
            For z = 0 To pathDisposed.Count - 1
                AddAttributesForStructuredQueryLanguage = pathDisposed(z)
                If z = 0 Then
                    countAttributes = 0
                    z1 = 0
                    pointEnabledVersion = AddAttributesForStructuredQueryLanguage
                    pointItemTemplate = AddAttributesForStructuredQueryLanguage
                Else
                    If AddAttributesForStructuredQueryLanguage.y > pointItemTemplate.y Then
                        pointItemTemplate = AddAttributesForStructuredQueryLanguage
                        z1 = z
                    End If
                    If AddAttributesForStructuredQueryLanguage.x < pointEnabledVersion.x Then
                        pointEnabledVersion = AddAttributesForStructuredQueryLanguage
                        countAttributes = z
                    End If
                End If
            Next
            ' Squared distances are enough here because they are only compared with each other, so
            ' no square root is taken.
            GetMethod = (userData.x - pointEnabledVersion.x) * (userData.x - pointEnabledVersion.x) + (userData.y - pointEnabledVersion.y) * (userData.y - pointEnabledVersion.y)
            TG1 = (userData.x - pointItemTemplate.x) * (userData.x - pointItemTemplate.x) + (userData.y - pointItemTemplate.y) * (userData.y - pointItemTemplate.y)
            ' A strict comparison, so an exact tie in distance returns the leftmost point's index.
            If TG1 < GetMethod Then
                i = z1
            Else
                i = countAttributes
            End If

            BatchBuildCommand = i
        Else
            ' The dialog result is not used; -1 tells the caller that no index was found.
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()

            Return -1
        End If
    End Function

    ''' <summary>
    ''' Linear search of a late-bound array that compares text forms. It returns True at the first
    ''' element whose ToString equals pathDisposed.ToString, and False for an array whose UBound is
    ''' -1 or when nothing matches.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As Object, ByVal pathDisposed As Object) As Boolean
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            On Error Resume Next
            Dim GetMethod, DrawFocus As Integer
            If UBound(userData) = -1 Then
                Return False
            Else
                DrawFocus = UBound(userData)
            End If
            For GetMethod = 0 To DrawFocus
                If pathDisposed.ToString = userData(GetMethod).ToString Then
                    Return True
                End If
            Next GetMethod
            Return False
        Else
            userData = Nothing
            BatchBuildCommand = False
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()

            Return False
        End If

    End Function

    ''' <summary>
    ''' Same search as the Object overload, but it compares each element directly with the String
    ''' pathDisposed. The Else branch ends with the function name set to False, so that is the value
    ''' returned there.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData() As Object, ByVal pathDisposed As String) As Boolean
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            On Error Resume Next
            Dim GetMethod, DrawFocus As Integer
            If UBound(userData) = -1 Then
                Return False
            Else
                DrawFocus = UBound(userData)
            End If
            For GetMethod = 0 To DrawFocus
                If pathDisposed = userData(GetMethod) Then
                    Return True
                End If
            Next GetMethod
            Return False
        Else
            userData = Nothing
            BatchBuildCommand = False
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()

        End If

    End Function

    ''' <summary>
    ''' Copies number and Type onto the caller's point from the first array entry whose x and y both
    ''' lie within 1e-6 of it. The point is passed ByRef, so the change reaches the caller. An empty
    ''' array or a missing match leaves the point untouched.
    ''' </summary>
    Sub BatchBuildCommand(ByRef userData As MyPoint3d, ByVal pathDisposed() As MyPoint3d)
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            On Error Resume Next
            Dim GetMethod As Long
            If pathDisposed.Length = 0 Then Exit Sub
            For GetMethod = 0 To UBound(pathDisposed)
                If Math.Abs(userData.x - pathDisposed(GetMethod).x) < 0.000001 And Math.Abs(userData.y - pathDisposed(GetMethod).y) < 0.000001 Then
                    userData.number = pathDisposed(GetMethod).number
                    userData.Type = pathDisposed(GetMethod).Type
                    Exit For
                End If
            Next GetMethod
        Else
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()
            pathDisposed = Nothing
        End If
    End Sub

    ''' <summary>
    ''' True when some point in the list lies within 0.001 on both axes of (userData(0),
    ''' userData(1)). When syncObjectSet is not empty, that point's number must also equal
    ''' syncObjectSet. Example: (5.0004, 2) matches a point at (5, 2.0009) when no number is given.
    ''' An empty list gives False, and the Else branch returns True.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData() As Double, ByVal pathDisposed As List(Of MyPoint3d), ByVal syncObjectSet As String) As Boolean
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim GetMethod As Long
            Dim DrawFocus As Boolean = False
            Dim aView As MyPoint3d
            On Error Resume Next
            If pathDisposed.Count = 0 Then
                Return False
            Else
                ' Exits at the first hit, so only whether a match exists matters, not how many
                ' there are.
                For GetMethod = 0 To pathDisposed.Count - 1
                    aView = pathDisposed.Item(GetMethod)
                    If syncObjectSet <> "" Then
                        If aView.number = syncObjectSet Then
                            If Math.Abs(aView.x - userData(0)) < 0.001 Then
                                If Math.Abs(aView.y - userData(1)) < 0.001 Then
                                    DrawFocus = True
                                    Exit For
                                End If
                            End If
                        End If
                    Else
                        If Math.Abs(aView.x - userData(0)) < 0.001 Then
                            If Math.Abs(aView.y - userData(1)) < 0.001 Then
                                DrawFocus = True
                                Exit For
                            End If
                        End If
                    End If
                Next
                Return DrawFocus
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sums the unsigned area of every parcel in the list. For each intro parcel that has its own
    ''' IntroParcels, it adds the recursive total of those. An intro parcel's own area is not added
    ''' here, only the totals of its children. Example: a parcel of area 100 with one childless
    ''' intro parcel of area 30 gives 100.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As List(Of Parcel)) As Double
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, i As Long
            Dim AddAttributesForStructuredQueryLanguage, SortMethod As Parcel
            Dim MinDistanceSquare As Double
            MinDistanceSquare = 0
            For z = 0 To userData.Count - 1
                AddAttributesForStructuredQueryLanguage = userData.Item(z)
                ' Math.Abs is needed because PolygonArea's sign depends on the direction in which
                ' the vertices run.
                MinDistanceSquare = MinDistanceSquare + Math.Abs(PolygonArea(AddAttributesForStructuredQueryLanguage.AllPoints))
                For i = 0 To AddAttributesForStructuredQueryLanguage.IntroParcels.Count - 1
                    SortMethod = AddAttributesForStructuredQueryLanguage.IntroParcel(i)
                    If SortMethod.IntroParcels.Count > 0 Then
                        MinDistanceSquare = MinDistanceSquare + BatchBuildCommand(SortMethod.IntroParcels)
                    End If
                Next i
            Next z
            BatchBuildCommand = MinDistanceSquare
        Else
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns one more than the first run of digits found after the last separator character,
    ''' where the separators are the strings from SolutionStream.BatchBuildCommand(3768) and (3774).
    ''' Every occurrence of pathDisposed is removed from that tail first. If no digits are found, it
    ''' returns 1. Example: if the tail left after Replace reads x12y3, the digits 12 are collected,
    ''' the y ends the scan, and 13 is returned.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As String) As Long
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If


        If cp = True Then
            On Error Resume Next
            Dim GetMethod As Object
            Dim syncObjectSet As String
            Dim TG1, drawingShadow As Boolean
            GetMethod = ""
            syncObjectSet = ""
            TG1 = True
            Dim syncObjectStyles As String
            syncObjectStyles = userData
            ' Walks from the right end, prepending one character at a time. It stops after
            ' prepending the first separator met, so syncObjectSet ends as the tail that starts at
            ' the last separator. With no separator, the whole string ends up there.
            While TG1 = True
                GetMethod = Right(syncObjectStyles, 1)
                If GetMethod = SolutionStream.BatchBuildCommand(3768) Or GetMethod = SolutionStream.BatchBuildCommand(3774) Then
                    syncObjectSet = GetMethod + syncObjectSet
                    TG1 = False
                Else
                    syncObjectSet = GetMethod + syncObjectSet
                End If

                syncObjectStyles = Left(syncObjectStyles, Len(syncObjectStyles) - 1)
                If syncObjectStyles = "" Then Exit While
            End While
            syncObjectStyles = syncObjectSet
            TG1 = True
            GetMethod = ""
            syncObjectStyles = Replace(syncObjectSet, pathDisposed, "")
            syncObjectSet = ""
            drawingShadow = True
            ' Leading non-digits are skipped because drawingShadow stays True until a digit
            ' appears. After that, the first non-digit ends the loop, so only the first run of
            ' digits is kept.
            While TG1 = True
                GetMethod = Left(syncObjectStyles, 1)
                If IsNumeric(GetMethod) Then
                    syncObjectSet = syncObjectSet + GetMethod
                    drawingShadow = False
                Else
                    If drawingShadow = False Then
                        TG1 = False
                    End If
                End If

                syncObjectStyles = Right(syncObjectStyles, Len(syncObjectStyles) - 1)
                If syncObjectStyles = "" Then TG1 = False
            End While
            ' No digits at all means numbering starts at 1.
            If syncObjectSet = "" Then
                BatchBuildCommand = 1
            Else
                BatchBuildCommand = CLng(syncObjectSet) + 1
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Works like the String, String overload, but the string from
    ''' SolutionStream.BatchBuildCommand(5897) also counts as a separator when scanning from the
    ''' right. In the digit scan that same character is stepped over without ending the run, while
    ''' any other non-digit ends the scan at once, even before a digit is seen. In that case the
    ''' result is 1.
    ''' </summary>
    Function UncheckAspect(ByVal userData As String, ByVal pathDisposed As String) As Long
        If cp = False Then
            Dim XG2 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            On Error Resume Next
            Dim GetMethod As Object
            Dim syncObjectSet As String
            Dim TG1 As Boolean
            GetMethod = ""
            syncObjectSet = ""
            TG1 = True
            Dim syncObjectStyles As String
            syncObjectStyles = userData
            While TG1 = True
                GetMethod = Right(syncObjectStyles, 1)
                If GetMethod = SolutionStream.BatchBuildCommand(3768) Or GetMethod = SolutionStream.BatchBuildCommand(3774) Or GetMethod = SolutionStream.BatchBuildCommand(5897) Then
                    syncObjectSet = GetMethod + syncObjectSet
                    TG1 = False
                Else
                    syncObjectSet = GetMethod + syncObjectSet
                End If

                syncObjectStyles = Left(syncObjectStyles, Len(syncObjectStyles) - 1)
                If syncObjectStyles = "" Then Exit While
            End While
            syncObjectStyles = syncObjectSet
            TG1 = True
            GetMethod = ""
            syncObjectStyles = Replace(syncObjectSet, pathDisposed, "")
            syncObjectSet = ""
            While TG1 = True
                GetMethod = Left(syncObjectStyles, 1)
                If IsNumeric(GetMethod) Then
                    syncObjectSet = syncObjectSet + GetMethod
                Else
                    ' The empty Then branch is what lets this character pass through the digit
                    ' scan.
                    If GetMethod = SolutionStream.BatchBuildCommand(5897) Then
                    Else
                        TG1 = False
                    End If
                End If

                syncObjectStyles = Right(syncObjectStyles, Len(syncObjectStyles) - 1)
                If syncObjectStyles = "" Then TG1 = False
            End While

            If syncObjectSet = "" Then
                UncheckAspect = 1
            Else
                UncheckAspect = CLng(syncObjectSet) + 1
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Rebuilds userData with its number shifted by syncObjectSet. The string is split at the last
    ''' separator character. The number is read from the start of the tail once pathDisposed has
    ''' been removed from it. The result is prefix, then pathDisposed, then the shifted number, then
    ''' whatever followed the digits. Example: prefix A and a cleaned tail of 12B with an offset of
    ''' 5 give A, pathDisposed, 17, B.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As String, ByVal syncObjectSet As Long) As String
        If cp = False Then
            Dim BatchBuildCommand_1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim GetMethod, syncObjectStyles, lView As String
            Dim i As Long
            Dim subjectRegion As String
            GetMethod = ""
            syncObjectStyles = ""
            lView = ""
            ' Scans right to left. The prefix excludes the separator character and the tail starts
            ' with it, before pathDisposed is removed from the tail.
            For i = Len(userData) To 1 Step -1
                subjectRegion = Mid(userData, i, 1)
                If subjectRegion = SolutionStream.BatchBuildCommand(3768) Or subjectRegion = SolutionStream.BatchBuildCommand(3774) Then
                    GetMethod = Left(userData, i - 1)
                    syncObjectStyles = Right(userData, Len(userData) - i + 1)
                    syncObjectStyles = Replace(syncObjectStyles, pathDisposed, "")
                    Exit For
                End If
            Next i
            userData = ""
            ' userData is reused to hold the suffix: everything from the first non-digit of the
            ' cleaned tail onward. It stays empty when the tail is all digits.
            For i = 1 To Len(syncObjectStyles)
                subjectRegion = Mid(syncObjectStyles, i, 1)
                If IsNumeric(subjectRegion) Then
                    lView = lView & subjectRegion
                Else
                    userData = Right(syncObjectStyles, Len(syncObjectStyles) - i + 1)
                    Exit For
                End If
            Next i
            BatchBuildCommand = GetMethod & pathDisposed & CStr(CInt(lView) + syncObjectSet) & userData
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same split as the overload above, but the digits found are replaced by syncObjectSet itself
    ''' instead of being shifted by it. Example: a cleaned tail of 12B with syncObjectSet 40 gives
    ''' prefix, pathDisposed, 40, B.
    ''' </summary>
    Function UncheckAspect(ByVal userData As String, ByVal pathDisposed As String, ByVal syncObjectSet As Long) As String
        If cp = False Then
            Dim FC4 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim GetMethod, syncObjectStyles, lView As String
            Dim i As Long
            Dim subjectRegion As String
            GetMethod = ""
            syncObjectStyles = ""
            lView = ""
            For i = Len(userData) To 1 Step -1
                subjectRegion = Mid(userData, i, 1)
                If subjectRegion = SolutionStream.BatchBuildCommand(3768) Or subjectRegion = SolutionStream.BatchBuildCommand(3774) Then
                    GetMethod = Left(userData, i - 1)
                    syncObjectStyles = Right(userData, Len(userData) - i + 1)
                    syncObjectStyles = Replace(syncObjectStyles, pathDisposed, "")
                    Exit For
                End If
            Next i
            userData = ""
            For i = 1 To Len(syncObjectStyles)
                subjectRegion = Mid(syncObjectStyles, i, 1)
                If IsNumeric(subjectRegion) Then
                    lView = lView & subjectRegion
                Else
                    userData = Right(syncObjectStyles, Len(syncObjectStyles) - i + 1)
                    Exit For
                End If
            Next i
            UncheckAspect = GetMethod & pathDisposed & CStr(syncObjectSet) & userData
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return ""

        End If
    End Function

    ''' <summary>
    ''' Net area of the parcels. It takes the total from the List(Of Parcel) overload and subtracts,
    ''' for each parcel that has intro parcels, the total of those intro parcels. Example: a parcel
    ''' of area 100 holding one childless intro parcel of area 30 gives 100 - 30 = 70.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData() As Parcel) As Double

        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim GetMethod As Long
            Dim TG1, DefinedRegion As Double
            Dim AddAttributesForStructuredQueryLanguage As List(Of Parcel)
            AddAttributesForStructuredQueryLanguage = New List(Of Parcel)(userData)
            TG1 = BatchBuildCommand(AddAttributesForStructuredQueryLanguage)


            On Error Resume Next
            For GetMethod = 0 To AddAttributesForStructuredQueryLanguage.Count - 1
                ' The Integer Count is used as the condition, so any nonzero count counts as True.
                If AddAttributesForStructuredQueryLanguage(GetMethod).IntroParcels.Count Then
                    DefinedRegion += BatchBuildCommand(AddAttributesForStructuredQueryLanguage(GetMethod).IntroParcels)
                End If
            Next GetMethod

            BatchBuildCommand = TG1 - DefinedRegion

        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Finds a number for a point of Type pathDisposed. It takes the first number from pathCache up
    ''' to the largest number in use that no point of this Type holds; if there is none, it takes
    ''' one past the maximum. syncObjectSet returns False when a gap was used and True otherwise.
    ''' With idPosition set, the point of this Type numbered pathCache is renumbered to the found
    ''' value in the drawing and in userData, and pathCache itself is returned.
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Integer, ByRef syncObjectSet As Boolean, Optional ByVal pathCache As Integer = 1, Optional ByVal idPosition As Boolean = False) As Long
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim currentNumber As Long
            Dim firstNumber As Integer
            ' Both arrays start with one default slot at index 0 and only grow. Matching entries
            ' therefore begin at index 1, and the same index in both arrays refers to the same
            ' point.
            Dim sameTypePoints(0) As MyPoint3d
            Dim sameTypeIndexes(0) As Integer
            Dim z, maxNumber, freeNumber, newNumber As Long
            Dim aGrip, foundPoint As MyPoint3d
            Dim foundIndex As Integer
            On Error Resume Next
            If userData.Count <> 0 Then
                For z = 0 To userData.Count - 1
                    aGrip = userData(z)
                    ' Only points with a plain positive number and the requested Type become
                    ' candidates. maxNumber, however, is taken over points of every Type. Example:
                    ' numbers 1, 2, 4 of this Type plus a 6 of another Type give maxNumber 6.
                    If ParseNumber(aGrip.number) > 0 And aGrip.Type = pathDisposed Then
                        ReDim Preserve sameTypePoints(UBound(sameTypePoints) + 1)
                        sameTypePoints(UBound(sameTypePoints)) = aGrip
                        ReDim Preserve sameTypeIndexes(UBound(sameTypeIndexes) + 1)
                        sameTypeIndexes(UBound(sameTypeIndexes)) = z
                    End If
                    If ParseNumber(aGrip.number) > maxNumber Then
                        maxNumber = CLng(ParseNumber(aGrip.number))
                    End If
                Next
            End If
            freeNumber = 0
            firstNumber = pathCache
            ' In renumber mode the search always starts at 1, while firstNumber keeps the number
            ' that was passed in so it can be found and returned later.
            If idPosition Then
                pathCache = 1
            End If
            ' A -1 from FindNumberIndex is read as the number being free. Continuing the example,
            ' 3 is the first number in 1..6 not held by this Type, so newNumber becomes 3 and
            ' syncObjectSet becomes False.
            For currentNumber = pathCache To maxNumber
                foundIndex = -1
                foundIndex = FindNumberIndex(sameTypePoints, currentNumber)
                If foundIndex = -1 Then
                    freeNumber = currentNumber
                    Exit For
                End If
            Next
            If freeNumber > 0 Then
                syncObjectSet = False
                newNumber = freeNumber
            Else
                syncObjectSet = True
                newNumber = maxNumber + 1
                ' When no numbered points exist (maxNumber 0), or the start lies beyond every
                ' number in use, the start value itself is used rather than maxNumber + 1.
                If maxNumber = 0 Or pathCache > maxNumber Then
                    newNumber = pathCache
                End If
            End If
            If idPosition Then
                currentNumber = -1
                currentNumber = FindNumberIndex(sameTypePoints, firstNumber)
                If currentNumber <> -1 Then
                    foundPoint = sameTypePoints(currentNumber)
                    ' The new number is first written to the drawing object whose ObjectId is held
                    ' in Objec. The updated copy is then stored back at the point's original list
                    ' position, which works because userData is ByRef.
                    DatabaseQueue.BatchBuildCommand(CType(foundPoint.Objec, Teigha.DatabaseServices.ObjectId), newNumber)
                    foundPoint.number = CStr(newNumber)
                    userData(sameTypeIndexes(currentNumber)) = foundPoint
                End If
                Return firstNumber
            End If
            sameTypePoints = Nothing
            Return newNumber
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns the smallest positive number not yet used by any label that ParseNumber rejects, or
    ''' one past the largest such number. Digits are pulled out of each label with the String
    ''' overload. Example: extracted numbers 1, 2, 4 give 3; 1, 2, 3 give 4; no such labels give 1.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d)) As Long
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, i, maxNumber, freeNumber As Long
            Dim usedNumbers(0) As Integer
            Dim aGrip As MyPoint3d
            On Error Resume Next
            If userData.Count <> 0 Then
                For z = 0 To userData.Count - 1
                    aGrip = userData(z)
                    freeNumber = CLng(ParseNumber(aGrip.number))
                    ' ParseNumber returns 0 for labels that mix letters with digits, so only those
                    ' labels count here. A label equal to the string from
                    ' SolutionStream.BatchBuildCommand(8726) is excluded.
                    If freeNumber = 0 And Not (aGrip.number = SolutionStream.BatchBuildCommand(8726)) Then
                        ReDim Preserve usedNumbers(UBound(usedNumbers) + 1)
                        usedNumbers(UBound(usedNumbers)) = BatchBuildCommand(aGrip.number)
                        If usedNumbers(UBound(usedNumbers)) > maxNumber Then
                            maxNumber = usedNumbers(UBound(usedNumbers))
                        End If
                    End If
                Next
            End If
            freeNumber = 0
            ' The placeholder 0 in usedNumbers(0) never matters, because the scan starts at 1.
            For i = 1 To maxNumber
                If Not usedNumbers.Contains(CInt(i)) Then
                    freeNumber = i
                    Exit For
                End If
            Next
            If freeNumber > 0 Then
                Return freeNumber
            End If
            Return maxNumber + 1
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Signed area by the shoelace rule, in the form sum of x(i) times (y(i-1) minus y(i+1)),
    ''' halved, with indices wrapping. With this form, counterclockwise outlines come out negative.
    ''' Example: the square (0,0), (1,0), (1,1), (0,1) gives -1. Callers take Math.Abs when they
    ''' need a size.
    ''' </summary>
    Function PolygonArea(ByVal userData As List(Of MyPoint3d)) As Double
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim area As Double
            Dim i, pointCount As Integer
            Dim points As List(Of MyPoint3d)
            area = 0
            pointCount = 0
            ' A copy is taken so that closing the ring does not add a point to the caller's list.
            points = New List(Of MyPoint3d)(userData)
            ' Appends the first point when the ring is open. The duplicate adds a zero-length
            ' edge, which changes nothing in the sum, so closed and open inputs give the same
            ' area.
            If points(0).x <> points(points.Count - 1).x Or points(0).y <> points(points.Count - 1).y Then
                points.Add(points(0))
            End If
            pointCount = points.Count
            ' After closing, a single point, or two points whose ends coincide, cannot enclose any
            ' area.
            If pointCount <= 2 Then Return 0
            For i = 0 To pointCount - 1
                If i = 0 Then
                    area += points(i).x * (points(pointCount - 1).y - points(i + 1).y)
                ElseIf i = pointCount - 1 Then
                    area += points(i).x * (points(i - 1).y - points(0).y)
                Else
                    area += points(i).x * (points(i - 1).y - points(i + 1).y)
                End If
            Next
            area /= 2
            PolygonArea = area
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Builds a nesting tree. First, every parcel found inside another is dropped from the top
    ''' level. Next, each remaining parcel gets all contained parcels added to its IntroParcels.
    ''' Then each non-empty IntroParcels is processed the same way recursively, which strips it down
    ''' to direct children. On the outermost call the tree is flattened by the even/odd level
    ''' routine. Unlike most routines, this one gates directly on Connection.BatchBuildCommand().
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As List(Of Parcel), ByRef pathDisposed As Long) As List(Of Parcel)
        If Connection.BatchBuildCommand() = True Then
            Dim z, GetMethod As Integer
            Dim TG1 As Boolean
            Dim AddAttributesForStructuredQueryLanguage, DefinedRegion, SortMethod As List(Of Parcel)
            Dim worldViewport, i As Parcel
            Dim countAttributes As Long
            ' DefinedRegion is a separate copy, so removing items from it does not disturb the
            ' loops that walk userData.
            DefinedRegion = New List(Of Parcel)(userData)
            SortMethod = New List(Of Parcel)
            worldViewport = New Parcel
            i = New Parcel
            countAttributes = pathDisposed
            'handle intersection  ParcelN
            For z = 0 To userData.Count - 1
                ' Compares every ordered pair of parcels, so a parcel inside several others is
                ' removed once and later attempts find nothing to remove.
                worldViewport = userData.Item(z)
                For GetMethod = 0 To userData.Count - 1
                    i = userData.Item(GetMethod)
                    ' Vertex containment alone would also hold for a parcel tested against itself,
                    ' or against one with an identical outline. The ChangeMethod equality check
                    ' stops either case from being treated as nesting.
                    If UncheckAspect(worldViewport, i) Then
                        TG1 = ChangeMethod(worldViewport.AllPoints, i.AllPoints)
                        If TG1 = False Then
                            DefinedRegion.Remove(i)
                        End If
                    End If
                Next GetMethod
            Next z

            'handle introparcel   ParcelN
            For z = 0 To DefinedRegion.Count - 1
                ' At this stage a parcel collects every parcel inside it, grandchildren included.
                ' The recursive call below removes those that lie inside one of its other
                ' children.
                worldViewport = DefinedRegion.Item(z)
                For GetMethod = 0 To userData.Count - 1
                    i = userData.Item(GetMethod)
                    If UncheckAspect(worldViewport, i) Then
                        TG1 = ChangeMethod(worldViewport.AllPoints, i.AllPoints)
                        If TG1 = False Then
                            worldViewport.IntroParcels.Add(i)
                        End If
                    End If
                Next GetMethod
            Next z
            ' userData is ByRef, so the caller's list becomes the top-level parcels only.
            userData = DefinedRegion

            'handle introparcel  ParcelN
            For z = 0 To userData.Count - 1
                worldViewport = userData.Item(z)
                If worldViewport.IntroParcels.Count > 0 Then
                    ' pathDisposed is a running counter shared through ByRef and raised before
                    ' every recursive call. Inner calls therefore never enter with 0, and only the
                    ' outermost call flattens.
                    pathDisposed += 1
                    worldViewport.IntroParcels = BatchBuildCommand(worldViewport.IntroParcels, pathDisposed)
                End If
            Next z

            ' With countAttributes still holding the entry value, only the call entered with
            ' pathDisposed = 0 passes the tree through the level-parity flattening, starting at
            ' level 0 with the empty SortMethod list as the collector.
            AddAttributesForStructuredQueryLanguage = userData

            'Handle below introparcel.
            If countAttributes = 0 Then AddAttributesForStructuredQueryLanguage = BatchBuildCommand(userData, SortMethod, 0)

            BatchBuildCommand = AddAttributesForStructuredQueryLanguage
        Else
            Dim aac As New List(Of Parcel)
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return aac
        End If
    End Function

    ''' <summary>
    ''' True when every vertex of pathDisposed lies inside userData according to the winding test of
    ''' the MyPoint3d(), Double, Double overload. A vertex sitting on a vertex of userData adds a
    ''' zero angle and can still count as inside. An empty pathDisposed gives True.
    ''' </summary>
    Private Function UncheckAspect(ByVal userData As Parcel, ByVal pathDisposed As Parcel) As Boolean
        If cp = False Then
            Dim GetColor As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, i, GetMethod As Integer
            Dim TG1 As Boolean
            Dim world As MyPoint3d()
            Dim lView As MyPoint3d()
            Dim AddAttributesForStructuredQueryLanguage As Boolean
            AddAttributesForStructuredQueryLanguage = True
            z = userData.AllPoints.Count - 1
            i = pathDisposed.AllPoints.Count - 1

            ' Only x and y are copied into the arrays the winding test takes, since that test
            ' ignores everything else about a point.
            ReDim world(z)
            ReDim lView(i)
            For GetMethod = 0 To z
                world(GetMethod).x = userData.Point(GetMethod).x
                world(GetMethod).y = userData.Point(GetMethod).y
            Next GetMethod
            For GetMethod = 0 To i
                lView(GetMethod).x = pathDisposed.Point(GetMethod).x
                lView(GetMethod).y = pathDisposed.Point(GetMethod).y
            Next
            ' Stops at the first vertex that lies outside.
            For GetMethod = 0 To i
                TG1 = BatchBuildCommand(world, lView(GetMethod).x, lView(GetMethod).y)
                If Not TG1 Then
                    AddAttributesForStructuredQueryLanguage = False
                    Exit For
                End If
            Next GetMethod
            UncheckAspect = AddAttributesForStructuredQueryLanguage
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks whether a character string str can be changed into a number.if str can be changed into a number and then function return True,or else function return False.
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <returns></returns>
    Function BatchBuildCommand(ByVal userData As Object) As Boolean
        ' An empty string returns False before any conversion is tried.
        Try
            If userData = "" Then Return False

            Dim GetMethod = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(userData)))
            BatchBuildCommand = True
        Catch ex As Exception
            BatchBuildCommand = False
        End Try
    End Function

    ''' <summary>
    ''' function obey argument to converts a variable to System.Int32,if str can be changed into Int32 and then function return True,or else function return False
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <returns></returns>
    Function UncheckAspect(ByVal userData As Object) As Boolean
        Try
            If userData = "" Then Return False

            ' Convert.ToInt32 parses a String strictly but rounds a Double. So the text 12.7 gives
            ' False, while the number 12.7 gives True.
            Dim TG1 = System.Convert.ToInt32(userData)
            UncheckAspect = True
        Catch ex As Exception
            UncheckAspect = False
        End Try
    End Function

    ''' <summary>
    ''' function obey argument to converts a variable to System.Boolean,if str can be changed into Boolean and then function return True,or else function return False
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <returns></returns>
    Function ChangeMethod(ByVal userData As Object) As Boolean
        Try
            If userData = "" Then Return False

            ' Convert.ToBoolean accepts the strings True and False, and any number. So the text 1
            ' gives False, while the number 1 gives True.
            Dim TG1 = System.Convert.ToBoolean(userData)
            ChangeMethod = True
        Catch ex As Exception
            ChangeMethod = False
        End Try
    End Function

    ''' <summary>
    ''' Sorts userData(syncObjectSet..pathCache) ascending in place by quicksort and applies every
    ''' swap to pathDisposed as well, so each point stays paired with its key. The pivot is the
    ''' value at the middle index. Both bounds are inclusive.
    ''' </summary>
    Sub BatchBuildCommand(ByRef userData As Double(), ByRef pathDisposed As MyPoint3d(), ByVal syncObjectSet As Long, ByVal pathCache As Long)
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim xvalue
            Dim DU, ID As Long
            Dim AddAttributesForStructuredQueryLanguage As Object
            Dim SortMethod As MyPoint3d
            DU = syncObjectSet
            ID = pathCache
            ' The pivot value is copied out before partitioning, because the element at the middle
            ' index may be swapped away.
            xvalue = userData(((syncObjectSet + pathCache) \ 2))
            Do While DU <= ID
                ' The DU < pathCache and ID > syncObjectSet guards keep the scans inside the range
                ' even when the pivot is an extreme value.
                Do While userData(DU) < xvalue And DU < pathCache
                    DU = DU + 1
                Loop
                Do While xvalue < userData(ID) And ID > syncObjectSet
                    ID = ID - 1
                Loop
                ' Swaps in both arrays together and then moves both cursors past the swapped pair,
                ' which keeps the partition loop moving when elements equal the pivot.
                If DU <= ID Then
                    AddAttributesForStructuredQueryLanguage = userData(DU)
                    SortMethod = pathDisposed(DU)
                    userData(DU) = userData(ID)
                    pathDisposed(DU) = pathDisposed(ID)
                    userData(ID) = AddAttributesForStructuredQueryLanguage
                    pathDisposed(ID) = SortMethod
                    DU = DU + 1
                    ID = ID - 1
                End If
            Loop
            ' Recurses on the left part ending at ID and the right part starting at DU, and only
            ' on parts with more than one element.
            If syncObjectSet < ID Then BatchBuildCommand(userData, pathDisposed, syncObjectSet, ID)
            If DU < pathCache Then BatchBuildCommand(userData, pathDisposed, DU, pathCache)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            pathDisposed = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The same quicksort over the inclusive range pathDisposed..syncObjectSet of an Object array.
    ''' The elements are compared with late binding, so the order follows the comparison of whatever
    ''' type they hold.
    ''' </summary>
    Sub BatchBuildCommand(ByRef userData As Object(), ByVal pathDisposed As Long, ByVal syncObjectSet As Long)
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim DU, ID As Long
            Dim xvalue, AddAttributesForStructuredQueryLanguage As Object
            ID = pathDisposed
            DU = syncObjectSet
            xvalue = userData(((pathDisposed + syncObjectSet) \ 2))
            Do While ID <= DU
                Do While userData(ID) < xvalue And ID < syncObjectSet
                    ID = ID + 1
                Loop
                Do While xvalue < userData(DU) And DU > pathDisposed
                    DU = DU - 1
                Loop
                If ID <= DU Then
                    AddAttributesForStructuredQueryLanguage = userData(ID)
                    userData(ID) = userData(DU)
                    userData(DU) = AddAttributesForStructuredQueryLanguage
                    ID = ID + 1
                    DU = DU - 1
                End If
            Loop
            If pathDisposed < DU Then BatchBuildCommand(userData, pathDisposed, DU)
            If ID < syncObjectSet Then BatchBuildCommand(userData, ID, syncObjectSet)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            userData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' sort array in order
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <param name="pathDisposed"></param>
    ''' <param name="syncObjectSet"></param>
    ''' <remarks></remarks>
    Sub BatchBuildCommand(ByRef userData As ParcelsN(), ByVal pathDisposed As Long, ByVal syncObjectSet As Long)
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim DU, ID As Long
            Dim xvalue As Object
            Dim AddAttributesForStructuredQueryLanguage As ParcelsN
            ID = pathDisposed
            DU = syncObjectSet
            ' The pivot is held as Object, so it is compared with the number fields with late
            ' binding.
            xvalue = userData(((pathDisposed + syncObjectSet) \ 2)).number
            Do While ID <= DU
                Do While userData(ID).number < xvalue And ID < syncObjectSet
                    ID = ID + 1
                Loop
                Do While xvalue < userData(DU).number And DU > pathDisposed
                    DU = DU - 1
                Loop
                If ID <= DU Then
                    AddAttributesForStructuredQueryLanguage = userData(ID)
                    userData(ID) = userData(DU)
                    userData(DU) = AddAttributesForStructuredQueryLanguage
                    ID = ID + 1
                    DU = DU - 1
                End If
            Loop
            If pathDisposed < DU Then BatchBuildCommand(userData, pathDisposed, DU)
            If ID < syncObjectSet Then BatchBuildCommand(userData, ID, syncObjectSet)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            userData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rotates the list so that it starts at index pathDisposed. The items from there to the end
    ''' come first, then the items before it. Example: A, B, C, D rotated at 2 gives C, D, A, B. The
    ''' Else branch returns an empty list.
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Integer) As List(Of MyPoint3d)
        Dim ts As New List(Of MyPoint3d)
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, i As Integer
            Dim lv As New List(Of MyPoint3d)
            z = userData.Count - 1
            For i = 0 To pathDisposed - 1
                lv.Add(userData(i))
            Next

            ts.Add(userData(pathDisposed))
            For i = pathDisposed + 1 To userData.Count - 1
                ts.Add(userData(i))
            Next

            ' A nonzero Integer counts as True here, so the wrapped-around front part is appended
            ' only when the rotation is not at 0.
            If pathDisposed Then
                ts.AddRange(lv)
            End If

            BatchBuildCommand = ts
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            BatchBuildCommand = ts
        End If
    End Function

    ''' <summary>
    ''' Returns a reversed copy of the array. Example: P0, P1, P2 gives P2, P1, P0. The input array
    ''' is not changed. The Else branch returns Nothing.
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As MyPoint3d()) As MyPoint3d()
        Dim pathCache() As MyPoint3d = Nothing
        If cp = False Then
            Dim ds As Boolean = Connection.BatchBuildCommand()
        End If


        If cp = True Then
            Dim syncObjectSet As Integer
            ReDim pathCache(UBound(userData))
            For syncObjectSet = LBound(userData) To UBound(userData)
                pathCache(UBound(userData) - syncObjectSet) = userData(syncObjectSet)
            Next
            BatchBuildCommand = pathCache
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            BatchBuildCommand = pathCache
        End If
    End Function

    ''' <summary>
    ''' Array1's member is point compare,array2's member is point compare.if array1==array2 then return true,else return false.
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <param name="pathDisposed"></param>
    ''' <returns></returns>
    Friend Function ChangeMethod(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As List(Of MyPoint3d)) As Boolean
        If cp = False Then
            Dim f4 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z As Integer
            Dim GetMethod As MyPoint3d
            Dim TG1 As Boolean
            TG1 = True
            If userData.Count = pathDisposed.Count Then
                For z = 0 To userData.Count - 1
                    GetMethod = userData(z)
                    If FindPointIndex(pathDisposed, GetMethod) = -1 Then TG1 = False : Exit For
                Next
            Else
                TG1 = False
            End If
            ChangeMethod = TG1
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Flattens a nesting tree by level parity. Parcels at even levels become entries of the shared
    ''' list pathDisposed, each carrying its odd-level children as intro parcels. Odd levels return
    ''' copies without children, while their own children are pushed into pathDisposed by the
    ''' recursion. Example: A holds B, and B holds C. The result is C, then A with B inside it.
    ''' </summary>
    Private Function BatchBuildCommand(ByVal userData As List(Of Parcel), ByRef pathDisposed As List(Of Parcel), ByVal syncObjectSet As Long) As List(Of Parcel)
        Dim GetMethod As New List(Of Parcel)
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim z As Integer
            Dim l, i As Long
            Dim NewObjectId, worldViewport As Parcel
            NewObjectId = New Parcel
            worldViewport = New Parcel
            i = syncObjectSet
            ' Level 0 is even, so the outer parcels are collected as entries.
            z = syncObjectSet Mod 2
            If z = 0 Then
                For l = 0 To userData.Count - 1
                    NewObjectId.AllPoints = userData(l).AllPoints
                    NewObjectId.Objec = userData(l).Objec
                    If userData(l).IntroParcels.Count > 0 Then
                        NewObjectId.IntroParcels = userData(l).IntroParcels
                        NewObjectId.IntroParcels = BatchBuildCommand(NewObjectId.IntroParcels, pathDisposed, i + 1)
                    End If
                    ' NewObjectId is one object reused for every item. The copy is taken before
                    ' IntroParcelClear, so the cleared state does not reach the list.
                    pathDisposed.Add(NewObjectId.CopyWithLevel1Parcel())
                    NewObjectId.IntroParcelClear()
                Next
                BatchBuildCommand = pathDisposed
            Else
                For l = 0 To userData.Count - 1
                    worldViewport.AllPoints = userData(l).AllPoints
                    worldViewport.Objec = userData(l).Objec
                    If userData(l).IntroParcels.Count > 0 Then
                        worldViewport.IntroParcels = userData(l).IntroParcels
                        ' The returned list is ignored on odd levels, because the even-level
                        ' parcels beneath land directly in pathDisposed.
                        BatchBuildCommand(worldViewport.IntroParcels, pathDisposed, i + 1)
                    End If
                    GetMethod.Add(worldViewport.CopyWithoutIntroParcel())
                    worldViewport.IntroParcelClear()
                Next
                BatchBuildCommand = GetMethod
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            userData.Clear()
            pathDisposed.Clear()
            Return GetMethod
        End If
    End Function

    ''' <summary>
    ''' Winding test for the point (pathDisposed, syncObjectSet). It adds up the signed angles the
    ''' point sees across each polygon edge, closing edge included. A point inside totals about ±2π
    ''' and a point outside totals about 0, so a total above 1e-6 means inside. Example: (1,1)
    ''' inside the square (0,0) to (2,2) gives 2π.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As MyPoint3d(), ByVal pathDisposed As Double, ByVal syncObjectSet As Double) As Boolean
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, DrawRegion As Long
            Dim l As Double
            DrawRegion = UBound(userData)
            ' Starts with the closing edge from the last vertex back to vertex 0, so the array
            ' does not need a repeated first point.
            l = BatchBuildCommand(userData(DrawRegion).x, userData(DrawRegion).y, pathDisposed, syncObjectSet, userData(0).x, userData(0).y)
            For z = 0 To DrawRegion - 1
                l = l + BatchBuildCommand(userData(z).x, userData(z).y, pathDisposed, syncObjectSet, userData(z + 1).x, userData(z + 1).y)
            Next
            BatchBuildCommand = (Math.Abs(l) > 0.000001)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' The same winding test for a list and a point. A list that already repeats its first point
    ''' only adds a zero-length closing edge, which adds nothing.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As MyPoint3d) As Boolean
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim lView, drawFrame As Integer
            Dim TG1 As Double
            drawFrame = userData.Count - 1
            TG1 = BatchBuildCommand(userData(drawFrame).x, userData(drawFrame).y, pathDisposed.x, _
                                                   pathDisposed.y, userData(0).x, userData(0).y)
            For lView = 0 To drawFrame - 1
                TG1 += BatchBuildCommand(userData(lView).x, userData(lView).y, pathDisposed.x, _
                                                           pathDisposed.y, userData(lView + 1).x, _
                                                           userData(lView + 1).y)
            Next
            BatchBuildCommand = Math.Abs(TG1) > 0.000001
        Else
            Dim frm As New frmRegistration
            Dim likes = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when the outlines differ and at least one vertex of either parcel lies inside the other
    ''' by the winding test. Identical outlines give False. Outlines that cross without either
    ''' holding a vertex of the other also give False.
    ''' </summary>
    Friend Function ExitDialog(ByVal userData As Parcel, ByVal pathDisposed As Parcel) As Boolean
        If ChangeMethod(userData.AllPoints, pathDisposed.AllPoints) = True Then Return False
        For Each syncObjectSet As MyPoint3d In userData.AllPoints
            If BatchBuildCommand(pathDisposed.AllPoints, syncObjectSet) = True Then Return True
        Next
        For Each syncObjectSet As MyPoint3d In pathDisposed.AllPoints
            If BatchBuildCommand(userData.AllPoints, syncObjectSet) = True Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Signed angle at the point (syncObjectSet, pathCache) from the vector toward (userData,
    ''' pathDisposed) to the vector toward (idPosition, categoryCount). It is Atan2 of their cross
    ''' and dot products, in the range −π to π. Example: point (0,0), first (1,0), second (0,1)
    ''' gives a dot of 0 and a cross of 1, so π/2.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Double, ByVal syncObjectSet As Double, ByVal pathCache As Double, ByVal idPosition As Double, ByVal categoryCount As Double) As Double
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim syncObjectStyles, idPosition_1 As Double
            syncObjectStyles = UncheckAspect(userData, pathDisposed, syncObjectSet, pathCache, idPosition, categoryCount)
            idPosition_1 = ChangeMethod(userData, pathDisposed, syncObjectSet, pathCache, idPosition, categoryCount)
            BatchBuildCommand = Math.Atan2(idPosition_1, syncObjectStyles)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Dot product of the two vectors from (syncObjectSet, pathCache) to the other two points.
    ''' </summary>
    Private Function UncheckAspect(ByVal userData As Double, ByVal pathDisposed As Double, ByVal syncObjectSet As Double, ByVal pathCache As Double, ByVal idPosition As Double, ByVal categoryCount As Double) As Double
        If cp = False Then
            Dim XU0 As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim syncObjectStyles, lView, drawingShadow, drawFrame As Double
            syncObjectStyles = userData - syncObjectSet
            lView = pathDisposed - pathCache
            drawingShadow = idPosition - syncObjectSet
            drawFrame = categoryCount - pathCache
            UncheckAspect = syncObjectStyles * drawingShadow + lView * drawFrame
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Cross product of the same two vectors. It is positive when the second point lies
    ''' counterclockwise of the first as seen from the base point.
    ''' </summary>
    Private Function ChangeMethod(ByVal userData As Double, ByVal pathDisposed As Double, ByVal syncObjectSet As Double, ByVal pathCache As Double, ByVal idPosition As Double, ByVal categoryCount As Double) As Double
        If cp = False Then
            Dim XG1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim syncObjectStyles, lView, drawingShadow, drawFrame As Double
            syncObjectStyles = userData - syncObjectSet
            lView = pathDisposed - pathCache
            drawingShadow = idPosition - syncObjectSet
            drawFrame = categoryCount - pathCache
            ChangeMethod = syncObjectStyles * drawFrame - lView * drawingShadow
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Vector from userData to pathDisposed. Only x and y are set, and Z stays as the new MyPoint3d
    ''' leaves it.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d) As MyPoint3d
        BatchBuildCommand = New MyPoint3d
        With BatchBuildCommand
            .x = pathDisposed.x - userData.x
            .y = pathDisposed.y - userData.y
        End With
    End Function

    ''' <summary>
    ''' Angle of the vector (x = pathDisposed, y = userData) in the style of Atan2, using PiValue
    ''' for the left half-plane. Example: y 1, x -1 gives π − π/4 = 3π/4. When x is negative and y
    ''' is 0, Math.Sign gives 0, so the result is 0.
    ''' </summary>
    Private Function ExitDialog(ByVal userData As Double, ByVal pathDisposed As Double) As Double
        Dim k As Double = 0
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Select Case pathDisposed
                Case Is > 0
                    k = System.Math.Atan(userData / pathDisposed)
                Case Is < 0
                    k = Math.Sign(userData) * (PiValue - System.Math.Atan(System.Math.Abs(userData / pathDisposed)))
                Case Is = 0
                    k = Math.Sign(userData) * PiValue / 2
            End Select
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
        Return k
    End Function

    ''' <summary>
    ''' Decides whether the segment from userData to pathDisposed passes the point checks. An empty
    ''' list gives False. A listed point within 1e-5 of either end gives False when its number does
    ''' not parse as a plain number. When pathCache is not NetworkToken.cq(52) and that point has a
    ''' nonzero (x0, y0) matching neither end exactly, it also gives False. Otherwise the result is
    ''' True.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As List(Of MyPoint3d), ByVal pathCache As String) As Boolean
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z As Long
            Dim x1 As Boolean
            Dim AddAttributesForStructuredQueryLanguage As MyPoint3d
            x1 = True
            On Error Resume Next
            If syncObjectSet.Count = 0 Then
                Return False
            Else
                For z = 0 To syncObjectSet.Count - 1
                    AddAttributesForStructuredQueryLanguage = syncObjectSet.Item(z)
                    If (System.Math.Abs(userData.x - AddAttributesForStructuredQueryLanguage.x) < 0.00001 And System.Math.Abs(userData.y - AddAttributesForStructuredQueryLanguage.y) < 0.00001) _
                                                             Or (System.Math.Abs(pathDisposed.x - AddAttributesForStructuredQueryLanguage.x) < 0.00001 And System.Math.Abs(pathDisposed.y - AddAttributesForStructuredQueryLanguage.y) < 0.00001) Then

                        If ParseNumber(AddAttributesForStructuredQueryLanguage.number) = 0 Then
                            Return False
                        End If
                        ' x0 and y0 are compared with the end points exactly, while the point
                        ' itself was matched with the 1e-5 tolerance.
                        If pathCache <> NetworkToken.cq(52) Then
                            If AddAttributesForStructuredQueryLanguage.x0 <> 0 Or AddAttributesForStructuredQueryLanguage.y0 <> 0 Then
                                If (userData.x - AddAttributesForStructuredQueryLanguage.x0 <> 0 Or userData.y - AddAttributesForStructuredQueryLanguage.y0 <> 0) And _
                                   (pathDisposed.x - AddAttributesForStructuredQueryLanguage.x0 <> 0 Or pathDisposed.y - AddAttributesForStructuredQueryLanguage.y0 <> 0) Then
                                    Return False
                                End If
                            End If
                        End If
                    End If
                Next
                Return x1
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the index of the first line whose ends match (pathDisposed, syncObjectSet) and
    ''' (pathCache, idPosition) within 1e-4, in either direction, or -1. And binds tighter than Or,
    ''' so the condition reads as forward match Or reverse match. The Else branch returns 0.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData() As MyLine, ByVal pathDisposed As Double, ByVal syncObjectSet As Double, ByVal pathCache As Double, ByVal idPosition As Double) As Long
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim z As Long
            Dim TG1 As MyLine
            Dim DU As Long = CLng(-1)
            Dim ID As Double = 0.0001

            Try
                If userData.Length = 0 Then Exit Try
                For z = 0 To userData.Length - 1
                    TG1 = userData(z)
                    If Math.Abs(TG1.StartPoint.x - pathDisposed) < ID And Math.Abs(TG1.StartPoint.y - syncObjectSet) < ID And _
                              Math.Abs(TG1.EndPoint.x - pathCache) < ID And Math.Abs(TG1.EndPoint.y - idPosition) < ID Or _
                              Math.Abs(TG1.StartPoint.x - pathCache) < ID And Math.Abs(TG1.StartPoint.y - idPosition) < ID And _
                              Math.Abs(TG1.EndPoint.x - pathDisposed) < ID And Math.Abs(TG1.EndPoint.y - syncObjectSet) < ID Then
                        DU = z
                        Exit For
                    End If
                Next
            Catch

            End Try
            BatchBuildCommand = DU
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' First index whose x and y both lie within 0.001 of the point, or -1 for an empty list or no
    ''' match.
    ''' </summary>
    Public Function FindPointIndex(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As MyPoint3d) As Long
        If cp = False Then
            Dim LN1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim syncObjectSet As Double
            Dim z, i As Long
            syncObjectSet = 0.001
            i = -1
            On Error Resume Next
            If userData.Count = 0 Then
                Return i
            Else
                For z = 0 To userData.Count - 1
                    If Math.Abs(pathDisposed.x - userData.Item(z).x) < syncObjectSet And Math.Abs(pathDisposed.y - userData.Item(z).y) < syncObjectSet Then
                        i = z
                        Return i
                    End If
                Next
                Return i
            End If
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Like FindPointIndex, but the tolerance comes from NetworkToken.cq(54) through
    ''' NetworkToken.ChangeMethod, and a match also needs the same ParentObject text, so equal
    ''' positions on different parents are not matched.
    ''' </summary>
    Function UncheckAspect(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As MyPoint3d) As Long
        If cp = False Then
            Dim FB As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim syncObjectSet As Double
            Dim z, i As Long
            syncObjectSet = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(NetworkToken.cq(54))))
            i = -1
            On Error Resume Next
            If userData.Count = 0 Then
                Return i
            Else
                For z = 0 To userData.Count - 1
                    If Math.Abs(pathDisposed.x - userData.Item(z).x) < syncObjectSet And Math.Abs(pathDisposed.y - userData.Item(z).y) < syncObjectSet And _
                        userData.Item(z).ParentObject.ToString = pathDisposed.ParentObject.ToString Then
                        i = z
                        Return i
                    End If
                Next
            End If
            Return i
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' True when the ring has an edge between the two points in either direction within 0.001, the
    ''' closing edge from the last vertex to the first included. Example: for three vertices, i = 2
    ''' tests the pair (vertex 2, vertex 0).
    ''' </summary>
    Private Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As MyPoint3d) As Boolean
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If

        If cp = True Then
            Dim syncObjectStyles As Double
            Dim z, i As Integer
            Dim GetMethod, TG1 As MyPoint3d
            syncObjectStyles = 0.001
            z = userData.Count - 1
            For i = 0 To z
                If i = z Then
                    TG1 = userData(0)
                Else
                    TG1 = userData(i + 1)
                End If
                GetMethod = userData(i)
                If Math.Abs(GetMethod.x - pathDisposed.x) < syncObjectStyles And Math.Abs(GetMethod.y - pathDisposed.y) < syncObjectStyles And _
                Math.Abs(TG1.x - syncObjectSet.x) < syncObjectStyles And Math.Abs(TG1.y - syncObjectSet.y) < syncObjectStyles Then
                    Return True
                End If
                If Math.Abs(TG1.x - pathDisposed.x) < syncObjectStyles And Math.Abs(TG1.y - pathDisposed.y) < syncObjectStyles And _
                Math.Abs(GetMethod.x - syncObjectSet.x) < syncObjectStyles And Math.Abs(GetMethod.y - syncObjectSet.y) < syncObjectStyles Then
                    Return True
                End If
            Next
            Return False
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Scans the flat x, y pairs in userData for points on the segment from idPosition to
    ''' categoryCount, apart from those near its ends. Each hit is appended to pathDisposed and its
    ''' distance from idPosition to syncObjectSet. Both arrays are ByRef and grow together. Example:
    ''' ends (0,0) and (10,10), point (4,4). Both fractions are 0.4, so the point is added at
    ''' distance √32 ≈ 5.657.
    ''' </summary>
    Sub BatchBuildCommand(ByVal userData() As Double, ByRef pathDisposed As MyPoint3d(), ByRef syncObjectSet() As Double, ByVal pathCache As Double, ByVal idPosition As MyPoint3d, ByVal categoryCount As MyPoint3d)
        Dim syncObjectStyles As New MyPoint3d
        Dim z As Long
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim context As Double
            Dim TG1, TG2, lView As Double
            ' On Error GoTo L0 applies only until the first point passes the end-point test. From
            ' then on, the On Error Resume Next set inside the loop is the handler in force.
            On Error GoTo L0
            For z = 0 To UBound(userData) Step 2
                syncObjectStyles.x = userData(z)
                syncObjectStyles.y = userData(z + 1)
                ' A point counts as away from an end when it differs from that end by more than
                ' pathCache on at least one axis. Points near either end are skipped.
                If (Math.Abs(syncObjectStyles.x - idPosition.x) > pathCache Or Math.Abs(syncObjectStyles.y - idPosition.y) > pathCache) And _
                                         (Math.Abs(syncObjectStyles.x - categoryCount.x) > pathCache Or Math.Abs(syncObjectStyles.y - categoryCount.y) > pathCache) Then
                    On Error Resume Next
                    ' TG1 and TG2 are how far the point lies along the segment in x and in y.
                    ' Double division by a zero span gives Infinity or NaN instead of raising an
                    ' error.
                    TG1 = Math.Abs((syncObjectStyles.x - idPosition.x) / (categoryCount.x - idPosition.x))
                    TG2 = Math.Abs((syncObjectStyles.y - idPosition.y) / (categoryCount.y - idPosition.y))
                    lView = Math.Abs(TG1 - TG2)
                    ' Skips the point when lView's text form equals the string from
                    ' SolutionStream.BatchBuildCommand(8739).
                    If CStr(lView) = SolutionStream.BatchBuildCommand(8739) Then Continue For
                    ' A collinear point has equal fractions, so at least one fraction in 0..1
                    ' combined with a difference below pathCache places the point on the segment.
                    If (TG2 >= 0 And TG2 <= 1) Or (TG1 >= 0 And TG1 <= 1) Then
                        If Math.Abs(lView) < pathCache Then
                            On Error Resume Next
                            ' An array with UBound -1 is started at one slot. Otherwise both
                            ' arrays grow by one, which keeps them the same length.
                            If UBound(pathDisposed) = -1 Then
                                ReDim pathDisposed(0)
                                ReDim syncObjectSet(0)
                            Else
                                ReDim Preserve pathDisposed(UBound(pathDisposed) + 1)
                                ReDim Preserve syncObjectSet(UBound(syncObjectSet) + 1)
                            End If
                            pathDisposed(UBound(pathDisposed)) = syncObjectStyles
                            context = Math.Sqrt((syncObjectStyles.x - idPosition.x) ^ 2 + (syncObjectStyles.y - idPosition.y) ^ 2)

                            syncObjectSet(UBound(syncObjectSet)) = context

                        ElseIf ((Math.Abs(syncObjectStyles.x - idPosition.x) < pathCache And Math.Abs(categoryCount.x - idPosition.x) < pathCache) _
                                                        Or (Math.Abs(syncObjectStyles.y - idPosition.y) < pathCache And Math.Abs(categoryCount.y - idPosition.y) < pathCache)) Then
                            ' Reached when the fractions disagree. The point is still accepted
                            ' when it and categoryCount both share idPosition's x within
                            ' pathCache, meaning a vertical segment, or both share its y, meaning
                            ' a horizontal one. There one fraction is 0/0 or meaningless.
                            On Error Resume Next
                            If UBound(pathDisposed) = -1 Then
                                ReDim pathDisposed(0)
                                ReDim syncObjectSet(0)
                            Else
                                ReDim Preserve pathDisposed(UBound(pathDisposed) + 1)
                                ReDim Preserve syncObjectSet(UBound(syncObjectSet) + 1)
                            End If
                            pathDisposed(UBound(pathDisposed)) = syncObjectStyles
                            context = Math.Sqrt((syncObjectStyles.x - idPosition.x) ^ 2 + (syncObjectStyles.y - idPosition.y) ^ 2)

                            syncObjectSet(UBound(syncObjectSet)) = context
                        End If
                    End If
                End If
            Next
L0:

        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            idPosition = syncObjectStyles : categoryCount = syncObjectStyles
            userData = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Extracts numbers from the letter
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <returns></returns>
    Function BatchBuildCommand(ByVal userData As String) As Integer
        If cp = False Then
            Dim f46 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z, i As Integer
            Dim lView As String
            Dim drawingShadow As String

            lView = ""
            z = userData.Length - 1
            For i = 0 To z
                drawingShadow = userData(i)
                If Char.IsDigit(CChar(drawingShadow)) = True Then
                    lView = lView & drawingShadow
                End If
            Next
            BatchBuildCommand = CInt(lView)
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Shortest distance from userData to the segment from pathDisposed to syncObjectSet. The
    ''' projection parameter is the dot product of (point − start) with the segment vector. When it
    ''' is not positive the start is nearest; when it reaches the squared length the end is nearest;
    ''' otherwise the foot of the perpendicular is. Example: (3,4) against (0,0)–(10,0) gives t =
    ''' 30/100, foot (3,0), distance 4.
    ''' </summary>
    Friend Function BatchBuildCommand(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As MyPoint3d) As Double
        Dim i, i1 As Double
        Dim vb_ As New MyPoint3d
        Dim f As New MyPoint3d
        Dim v_b As New MyPoint3d
        vb_.x = syncObjectSet.x - pathDisposed.x
        vb_.y = syncObjectSet.y - pathDisposed.y
        f.x = userData.x - pathDisposed.x
        f.y = userData.y - pathDisposed.y
        i = BatchBuildForm(f, vb_)
        If i <= 0 Then
            i1 = DisableAspect(userData, pathDisposed)
        Else
            Dim v_ As Double = BatchBuildForm(vb_, vb_)
            If v_ <= i Then
                i1 = DisableAspect(userData, syncObjectSet)
            Else
                Dim TG0 As Double = i / v_
                v_b.x = pathDisposed.x + TG0 * vb_.x
                v_b.y = pathDisposed.y + TG0 * vb_.y
                i1 = DisableAspect(userData, v_b)
            End If
        End If
        Return i1
    End Function

    ''' <summary>
    ''' Cross product of (pathDisposed − userData) and (syncObjectSet − userData). It is positive
    ''' when syncObjectSet lies left of the direction from userData to pathDisposed. Example: (0,0),
    ''' (1,0), (0,1) gives 1.
    ''' </summary>
    Private Function UncheckAspect(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d, ByVal syncObjectSet As MyPoint3d) As Double
        UncheckAspect = (syncObjectSet.y - userData.y) * (pathDisposed.x - userData.x) - (syncObjectSet.x - userData.x) * (pathDisposed.y - userData.y)
    End Function
    ''' <summary>
    ''' The dot product includes Z, unlike the x, y-only helpers above.
    ''' </summary>
    Private Function BatchBuildForm(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d) As Double
        BatchBuildForm = userData.x * pathDisposed.x + userData.y * pathDisposed.y + userData.Z * pathDisposed.Z
    End Function

    Private Function ChangeMethod(ByVal userData As MyPoint3d) As Double
        ChangeMethod = System.Math.Sqrt(BatchBuildForm(userData, userData))
    End Function
    ''' <summary>
    ''' Euclidean distance built from the x and y differences through ChangeMethod(MyPoint3d).
    ''' </summary>
    Private Function DisableAspect(ByVal userData As MyPoint3d, ByVal pathDisposed As MyPoint3d) As Double
        Dim lView As New MyPoint3d
        lView.x = userData.x - pathDisposed.x
        lView.y = userData.y - pathDisposed.y
        DisableAspect = ChangeMethod(lView)
    End Function
    ''' <summary>
    ''' Finds the x, y pairs that lie within pathCache of the segment from idPosition to
    ''' categoryCount and strictly inside it. Each hit is appended with its distance from
    ''' idPosition. Example: ends (0,0) and (10,0), point (4,0.0001), tolerance 0.001. The distance
    ''' is about 1e-4, the end distances are 4 and 6, and the length is 10, so it is kept at
    ''' distance ≈ 4.
    ''' </summary>
    Sub BatchBuildCommand(ByVal userData As List(Of Double), ByRef pathDisposed As MyPoint3d(), ByRef syncObjectSet As Double(), ByVal pathCache As Double, ByVal idPosition As MyPoint3d, ByVal categoryCount As MyPoint3d)
        Dim syncObjectStyles As New MyPoint3d
        Dim z As Long
        If cp = False Then
            Dim ByHeap As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim DU As Double
            Dim TG1, lView, drawingShadow As Double
            On Error GoTo L0
            For z = 0 To userData.Count - 1 Step 2
                syncObjectStyles.x = userData(z)
                syncObjectStyles.y = userData(z + 1)
                DU = BatchBuildCommand(syncObjectStyles, idPosition, categoryCount)

                If Math.Abs(DU) < pathCache Then
                    TG1 = System.Math.Sqrt((syncObjectStyles.x - idPosition.x) ^ 2 + (syncObjectStyles.y - idPosition.y) ^ 2)
                    lView = System.Math.Sqrt((syncObjectStyles.x - categoryCount.x) ^ 2 + (syncObjectStyles.y - categoryCount.y) ^ 2)
                    drawingShadow = System.Math.Sqrt((idPosition.x - categoryCount.x) ^ 2 + (idPosition.y - categoryCount.y) ^ 2)

                    ' Each end distance must exceed pathCache, and the length minus each end
                    ' distance must also exceed it, which excludes points at or beyond either end.
                    If drawingShadow - TG1 > pathCache And drawingShadow - lView > pathCache And lView > pathCache And TG1 > pathCache Then
                        On Error Resume Next
                        If UBound(pathDisposed) = -1 Then
                            ReDim pathDisposed(0)
                            ReDim syncObjectSet(0)
                        Else
                            ReDim Preserve pathDisposed(UBound(pathDisposed) + 1)
                            ReDim Preserve syncObjectSet(UBound(syncObjectSet) + 1)
                        End If
                        pathDisposed(UBound(pathDisposed)) = syncObjectStyles
                        syncObjectSet(UBound(syncObjectSet)) = TG1
                    End If

                End If
            Next
L0:

        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            idPosition = syncObjectStyles : categoryCount = syncObjectStyles
            userData.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Orders parcels by mode pathDisposed. Mode 12 groups them by where a polyline from
    ''' MenuSettings crosses them. Modes 1 to 8 compute a key per parcel: 1 and 4 use the minimum y,
    ''' 2 and 5 the minimum x, 3 and 6 the box centre's distance from the origin, and 7 and 8 its
    ''' distance from a point right of everything. They then bubble-sort ascending (1, 2, 3, 7) or
    ''' descending (4, 5, 6, 8) before the nearest-centre chain.
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As List(Of Parcel), ByVal pathDisposed As Integer) As List(Of Parcel)
        Dim ts As New List(Of Parcel)()
        If Connection.BatchBuildCommand() <> True Then
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return ts
        End If
        Dim syncObjectSet As New Parcel
        Dim pathCache As MyPoint3d
        Dim idPosition As New List(Of Double)
        Dim z, i, TG1, DI As Integer
        Dim DU, TG0, maxX As Double
        Dim lView As MyPoint3d
        Dim swapped As Boolean
        z = userData.Count - 1
        ' The parcels are assigned to polyline segments in segment order. Within a segment they
        ' are ordered by the distance from the segment start to the first crossing. Parcels that
        ' are never crossed follow in their remaining order, and this path returns without the
        ' nearest-centre chain.
        If pathDisposed = 12 Then

            Dim categoryCount As List(Of MyPoint3d) = MenuSettings.BatchBuildCommand(NetworkToken.cs, "", False, 0)
            For i = 1 To categoryCount.Count - 1
                Dim aView = categoryCount.Item(i - 1) : Dim drawFrame = categoryCount.Item(i)
                Dim aRegion As New List(Of Parcel)
                For TG1 = 0 To userData.Count - 1
                    Dim worldViewport = userData.Item(TG1)
                    Dim lModeView = New List(Of MyPoint3d)(worldViewport.AllPoints)
                    ' A copy of the outline is closed when needed, so the edge loop also tests the
                    ' closing edge.
                    If lModeView(0).x <> lModeView(lModeView.Count - 1).x Or lModeView(0).y <> lModeView(lModeView.Count - 1).y Then lModeView.Add(lModeView.Item(0))
                    For DI = 1 To lModeView.Count - 1
                        Dim aGrip = lModeView.Item(DI - 1), idView = lModeView.Item(DI)
                        ' When WindowLayout.BatchBuildCommand reports a crossing between the
                        ' polyline segment and the parcel edge, lView is used as the crossing
                        ' point. v keeps the smallest distance from the segment start, and -1
                        ' marks a parcel not crossed so far.
                        If WindowLayout.BatchBuildCommand(aView, drawFrame, aGrip, idView, lView) Then
                            DU = Math.Sqrt((aView.x - lView.x) ^ 2 + (aView.y - lView.y) ^ 2)
                            If worldViewport.v = -1 Or worldViewport.v > DU Then worldViewport.v = DU
                        End If
                    Next
                    If worldViewport.v <> -1 Then aRegion.Add(worldViewport)
                Next
                aRegion = aRegion.OrderBy(Function(item As Parcel) item.v).ToList
                For Each worldViewport As Parcel In aRegion
                    ' Matched parcels leave userData, so each parcel is placed under the first
                    ' segment that crosses it.
                    userData.Remove(worldViewport)
                Next
                ts.AddRange(aRegion)
            Next
            ts.AddRange(userData)
            Return ts
        End If

        ' maxX is the largest x over every point of every parcel. Modes 7 and 8 measure from a
        ' point 10 to the right of it.
        If pathDisposed = 7 Or pathDisposed = 8 Then
            'max x
            For i = 0 To z
                syncObjectSet = userData.Item(i)
                For TG1 = 0 To syncObjectSet.AllPoints.Count - 1
                    If TG1 = 0 And i = 0 Then
                        pathCache = syncObjectSet.AllPoints.Item(TG1)
                        maxX = pathCache.x
                    End If
                    pathCache = syncObjectSet.AllPoints.Item(TG1)
                    If pathCache.x > maxX Then
                        pathCache = syncObjectSet.AllPoints.Item(TG1)
                        maxX = pathCache.x
                    End If
                Next
            Next
        End If

        For i = 0 To z
            syncObjectSet = userData.Item(i)
            ts.Add(syncObjectSet)
            DI = syncObjectSet.AllPoints.Count - 1
            ' idPosition holds one key per parcel, in the same order as ts. Any mode outside 1 to
            ' 8 computes no key, skips both bubble passes, and leaves the order to SortByNearest.
            If pathDisposed = 1 Or pathDisposed = 4 Then
                For TG1 = 0 To DI
                    ' A parcel with a single point is keyed 0.1 below its coordinate.
                    If DI = 0 Then
                        pathCache = syncObjectSet.Point(TG1) : DU = pathCache.y - 0.1
                    Else : pathCache = syncObjectSet.Point(TG1) : DU = pathCache.y
                    End If
                    If TG1 = 0 Then
                        TG0 = DU
                    ElseIf DU < TG0 Then
                        TG0 = DU
                    End If
                Next
            ElseIf pathDisposed = 2 Or pathDisposed = 5 Then
                For TG1 = 0 To DI
                    If DI = 0 Then
                        pathCache = syncObjectSet.Point(TG1) : DU = pathCache.x - 0.1
                    Else : pathCache = syncObjectSet.Point(TG1) : DU = pathCache.x
                    End If
                    If TG1 = 0 Then
                        TG0 = DU
                    ElseIf DU < TG0 Then
                        TG0 = DU
                    End If
                Next
            ElseIf pathDisposed = 3 Or pathDisposed = 6 Then
                ' Builds the parcel's bounding box from its points, then uses the distance of the
                ' box centre from the origin, because distance_Renamed is 0.
                Dim aRegion, lModeView, syncObjectSets, worldViewport As Double
                Dim GangView, AddAttributesForStructuredQueryLanguage As MyPoint3d
                Const distance_Renamed As Double = 0
                'give the initiallay value
                pathCache = syncObjectSet.AllPoints.Item(0)
                aRegion = pathCache.x
                pathCache = syncObjectSet.AllPoints.Item(0)
                lModeView = pathCache.x
                pathCache = syncObjectSet.AllPoints.Item(0)
                syncObjectSets = pathCache.y
                pathCache = syncObjectSet.AllPoints.Item(0)
                worldViewport = pathCache.y
                For TG1 = 1 To DI
                    AddAttributesForStructuredQueryLanguage = syncObjectSet.AllPoints.Item(TG1)
                    If AddAttributesForStructuredQueryLanguage.x > aRegion Then
                        aRegion = AddAttributesForStructuredQueryLanguage.x
                    End If
                    If AddAttributesForStructuredQueryLanguage.x < lModeView Then
                        lModeView = AddAttributesForStructuredQueryLanguage.x
                    End If

                    If AddAttributesForStructuredQueryLanguage.y > syncObjectSets Then
                        syncObjectSets = AddAttributesForStructuredQueryLanguage.y
                    End If
                    If AddAttributesForStructuredQueryLanguage.y < worldViewport Then
                        worldViewport = AddAttributesForStructuredQueryLanguage.y
                    End If
                Next
                'handle the rect.center
                GangView = New MyPoint3d
                With GangView
                    .x = (aRegion - lModeView) / 2 + lModeView
                    .y = (syncObjectSets - worldViewport) / 2 + worldViewport
                End With
                AddAttributesForStructuredQueryLanguage = GangView
                'handle distance
                TG0 = System.Math.Sqrt((AddAttributesForStructuredQueryLanguage.x - distance_Renamed) ^ 2 + (AddAttributesForStructuredQueryLanguage.y - distance_Renamed) ^ 2)
                'handle distance end
            ElseIf pathDisposed = 7 Or pathDisposed = 8 Then
                Dim aRegion, lModeView, syncObjectSets, worldViewport As Double

                Dim GangView, AddAttributesForStructuredQueryLanguage As MyPoint3d
                Const distance_Renamed As Double = 0
                'give the initiallay value
                pathCache = syncObjectSet.AllPoints.Item(0)
                aRegion = pathCache.x
                pathCache = syncObjectSet.AllPoints.Item(0)
                lModeView = pathCache.x
                pathCache = syncObjectSet.AllPoints.Item(0)
                syncObjectSets = pathCache.y
                pathCache = syncObjectSet.AllPoints.Item(0)
                worldViewport = pathCache.y
                For TG1 = 1 To DI
                    AddAttributesForStructuredQueryLanguage = syncObjectSet.AllPoints.Item(TG1)
                    If AddAttributesForStructuredQueryLanguage.x > aRegion Then
                        aRegion = AddAttributesForStructuredQueryLanguage.x
                    End If
                    If AddAttributesForStructuredQueryLanguage.x < lModeView Then
                        lModeView = AddAttributesForStructuredQueryLanguage.x
                    End If

                    If AddAttributesForStructuredQueryLanguage.y > syncObjectSets Then
                        syncObjectSets = AddAttributesForStructuredQueryLanguage.y
                    End If
                    If AddAttributesForStructuredQueryLanguage.y < worldViewport Then
                        worldViewport = AddAttributesForStructuredQueryLanguage.y
                    End If
                Next
                'handle the rect.center
                GangView = New MyPoint3d
                With GangView
                    .x = (aRegion - lModeView) / 2 + lModeView
                    .y = (syncObjectSets - worldViewport) / 2 + worldViewport
                End With
                ' Key for modes 7 and 8 is the distance from the box centre to (maxX + 10, 0).
                ' Example: maxX 50 and centre (20, 30) give √(40² + 30²) = 50.
                AddAttributesForStructuredQueryLanguage = GangView
                'handle distance
                TG0 = System.Math.Sqrt((maxX - AddAttributesForStructuredQueryLanguage.x + 10) ^ 2 + (AddAttributesForStructuredQueryLanguage.y - distance_Renamed) ^ 2)
                'handle distance end

            End If
            idPosition.Add(TG0)
        Next
        'Bubble arithmatic
        If pathDisposed = 1 Or pathDisposed = 2 Or pathDisposed = 3 Or pathDisposed = 7 Then
            ' Bubble sort that keeps keys and parcels paired. It repeats until a full pass makes
            ' no swap.
            swapped = True
            While swapped = True
                swapped = False
                For i = 0 To z - 1
                    If idPosition(i) > idPosition(i + 1) Then
                        DU = idPosition(i)
                        idPosition(i) = idPosition(i + 1)
                        idPosition(i + 1) = DU
                        syncObjectSet = ts(i)
                        ts(i) = ts(i + 1)
                        ts((i + 1)) = syncObjectSet
                        swapped = True
                    End If
                Next
            End While

        ElseIf pathDisposed = 4 Or pathDisposed = 5 Or pathDisposed = 6 Or pathDisposed = 8 Then
            ' The same pass with the comparison reversed, for the descending modes.
            swapped = True
            While swapped = True
                swapped = False
                For i = 0 To z - 1
                    If idPosition(i) < idPosition(i + 1) Then
                        DU = idPosition(i)
                        idPosition(i) = idPosition(i + 1)
                        idPosition(i + 1) = DU
                        syncObjectSet = ts(i)
                        ts(i) = ts(i + 1)
                        ts((i + 1)) = syncObjectSet
                        swapped = True
                    End If
                Next
            End While
        End If
        ' SortByNearest keeps only the first parcel in place and chains the rest by nearest
        ' centre. So the bubble sort mainly decides which parcel starts the chain and which comes
        ' first among equal distances.
        Return SortByNearest(ts)
    End Function

    ''' <summary>
    ''' Greedy chain: it starts with the first parcel, then always takes the remaining parcel whose
    ''' bounding-box centre is nearest to the centre last taken. The items are removed from userData
    ''' as they are used, so the list passed in ends up empty.
    ''' </summary>
    Private Function SortByNearest(ByVal userData As List(Of Parcel)) As List(Of Parcel)
        Dim ts As New List(Of Parcel)()
        Dim categoryCount As New List(Of MyPoint3d)
        Dim ParentTable As New List(Of Double)
        Dim z, i As Integer
        Dim AddAttributesForStructuredQueryLanguage As Parcel
        Dim GetMethod, aView, maxY, minY As Double
        Dim idContainer, SortMethod As MyPoint3d
        For z = 0 To userData.Count - 1
            AddAttributesForStructuredQueryLanguage = userData.Item(z)
            'find maximum x,y
            aView = AddAttributesForStructuredQueryLanguage.AllPoints(0).x
            GetMethod = AddAttributesForStructuredQueryLanguage.AllPoints(0).x
            maxY = AddAttributesForStructuredQueryLanguage.AllPoints(0).y
            minY = AddAttributesForStructuredQueryLanguage.AllPoints(0).y
            For i = 1 To AddAttributesForStructuredQueryLanguage.AllPoints.Count - 1
                idContainer = AddAttributesForStructuredQueryLanguage.AllPoints.Item(i)
                If idContainer.x > aView Then
                    aView = idContainer.x
                End If
                If idContainer.x < GetMethod Then
                    GetMethod = idContainer.x
                End If

                If idContainer.y > maxY Then
                    maxY = idContainer.y
                End If
                If idContainer.y < minY Then
                    minY = idContainer.y
                End If

            Next

            ' The centre is the middle of the bounding box, not the average of the vertices.
            categoryCount.Add(New MyPoint3d() With {.x = (aView - GetMethod) / 2 + GetMethod, .y = (maxY - minY) / 2 + minY})
        Next
        ts.Add(userData.Item(0))
        SortMethod = categoryCount.Item(0)
        categoryCount.RemoveAt(0)
        userData.RemoveAt(0)
        ' Count is used as the loop condition, so the loop runs until every centre has been taken.
        While categoryCount.Count
            ParentTable.Clear()
            For i = 0 To categoryCount.Count - 1
                ParentTable.Add(Math.Sqrt(((SortMethod.x - categoryCount.Item(i).x) ^ 2 + (SortMethod.y - categoryCount.Item(i).y) ^ 2)))
            Next
            GetMethod = ParentTable.Item(0)
            z = 0
            ' A strict less-than, so among equal distances the one with the lowest remaining index
            ' is taken.
            For i = 1 To ParentTable.Count - 1
                If ParentTable.Item(i) < GetMethod Then
                    z = i
                    GetMethod = ParentTable.Item(i)
                End If
            Next
            SortMethod = categoryCount.Item(z)
            ts.Add(userData.Item(z))
            categoryCount.RemoveAt(z)
            userData.RemoveAt(z)
        End While
        Return ts
    End Function

    ''' <summary>
    ''' Determin two point is same or not.if is ture return ture,else return false
    ''' </summary>
    ''' <param name="userData"></param>
    ''' <param name="pathDisposed"></param>
    ''' <returns></returns>
    Function BatchBuildCommand(ByVal userData As List(Of Double), ByVal pathDisposed As MyPoint3d) As Boolean
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z As Integer
            Dim k As Double
            k = 0.001
            For z = 0 To userData.Count - 1 Step 2
                If Math.Abs(pathDisposed.x - userData.Item(z)) < k And Math.Abs(pathDisposed.y - userData.Item(z + 1)) < k Then
                    Return True
                End If
            Next
            Return False
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            userData.Clear()
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when some point has a label that is not a plain number and whose extracted digits equal
    ''' pathDisposed. Example: a label mixing letters with 7 matches 7, but a plain 7 does not.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As Long) As Boolean
        If cp = False Then
            Dim syncObjectSet As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z As Long
            Dim aGrip As MyPoint3d
            On Error Resume Next
            If userData.Count = 0 Then
                Return False
            Else
                For z = 0 To userData.Count - 1
                    aGrip = userData.Item(z)
                    Dim matched As Boolean = False
                    matched = (ParseNumber(aGrip.number) = 0 And BatchBuildCommand(aGrip.number) = pathDisposed)
                    If matched Then
                        Return True
                    End If
                Next
            End If
            Return False
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when some point's extracted digits equal pathDisposed and its Type equals
    ''' syncObjectSet. Plain numeric labels are not excluded here.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As List(Of MyPoint3d), ByVal pathDisposed As Long, ByVal syncObjectSet As Integer) As Boolean
        If cp = False Then
            Dim syncObjectSet1 As Boolean = Connection.BatchBuildCommand()
        End If
        If cp = True Then
            Dim z As Long
            Dim aGrip As MyPoint3d
            On Error Resume Next
            If userData.Count = 0 Then
                Return False
            Else
                For z = 0 To userData.Count - 1
                    aGrip = userData.Item(z)
                    Dim matched As Boolean = False
                    matched = (BatchBuildCommand(aGrip.number) = pathDisposed And aGrip.Type = syncObjectSet)
                    If matched Then
                        Return True
                    End If
                Next
            End If
            Return False
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            Return False
        End If
    End Function

    Function ParseNumber(ByVal userData As String) As Double
        Dim giveValue As String = ""
        Dim syncObjectSet As Integer = 0
        Dim z, i As Integer

        Dim drawingShadow As String
        z = userData.Length - 1
        For i = 0 To z
            drawingShadow = userData(i)
            If Char.IsDigit(CChar(drawingShadow)) = True Or drawingShadow = SolutionStream.BatchBuildCommand(8275) Or drawingShadow = SolutionStream.BatchBuildCommand(3101) Then
                If drawingShadow = SolutionStream.BatchBuildCommand(8275) Or drawingShadow = SolutionStream.BatchBuildCommand(3101) Then
                    syncObjectSet = syncObjectSet + 1
                End If
                ' The counter is checked after it is raised, so the second special character
                ' already triggers the 0 return.
                If syncObjectSet < 2 Then
                    giveValue = giveValue & drawingShadow
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Next
        Return Convert.ToDouble(NetworkToken.ChangeMethod(giveValue))
    End Function

    ''' <summary>
    ''' Adds summary records to a string table whose columns are records, indexed by the second
    ''' dimension. Each record's field 7 yields a group key, and the unique keys are collected. For
    ''' each key, one matching record is copied as a template, the field 13 values of its matching
    ''' records are summed, and the derived fields are filled in. A new column is appended and the
    ''' grown table is written back through userData.
    ''' </summary>
    Function BatchBuildCommand(ByRef userData As String(,)) As String(,)
        If cp = False Then
            Dim sharemdf As Boolean = Connection.BatchBuildCommand()


        End If
        If cp = True Then
            Dim AddAttributesForStructuredQueryLanguage As Long
            Dim TG1, DU As Double
            Dim k As Long


            Dim DependSortOrder, output As String
            Dim DefinedRegion(,), originalName() As String
            Dim z, idPosition As Integer
            Dim UBoundValue As Object() = Nothing

            For AddAttributesForStructuredQueryLanguage = 0 To UBound(userData, 2)
                DependSortOrder = ""
                ' When field 7 contains one of four marker strings, the key is that marker
                ' followed by the number after it.
                If InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8752)) <> 0 Then 'handle defintion
                    output = SolutionStream.BatchBuildCommand(8752)
                    ' BatchBuildCommand(String, String) returns the digit run after the marker
                    ' plus one, so subtracting one restores the number: 5 becomes 6, then 5 again.
                    ' With no digits it returns 1, and the key ends in 0.
                    DependSortOrder = output & CStr(BatchBuildCommand(userData(7, AddAttributesForStructuredQueryLanguage), output) - 1)
                ElseIf InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8761)) <> 0 Then
                    output = SolutionStream.BatchBuildCommand(8761)
                    DependSortOrder = output & CStr(BatchBuildCommand(userData(7, AddAttributesForStructuredQueryLanguage), output) - 1)
                ElseIf InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8768)) <> 0 Then
                    output = SolutionStream.BatchBuildCommand(8768)
                    DependSortOrder = output & CStr(BatchBuildCommand(userData(7, AddAttributesForStructuredQueryLanguage), output) - 1)
                ElseIf InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8777)) <> 0 Then
                    output = SolutionStream.BatchBuildCommand(8777)
                    DependSortOrder = output & CStr(BatchBuildCommand(userData(7, AddAttributesForStructuredQueryLanguage), output) - 1)
                Else
                    output = ""
                    ' Without a marker, the key starts at the last separator from
                    ' SolutionStream.BatchBuildCommand(3768), or at the start of field 7 when
                    ' there is none.
                    If userData(7, AddAttributesForStructuredQueryLanguage).Contains(SolutionStream.BatchBuildCommand(3768)) Then
                        z = userData(7, AddAttributesForStructuredQueryLanguage).LastIndexOf(SolutionStream.BatchBuildCommand(3768))
                        DependSortOrder = userData(7, AddAttributesForStructuredQueryLanguage).Substring(z, userData(7, AddAttributesForStructuredQueryLanguage).Length - z)
                    Else
                        DependSortOrder = userData(7, AddAttributesForStructuredQueryLanguage)
                    End If
                    ' The key is cut at the first of the characters from (3774), (5897) or (3101),
                    ' tried in that order. The first kind found wins even if another occurs
                    ' earlier. With none, the whole text is kept.
                    idPosition = DependSortOrder.IndexOf(SolutionStream.BatchBuildCommand(3774))
                    If idPosition = -1 Then
                        idPosition = DependSortOrder.IndexOf(SolutionStream.BatchBuildCommand(5897))
                    End If
                    If idPosition = -1 Then
                        idPosition = DependSortOrder.IndexOf(SolutionStream.BatchBuildCommand(3101))
                    End If
                    If idPosition = -1 Then
                        idPosition = DependSortOrder.Length
                    End If
                    DependSortOrder = DependSortOrder.Substring(0, idPosition)
                End If


                ' Keys are added only once, checked through the string-array search overload, so
                ' every group is summarised a single time.
                If DependSortOrder <> "" Then
                    If BatchBuildCommand(UBoundValue, DependSortOrder) = False Then

                        'add new var into varial
                        On Error Resume Next
                        If UBound(UBoundValue) = -1 Then
                            ReDim UBoundValue(0)
                        Else
                            ReDim Preserve UBoundValue(UBound(UBoundValue) + 1)
                        End If
                        UBoundValue(UBound(UBoundValue)) = DependSortOrder
                    End If
                End If

            Next
            On Error Resume Next
            ' DefinedRegion starts as the same array as userData. The ReDim Preserve below creates
            ' a new array, so userData changes only at the final assignment.
            DefinedRegion = userData
            If UBound(UBoundValue) <> -1 Then
                For k = 0 To UBound(UBoundValue)
                    AddAttributesForStructuredQueryLanguage = 0
                    TG1 = 0 : DU = 0
                    ' originalName gets one slot per field, sized from the first dimension of the
                    ' table.
                    ReDim originalName(UBound(userData))
                    If UBound(userData) <> -1 Then
                        For AddAttributesForStructuredQueryLanguage = AddAttributesForStructuredQueryLanguage To UBound(userData, 2)
                            If InStr(userData(7, AddAttributesForStructuredQueryLanguage), CStr(UBoundValue(k))) <> 0 Then
                                ' The template is a record whose field 7 equals the key, or one
                                ' that also holds the (8784) marker without the (3101) character.
                                ' When several qualify, the last one read wins.
                                If userData(7, AddAttributesForStructuredQueryLanguage) = CStr(UBoundValue(k)) Or (InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8784)) <> 0 And InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(3101)) = 0) Then
                                    For idPosition = 0 To UBound(originalName)
                                        originalName(idPosition) = userData(idPosition, AddAttributesForStructuredQueryLanguage)
                                    Next
                                End If
                                ' InStr results are combined with a bitwise Or, which is nonzero
                                ' when any part is found. Records with the (8791) marker or the
                                ' key followed by the (3101) character add to DU only when field 7
                                ' equals the key exactly. Every other record containing the key
                                ' adds its field 13.
                                If InStr(userData(7, AddAttributesForStructuredQueryLanguage), SolutionStream.BatchBuildCommand(8791)) Or InStr(userData(7, AddAttributesForStructuredQueryLanguage), CStr(UBoundValue(k)) & SolutionStream.BatchBuildCommand(3101)) Or userData(7, AddAttributesForStructuredQueryLanguage) = CStr(UBoundValue(k)) Then
                                    If userData(7, AddAttributesForStructuredQueryLanguage) = CStr(UBoundValue(k)) Then
                                        DU = DU + CDbl(userData(13, AddAttributesForStructuredQueryLanguage))
                                    End If
                                Else
                                    DU = DU + CDbl(userData(13, AddAttributesForStructuredQueryLanguage))
                                End If
                            End If
                        Next
                    End If
                    ' A group is written out only when a template record was found.
                    If originalName(0) <> "" Then
                        originalName(12) = originalName(20)

                        If InStr(originalName(7), SolutionStream.BatchBuildCommand(8752)) <> 0 Then
                        Else
                            originalName(21) = CStr(UBoundValue(k))
                        End If


                        originalName(13) = CStr(DU)
                        originalName(14) = CStr(CDbl(originalName(20)) - DU)
                        ' Field 16 is 3.5 × field 15 × √DU, rounded to a whole number. Example:
                        ' field 15 of 2 and DU of 25 give 3.5 × 2 × 5 = 35.
                        originalName(16) = CStr(Math.Round(3.5 * CDbl(NetworkToken.ChangeMethod(originalName(15))) * Math.Sqrt(CDbl(NetworkToken.ChangeMethod(CStr(DU)))), 0))

                        ' Field 21 is cut just before the first character from
                        ' SolutionStream.BatchBuildCommand(5897).
                        originalName(21) = Left(originalName(21), InStr(originalName(21), SolutionStream.BatchBuildCommand(5897)) - 1)
                        ' A table with UBound -1 gets a fresh single column. Otherwise, one column
                        ' is appended while every field row is kept.
                        If UBound(DefinedRegion) = -1 Then
                            ReDim DefinedRegion(UBound(originalName), 0)
                        Else
                            ReDim Preserve DefinedRegion(UBound(DefinedRegion), UBound(DefinedRegion, 2) + 1)
                        End If
                        For idPosition = 0 To UBound(originalName)
                            DefinedRegion(idPosition, UBound(DefinedRegion, 2)) = originalName(idPosition)
                        Next
                    End If
                Next
            End If
            If DefinedRegion Is Nothing Then
                DefinedRegion = userData
            End If
            ' userData is ByRef, so the caller receives the table with the summary columns
            ' appended.
            userData = DefinedRegion
        Else
            Dim frm As New frmRegistration
            Dim likes As DialogResult = frm.ShowDialog()
            userData = Nothing
            Return Nothing
        End If
    End Function

End Module
End Namespace
