' Holds nearest-value searches, in-place rotations of a List(Of MyPoint3d), a decimal-degree to
' degrees/minutes/seconds text formatter, and two functions that combine the Atan angles of two
' coordinate pairs. Every member first checks NetworkToken.cp. If the flag is False it calls
' Connection.BatchBuildCommand and reads the flag again, and the real work runs only when the flag
' is then True. Otherwise a frmRegistration dialog is shown modally and a fixed default comes
' back: 0, "0" or an empty list. The members share no state besides that flag, and none calls
' another.
Imports System.Math
Imports DaldaTor

Namespace CyroLia.c
Module CommandSet
    'Returns the even index whose value is nearest to syncObjectSet
    Public Function BatchBuildCommand(ByRef userData() _
                     As Double, ByVal pathDisposed As Integer, ByVal syncObjectSet As _
                 Double) As Integer
        ' Only even indices 0, 2, 4 … below pathDisposed are compared, so pathDisposed must not
        ' exceed the array length. Ties keep the earlier index because the test is a strict
        ' less-than. Example: userData = {5, 0, 2, 0, 9}, pathDisposed = 5, syncObjectSet = 8
        ' gives distances 3, 6 and 1 at indices 0, 2 and 4, so 4 is returned. With pathDisposed of
        ' 2 or less the loop does not run and 0 is returned. An empty array fails on userData(0).
        Dim Dist As Double, MinDist As Double
        Dim i As Integer, index As Integer

        ' The second If re-reads the flag instead of using Else, so that a call here that sets it
        ' lets the work go ahead in the same invocation. This two-step check opens every method in
        ' the module.
        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            MinDist = Abs(userData(0) - syncObjectSet)
            index = 0
            For i = 2 To pathDisposed - 1 Step 2
                Dist = Abs(userData(i) - syncObjectSet)
                If Dist < MinDist Then
                    MinDist = Dist
                    index = i
                End If
            Next

            BatchBuildCommand = index
        Else
            ' This branch is reached only if the flag is still False. The dialog blocks until it
            ' is closed, and 0 is returned, the same value a real match at the first slot gives.
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            BatchBuildCommand = 0
        End If
    End Function

    'The first element is moved to position pathDisposed, syncObjectSet times
    Public Sub BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Integer, _
                                           ByVal syncObjectSet As Integer)
        ' Each outer pass saves element 0, shifts elements 1 … pathDisposed down one slot and
        ' writes the saved element at pathDisposed. This rotates the first pathDisposed + 1 items
        ' left by one and leaves later items alone. Example: [A, B, C, D] with pathDisposed = 2
        ' and syncObjectSet = 1 becomes [B, C, A, D]. pathDisposed must be below Count. A
        ' syncObjectSet of zero or less changes nothing.
        Dim tmp As MyPoint3d
        Dim i As Integer, j As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            For j = 1 To syncObjectSet
                tmp = userData(0)
                For i = 1 To pathDisposed
                    userData(i - 1) = userData(i)
                Next i

                userData(pathDisposed) = tmp
            Next j
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            ' userData is ByRef, so the caller's variable now refers to a new empty list instead
            ' of the one passed in.
            userData = New List(Of MyPoint3d)
        End If
    End Sub

    'The element at position pathDisposed is moved to the first place, syncObjectSet times
    Public Sub UncheckAspect(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Integer, _
    ByVal syncObjectSet As Integer)
        ' This mirrors the left rotation. Each pass lifts the element at pathDisposed and shifts
        ' elements 0 … pathDisposed - 1 up, walking downward so nothing is overwritten before it
        ' is copied. The lifted element then goes to slot 0. Example: [A, B, C, D] with
        ' pathDisposed = 2 becomes [C, A, B, D], and the left rotation with the same arguments
        ' restores the order.
        Dim tmp As MyPoint3d
        Dim i As Integer, j As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            For j = 1 To syncObjectSet
                tmp = userData(pathDisposed)

                For i = pathDisposed - 1 To 0 Step -1
                    userData(i + 1) = userData(i)
                Next i

                userData(0) = tmp
            Next j
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            userData = New List(Of MyPoint3d)
        End If
    End Sub

    Public Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed _
    As Integer) As String
        ' The magnitude is split into whole degrees, whole minutes and seconds rounded half up,
        ' with the sign kept apart so that negative values split like positive ones. pathDisposed
        ' picks a layout from 1 to 5. Any other value matches no Case and leaves the empty string.
        Dim FracPart As Double
        Dim IntPart As Long
        Dim Minutes, Seconds, Sign As Integer
        Dim localAttributes As Double

        BatchBuildCommand = ""

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            'Chr(176) = Degree Symbol

            If userData < 0 Then Sign = -1 Else Sign = 1

            localAttributes = Abs(userData)

            'Integer part
            IntPart = CLng(Int(localAttributes))

            'Remaining Fraction
            FracPart = localAttributes - IntPart

            'Minutes
            Minutes = Int(FracPart * 60)

            'Seconds rounded to a whole number
            Seconds = Int((FracPart * 60 - Minutes) * 60 + 0.5)

            ' Rounding can push the seconds to 60, which carries into the minutes, and that carry
            ' can make the minutes 60, which carries into the degrees, so these checks must stay
            ' in this order. Example: 12.9999 gives IntPart 12, Minutes Int(59.994) = 59 and
            ' Seconds Int((59.994 - 59) × 60 + 0.5) = Int(60.14) = 60, so it is formatted as 13
            ' degrees, 0 minutes and 0 seconds.
            If Seconds = 60 Then
                Minutes = Minutes + 1
                Seconds = 0
            End If

            If Minutes = 60 Then
                IntPart = IntPart + 1
                Minutes = 0
            End If

            ' CStr(Sign * IntPart) loses the minus when IntPart is 0, so the minus is added by
            ' hand for values between -1 and 0 that have minutes or seconds. Example: -0.5 gives
            ' "-0" here, while -1.5 already gets its minus from CStr.
            Dim DegText As String = If(Sign < 0 And IntPart = 0 And (Minutes <> 0 Or Seconds <> 0), "-", "") & CStr(Sign * IntPart)
            ' Cases 1 and 2 write the degrees, the degree sign, then the minutes and seconds, each
            ' followed by text from SolutionStream.BatchBuildCommand for a numeric code, and zero
            ' parts are left out. The two cases differ only in the code used when both parts are
            ' zero (8115 or 8122) and when only minutes are present (3555 or 8135).
            Select Case pathDisposed
                Case 1
                    If Minutes = 0 And Seconds = 0 Then
                        BatchBuildCommand = DegText & _
                        Chr(176) & _
                            SolutionStream.BatchBuildCommand(8115)

                    ElseIf Minutes = 0 And Seconds <> 0 Then
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             SolutionStream.BatchBuildCommand(8115) & Seconds & _
                             SolutionStream.BatchBuildCommand(2612)
                    ElseIf Minutes <> 0 And Seconds = 0 Then
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             Minutes & SolutionStream.BatchBuildCommand(3555)
                    Else
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             Minutes & SolutionStream.BatchBuildCommand(3555) & Seconds & _
                             SolutionStream.BatchBuildCommand(2612)
                    End If

                Case 2
                    If Minutes = 0 And Seconds = 0 Then
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             SolutionStream.BatchBuildCommand(8122)

                    ElseIf Minutes = 0 And Seconds <> 0 Then
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             SolutionStream.BatchBuildCommand(8115) _
                             & Seconds & _
                             SolutionStream.BatchBuildCommand(2612)
                    ElseIf Minutes <> 0 And Seconds = 0 Then
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             Minutes & _
                             SolutionStream.BatchBuildCommand(8135)
                    Else
                        BatchBuildCommand = DegText & _
                             Chr(176) & _
                             Minutes & SolutionStream.BatchBuildCommand(3555) _
                             & Seconds & _
                             SolutionStream.BatchBuildCommand(2612)
                    End If

                Case 3
                    ' This case uses Sign * IntPart directly, so the hand-added minus does not
                    ' apply and -0.5 yields 0 with the degree sign. IntPart already holds any
                    ' carry from rounding.
                    BatchBuildCommand = Sign * IntPart & Chr(176)
                ' Cases 4 and 5 repeat cases 1 and 2 without the degree part, so the sign of
                ' userData does not appear in their text.
                Case 4
                    If Minutes = 0 And Seconds = 0 Then
                        BatchBuildCommand = SolutionStream.BatchBuildCommand(8115)
                    ElseIf Minutes = 0 And Seconds <> 0 Then
                        BatchBuildCommand = SolutionStream.BatchBuildCommand(8115) & Seconds & _
                                   SolutionStream.BatchBuildCommand(2612)

                    ElseIf Minutes <> 0 And Seconds = 0 Then
                        BatchBuildCommand = Minutes & SolutionStream.BatchBuildCommand(3555)
                    Else
                        BatchBuildCommand = Minutes & SolutionStream.BatchBuildCommand(3555) & Seconds & _
                                   SolutionStream.BatchBuildCommand(2612)
                    End If

                Case 5
                    If Minutes = 0 And Seconds = 0 Then
                        BatchBuildCommand = SolutionStream.BatchBuildCommand(8122)
                    ElseIf Minutes = 0 And Seconds <> 0 Then
                        BatchBuildCommand = SolutionStream.BatchBuildCommand(8115) & Seconds & _
                                   SolutionStream.BatchBuildCommand(2612)

                    ElseIf Minutes <> 0 And Seconds = 0 Then
                        BatchBuildCommand = Minutes & SolutionStream.BatchBuildCommand(8135)
                    Else
                        BatchBuildCommand = Minutes & SolutionStream.BatchBuildCommand(3555) & Seconds & _
                                   SolutionStream.BatchBuildCommand(2612)
                    End If
            End Select
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            BatchBuildCommand = "0"
        End If
    End Function

    Public Function BatchBuildCommand(ByVal userData As Double, _
                                         ByVal pathDisposed As Double, _
                                         ByVal syncObjectSet As Double, _
                                         ByVal pathCache As Double) As Decimal
        ' Angle1 is the Atan angle of (userData, pathDisposed) and Angle2 that of (syncObjectSet,
        ' pathCache). Atan returns values only in (-π/2, π/2). Points on an axis get fixed values
        ' instead, which also avoids dividing by zero, and the Quat flags record which angles were
        ' fixed.
        Dim Angle1 As Decimal
        Dim Angle2 As Decimal, AngleConst As Decimal
        Dim Quat1 As Boolean, Quat2 As Boolean

        BatchBuildCommand = 0

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            AngleConst = 3.14159265358979D

            ' For the first pair, x = 0 with y > 0 gives 0 and with y < 0 gives π. y = 0 gives 0
            ' for x ≥ 0, including the origin, and π for x < 0.
            If userData = 0 And pathDisposed > 0 Then
                Angle1 = 0
                Quat1 = True
            ElseIf userData = 0 And pathDisposed < 0 Then
                Angle1 = AngleConst
                Quat1 = True
            ElseIf userData >= 0 And pathDisposed = 0 Then
                Angle1 = 0
                Quat1 = True
            ElseIf userData < 0 And pathDisposed = 0 Then
                Angle1 = AngleConst
                Quat1 = True
            Else
                Angle1 = CDec(Math.Atan(pathDisposed / userData))
                Quat1 = False
            End If

            ' The second pair uses a different table: x = 0 gives -π/2 for y > 0 and π/2 for y <
            ' 0, and y = 0 gives π for x ≥ 0 and 0 for x < 0.
            If syncObjectSet = 0 And pathCache > 0 Then
                Angle2 = -AngleConst / 2
                Quat2 = True
            ElseIf syncObjectSet = 0 And pathCache < 0 Then
                Angle2 = AngleConst / 2
                Quat2 = True
            ElseIf syncObjectSet >= 0 And pathCache = 0 Then
                Angle2 = AngleConst
                Quat2 = True
            ElseIf syncObjectSet < 0 And pathCache = 0 Then
                Angle2 = 0
                Quat2 = True
            Else
                Angle2 = CDec(Math.Atan(pathCache / syncObjectSet))
                Quat2 = False
            End If

            ' When both pairs lie on axes, Angle2 alone is returned.
            If Quat1 And Quat2 Then
                Return Angle2
            End If

            ' In VB, And binds tighter than Or, so each continued line is one sign pattern. Every
            ' branch of this chain assigns Angle1 + Angle2. Example: (1, 1) and (1, 0) give
            ' Atan(1) = π/4 and the fixed π, so about 3.927 is returned.
            If pathDisposed < 0 And pathCache >= 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed < 0 And pathCache < 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed >= 0 And pathCache < 0 And userData < 0 And syncObjectSet < 0 Then
                BatchBuildCommand = Angle1 + Angle2
            ElseIf pathDisposed >= 0 And pathCache < 0 And userData < 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache < 0 And userData >= 0 And syncObjectSet < 0 And Angle1 > Angle2 Or _
               pathDisposed < 0 And pathCache >= 0 And userData >= 0 And syncObjectSet < 0 And Angle1 > Angle2 Or _
               pathDisposed < 0 And pathCache >= 0 And userData < 0 And syncObjectSet >= 0 And Angle1 < Angle2 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData < 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData >= 0 And syncObjectSet < 0 Then
                BatchBuildCommand = Angle1 + Angle2
            ElseIf pathDisposed >= 0 And pathCache < 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed < 0 And pathCache < 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed < 0 And pathCache >= 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData >= 0 And syncObjectSet >= 0 Then
                BatchBuildCommand = Angle1 + Angle2
            Else
                BatchBuildCommand = Angle1 + Angle2
            End If
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            BatchBuildCommand = 0
        End If
    End Function

    Public Function xe(ByVal userData As Double, _
                   ByVal pathDisposed As Double, _
                   ByVal syncObjectSet As Double, _
                   ByVal pathCache As Double) As Double
        ' Axis points map to 0, π/2, π or 3π/2 for both pairs. The result is a table value when
        ' both are on axes, and otherwise half the sum of the angles plus an offset chosen by the
        ' signs.
        Dim Angle1 As Double
        Dim Angle2 As Double, AngleConst As Double
        Dim Quat1 As Boolean, Quat2 As Boolean

        xe = 0

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            AngleConst = Math.PI

            If userData = 0 And pathDisposed > 0 Then
                Angle1 = AngleConst / 2
                Quat1 = True
            ElseIf userData = 0 And pathDisposed < 0 Then
                Angle1 = 3 * AngleConst / 2
                Quat1 = True
            ElseIf userData >= 0 And pathDisposed = 0 Then
                Angle1 = 0
                Quat1 = True
            ElseIf userData < 0 And pathDisposed = 0 Then
                Angle1 = AngleConst
                Quat1 = True
            Else
                Angle1 = Math.Atan(pathDisposed / userData)
                Quat1 = False
            End If

            If syncObjectSet = 0 And pathCache > 0 Then
                Angle2 = AngleConst / 2
                Quat2 = True
            ElseIf syncObjectSet = 0 And pathCache < 0 Then
                Angle2 = 3 * AngleConst / 2
                Quat2 = True
            ElseIf syncObjectSet >= 0 And pathCache = 0 Then
                Angle2 = 0
                Quat2 = True
            ElseIf syncObjectSet < 0 And pathCache = 0 Then
                Angle2 = AngleConst
                Quat2 = True
            Else
                Angle2 = Math.Atan(pathCache / syncObjectSet)
                Quat2 = False
            End If

            ' Each fixed angle is built by the same expression as its comparison, so the equality
            ' tests match, and all sixteen pairs are listed. Example: (0, 2) gives π/2 and (-3, 0)
            ' gives π, so 5π/4 is returned.
            If Quat1 And Quat2 Then
                If Angle1 = 0 And Angle2 = 0 Then
                    xe = AngleConst / 2
                ElseIf Angle1 = 0 And Angle2 = AngleConst / 2 Then
                    xe = 3 * AngleConst / 4
                ElseIf Angle1 = 0 And Angle2 = AngleConst Then
                    xe = 0
                ElseIf Angle1 = 0 And Angle2 = 3 * AngleConst / 2 Then
                    xe = AngleConst / 4
                ElseIf Angle1 = AngleConst / 2 And Angle2 = 0 Then
                    xe = 3 * AngleConst / 4
                ElseIf Angle1 = AngleConst / 2 And Angle2 = AngleConst / 2 Then
                    xe = AngleConst
                ElseIf Angle1 = AngleConst / 2 And Angle2 = AngleConst Then
                    xe = 5 * AngleConst / 4
                ElseIf Angle1 = AngleConst / 2 And Angle2 = 3 * AngleConst / 2 Then
                    xe = AngleConst / 2
                ElseIf Angle1 = AngleConst And Angle2 = 0 Then
                    xe = AngleConst
                ElseIf Angle1 = AngleConst And Angle2 = AngleConst / 2 Then
                    xe = 5 * AngleConst / 4
                ElseIf Angle1 = AngleConst And Angle2 = AngleConst Then
                    xe = 3 * AngleConst / 2
                ElseIf Angle1 = AngleConst And Angle2 = 3 * AngleConst / 2 Then
                    xe = 7 * AngleConst / 4
                ElseIf Angle1 = 3 * AngleConst / 2 And Angle2 = 0 Then
                    xe = AngleConst / 4
                ElseIf Angle1 = 3 * AngleConst / 2 And Angle2 = AngleConst / 2 Then
                    xe = 3 * AngleConst / 2
                ElseIf Angle1 = 3 * AngleConst / 2 And Angle2 = AngleConst Then
                    xe = 7 * AngleConst / 4
                ElseIf Angle1 = 3 * AngleConst / 2 And Angle2 = 3 * AngleConst / 2 Then
                    xe = 0
                End If
            ElseIf pathDisposed < 0 And pathCache >= 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed < 0 And pathCache < 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData < 0 And syncObjectSet < 0 Or _
               pathDisposed >= 0 And pathCache < 0 And userData < 0 And syncObjectSet < 0 Then
                ' The four patterns above cover every case with userData < 0 and syncObjectSet <
                ' 0. The offset is 3π/2 when Angle2 came from Atan and 3π when it came from the
                ' axis table.
                If Not Quat2 Then
                    xe = (Angle1 + Angle2) / 2 + 3 * AngleConst / 2
                Else
                    xe = (Angle1 + Angle2) / 2 + 3 * AngleConst
                End If
            ElseIf pathDisposed >= 0 And pathCache < 0 And userData < 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache < 0 And userData >= 0 And syncObjectSet < 0 And Angle1 > Angle2 Or _
               pathDisposed < 0 And pathCache >= 0 And userData >= 0 And syncObjectSet < 0 And Angle1 > Angle2 Or _
               pathDisposed < 0 And pathCache >= 0 And userData < 0 And syncObjectSet >= 0 And Angle1 < Angle2 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData < 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData >= 0 And syncObjectSet < 0 Then
                ' These are mixed-sign patterns. Three of them also compare Angle1 with Angle2,
                ' and a pattern that fails its comparison falls through to the final Else.
                xe = (Angle1 + Angle2) / 2 + AngleConst
            ElseIf pathDisposed >= 0 And pathCache < 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed < 0 And pathCache < 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed < 0 And pathCache >= 0 And userData >= 0 And syncObjectSet >= 0 Or _
               pathDisposed >= 0 And pathCache >= 0 And userData >= 0 And syncObjectSet >= 0 Then
                ' These four patterns cover every case with userData ≥ 0 and syncObjectSet ≥ 0.
                ' Example: both pairs (1, 1) give π/4, so π/4 + π/2 ≈ 2.356 is returned.
                xe = (Angle1 + Angle2) / 2 + AngleConst / 2
            Else
                ' Mixed patterns not listed above get the bare mean, for example userData ≥ 0 and
                ' syncObjectSet < 0 with both y values negative.
                xe = (Angle1 + Angle2) / 2
            End If
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            xe = 0
        End If
    End Function

    'Returns the index of the point whose x is nearest to syncObjectSet
    Public Function BatchBuildCommand(ByRef userData As List(Of MyPoint3d), ByVal pathDisposed As Integer, _
                                         ByVal syncObjectSet As Double) As Integer
        ' Unlike the array overload, this compares the x member of every element from 0 to Count -
        ' 1, and ties keep the lowest index. Example: x values 4, 7 and 6 with syncObjectSet = 6.4
        ' give distances 2.4, 0.6 and 0.4, so 2 is returned. An empty list fails on userData(0).
        Dim Dist As Double, MinDist As Double
        Dim i As Integer, index As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            MinDist = Abs(userData(0).x - syncObjectSet)
            index = 0
            For i = 1 To userData.Count - 1
                Dist = Abs(userData(i).x - syncObjectSet)
                If Dist < MinDist Then
                    MinDist = Dist
                    index = i
                End If
            Next

            BatchBuildCommand = index
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            BatchBuildCommand = 0
        End If
    End Function
End Module
End Namespace
