' Formats survey values as text and groups parcel records. It checks whether a segment opens or
' closes a run of equal sIncludNum values, and whether a point still holds only default field
' values. Angles become degree, minute or second strings, and bearings get a quadrant prefix.
' Parcels are merged by a key cut from their CadNumb. A settings array, read late-bound, supplies
' values at index 11 (rounding mode via GetRound), 13 (digit count), 14 (format choice) and 16
' (angle style). Most functions first test NetworkToken.cp, call Connection.BatchBuildCommand()
' once if it is unset, and if it is still unset show frmRegistration modally and return a
' fallback.
Imports System.Windows.Forms
Imports DaldaTor

Namespace CyroLia.c
Module ConditionDesigner
    ''' <summary>
    ''' Returns True when the segment at pathDisposed starts a run: it is the first element, or its
    ''' sIncludNum differs from the previous one. pathDisposed must lie between 0 and the last
    ''' index, since only index 0 skips the look-back.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData() As TSegment, ByVal pathDisposed As Long) As Boolean 'для обратной совместимости
        ' The flag is tested twice: the connection call may set it, and only the second test
        ' decides the branch.
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Dim n As Integer = userData.Length - 1
            If pathDisposed = 0 Then
                Return True
            ElseIf userData(pathDisposed).sIncludNum <> userData(pathDisposed - 1).sIncludNum Then
                Return True
            Else
                Return False
            End If

        Else
            ' The dialog result is not used, so the caller gets False whatever the user does.
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Mirror of the run-start check: True when the segment is the last element or the next one has
    ''' a different sIncludNum. For example, with sIncludNum values A, A, B, index 1 returns True
    ''' here because the next value is B. The run-start check returns False at index 1 because the
    ''' previous value is also A.
    ''' </summary>
    Function UncheckAspect(ByVal userData() As TSegment, ByVal pathDisposed As Long) As Boolean 'для обратной совместимости
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Dim n As Integer = userData.Length - 1
            If pathDisposed = n Then
                Return True
            ElseIf userData(pathDisposed).sIncludNum <> userData(pathDisposed + 1).sIncludNum Then
                Return True
            Else
                Return False
            End If

        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            Return False
        End If

    End Function

    ''' <summary>
    ''' True only when all 15 listed fields equal those of a newly constructed TPoint. Fields not
    ''' listed are not compared. The And chain evaluates every comparison.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As TPoint) As Boolean 'для обратной совместимости
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Dim myT As New TPoint



            If userData.angleP = myT.angleP And _
                userData.b = myT.b And _
                userData.Formula = myT.Formula And _
                userData.Geopoint_Opred = myT.Geopoint_Opred And _
                userData.iType = myT.iType And _
                userData.l = myT.l And _
                userData.R = myT.R And _
                userData.s = myT.s And _
                userData.sIdNum = myT.sIdNum And _
                userData.sMark = myT.sMark And _
                userData.sOrderNum = myT.sOrderNum And _
                userData.x = myT.x And _
                userData.x0 = myT.x0 And _
                userData.y = myT.y And _
                userData.y0 = myT.y0 Then
                Return True
            Else
                Return False
            End If

        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Formats a number for display. When syncObjectSet is set, the value is rounded to a whole
    ''' number with Math.Round, which rounds halves to even (2.5 gives "2"), and all format choices
    ''' are bypassed.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Object, Optional syncObjectSet As Boolean = False) As String
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()


        Dim sStr As String
        If NetworkToken.cp Then

            If syncObjectSet Then Return Math.Round(userData).ToString()

            ' Element 14 of the settings chooses one of seven format strings, 0 to 6. Any other
            ' value falls back to the same string as choice 2.
            Select Case pathDisposed(14)
                Case 0
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8144))
                Case 1
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8149))
                Case 2
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8160))
                Case 3
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8175))
                Case 4
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8194))
                Case 5
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8217))
                Case 6
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8244))
                Case Else
                    sStr = Format(userData, SolutionStream.BatchBuildCommand(8160))
            End Select
            ' After formatting, each occurrence of one fixed substring is replaced by another. The
            ' private overload below does not do this step.
            BatchBuildCommand = sStr.Replace(SolutionStream.BatchBuildCommand(8275), SolutionStream.BatchBuildCommand(3101))
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            ' When not registered, a fixed fallback string is returned in place of the number.
            BatchBuildCommand = SolutionStream.BatchBuildCommand(8278)
        End If
    End Function


    ''' <summary>
    ''' Formats userData with the format string chosen by index, with no registration check. The
    ''' angle converters pass their digit count AccurParam here, so the same number controls both
    ''' the displayed precision and the rounding threshold Accur.
    ''' </summary>
    Private Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Integer) As String

        Select Case pathDisposed
            Case 0
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8144))
            Case 1
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8149))
            Case 2
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8160))
            Case 3
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8175))
            Case 4
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8194))
            Case 5
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8217))
            Case 6
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8244))
            Case Else
                BatchBuildCommand = Format(userData, SolutionStream.BatchBuildCommand(8160))
        End Select

    End Function


    ''' <summary>
    ''' Chooses the angle style from settings element 16. One fixed value gives the quadrant bearing
    ''' form, another gives plain degrees, minutes and seconds from radians. Any other value returns
    ''' an empty string.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Object) As String
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            BatchBuildCommand = "" 'для обратной совместимости
            Select Case pathDisposed(16)
                Case SolutionStream.BatchBuildCommand(8339)
                    ' The cast to Object() selects the private quadrant converter, not the Object
                    ' overload.
                    BatchBuildCommand = UncheckAspect(userData, CType(pathDisposed, Object()))
                Case SolutionStream.BatchBuildCommand(8356)
                    BatchBuildCommand = UncheckAspect(userData, pathDisposed)
            End Select
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            BatchBuildCommand = SolutionStream.BatchBuildCommand(8278)
        End If
    End Function
    ''' <summary>
    ''' Converts an angle in radians to text in one of three forms: decimal degrees, degrees and
    ''' minutes, or degrees, minutes and seconds. Each unit's fraction is split off in turn. For
    ''' example, 0.5 rad gives 28.64789°: dd = 28, then 0.64789 × 60 = 38.8734 gives mmm = 38, then
    ''' 0.8734 × 60 = 52.403 gives sss = 52 and ss = 0.403.
    ''' </summary>
    Function UncheckAspect(ByVal userData As Double, ByVal pathDisposed As Object) As String 'вывод координаты в формат 37=26'
        Dim sR As String = ""

        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            ' 4·atan(1) equals π.
            Dim con As Double = 4 * Math.Atan(1)

            Dim df As Double = userData * 180 / con 'преобразуем в градусы 

            Dim dd As Integer = Int(df)  'в градусах
            Dim mm, m As Double
            m = df - dd 'десятичные доли градуса
            Dim mmm As Integer = Int(m * 60)  'в минутах
            Dim nn, n, ss As Double
            n = m * 60 - mmm 'десятичные доли минут
            Dim sss As Integer = Int(n * 60)  'в секундах
            ss = n * 60 - sss 'десятичные доли секунд

            ' Element 13 is the number of fraction digits. Element 11 is the rounding mode text,
            ' which GetRound maps to 1, 2 or 3.
            Dim AccurParam As Integer = Convert.ToInt32(pathDisposed(13))
            Dim parRound As Integer = GetRound(pathDisposed(11))
            ' Accur is one unit in the last shown digit. For example, AccurParam = 2 gives 0.01.
            Dim Accur As Double = 1 / (10 ^ AccurParam)

            ' In seconds mode, a fraction that would round up to the next whole second is carried
            ' into sss. For example, sss = 59, ss = 0.995 and Accur = 0.01 give 1.005 > 1, so sss
            ' becomes Int(59.995 + 0.01) = 60 and ss drops to 0.
            If ss + Accur > 1 And parRound = 3 Then
                sss = Int(n * 60 + Accur)
                ss = 0
            End If
            ' The same carry for minutes mode: a minute fraction within Accur of 1 raises mmm by
            ' one and clears n.
            If n + Accur > 1 And parRound = 2 Then
                mmm = Int(m * 60 + Accur)
                n = 0
            End If
            ' The carries chain upward, 60 seconds into one minute and 60 minutes into one degree.
            ' Only the exact value 60 is handled.
            If sss = 60 Then
                mmm += 1
                sss = 0
            End If
            If mmm = 60 Then
                dd += 1
                mmm = 0
            End If

            ' Mode 1 shows decimal degrees (dd + m). Mode 2 shows whole degrees plus minutes with
            ' their fraction. Mode 3 shows whole degrees, whole minutes, then seconds with their
            ' fraction. Each part is followed by a fixed marker string. Any other mode, such as
            ' the -1 from GetRound, leaves sR empty.
            Select Case parRound
                Case 1 'ГГГ
                    sR = BatchBuildCommand((dd + m), AccurParam) & Chr(176)
                Case 2 'ГГГ ММ
                    sR = dd & Chr(176) & BatchBuildCommand((mmm + n), AccurParam) & SolutionStream.BatchBuildCommand(3555)
                Case 3 'ГГГ ММ сс
                    sR = dd & Chr(176) & mmm & SolutionStream.BatchBuildCommand(3555) & BatchBuildCommand((sss + ss), AccurParam) & SolutionStream.BatchBuildCommand(2612)
            End Select
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            UncheckAspect = SolutionStream.BatchBuildCommand(8278)
            Exit Function
        End If
        Return sR
    End Function


    ''' <summary>
    ''' Any text that is not one of the three listed values is returned unchanged.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As String) As String
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Select Case userData 'меняем индивидуальные обозначения на общие
                Case SolutionStream.BatchBuildCommand(8381)
                    BatchBuildCommand = SolutionStream.BatchBuildCommand(8406)
                Case SolutionStream.BatchBuildCommand(8461)
                    BatchBuildCommand = SolutionStream.BatchBuildCommand(8486)
                Case SolutionStream.BatchBuildCommand(8531)
                    BatchBuildCommand = SolutionStream.BatchBuildCommand(8556)
                Case Else
                    BatchBuildCommand = userData
            End Select
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            BatchBuildCommand = SolutionStream.BatchBuildCommand(8278)
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Same three forms as the radians converter, but the input is already in degrees and may be
    ''' negative. The sign is handled separately from the magnitude.
    ''' </summary>
    Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Object()) As String 'вывод координаты в формат 37=26'
        Dim sR As String = ""
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Dim Sng As Integer
            ' The sign is kept apart so the degree, minute and second split always works on a
            ' positive value.
            If userData < 0 Then Sng = -1 Else Sng = 1 '5.2.
            Dim dDegree As Double = Math.Abs(userData) '5.2.

            ' Takes off whole turns. Example: 725.5 gives Math.Floor(725.5 / 360) = 2, leaving
            ' 5.5.
            If dDegree >= 360 Then dDegree -= 360 * Math.Floor(dDegree / 360)


            Dim df As Double = dDegree

            Dim dd As Integer = Int(df)  'в градусах
            Dim mm, m As Double
            m = df - dd 'десятичные доли градуса
            Dim mmm As Integer = Int(m * 60)  'в минутах
            Dim nn, n, ss As Double
            n = m * 60 - mmm 'десятичные доли минут
            Dim sss As Integer = Int(n * 60)  'в секундах
            ss = n * 60 - sss 'десятичные доли секунд

            Dim AccurParam As Integer = Convert.ToInt32(pathDisposed(13))
            Dim parRound As Integer = GetRound(pathDisposed(11))
            Dim Accur As Double = 1 / (10 ^ AccurParam)

            If ss + Accur > 1 And parRound = 3 Then
                sss = Int(n * 60 + Accur)
                ss = 0
            End If
            If n + Accur > 1 And parRound = 2 Then
                mmm = Int(m * 60 + Accur)
                n = 0
            End If
            If sss = 60 Then
                mmm += 1
                sss = 0
            End If
            If mmm = 60 Then
                dd += 1
                mmm = 0
            End If

            Select Case parRound
                Case 1 'ГГГ
                    ' In mode 1 the sign is applied to the number itself, so the formatter prints
                    ' it.
                    sR = BatchBuildCommand(Sng * (dd + m), AccurParam) & Chr(176)
                Case 2 'ГГГ ММ
                    ' In modes 2 and 3 the sign is written as a leading "-" because the parts are
                    ' joined as text.
                    sR = If(Sng < 0, "-", "") & dd & Chr(176) & BatchBuildCommand((mmm + n), AccurParam) & SolutionStream.BatchBuildCommand(3555)
                Case 3 'ГГГ ММ сс
                    sR = If(Sng < 0, "-", "") & dd & Chr(176) & mmm & SolutionStream.BatchBuildCommand(3555) & BatchBuildCommand((sss + ss), AccurParam) & SolutionStream.BatchBuildCommand(2612)
            End Select
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            BatchBuildCommand = SolutionStream.BatchBuildCommand(8278)
            Exit Function
        End If
        Return sR
    End Function
    ''' <summary>
    ''' Groups parcels by a key taken from CadNumb. Each pass takes the first remaining parcel,
    ''' builds its key, and moves every matching parcel out of userData into one combined ParcelCad
    ''' whose Segments are the members' segments joined in order. That combined record's CurObjectId
    ''' holds the list of member ids. With an empty input no pass runs and Nothing is returned.
    ''' </summary>
    Public Function UncheckAspect(ByVal userData() As ParcelCad) As ParcelCad()
        UncheckAspect = Nothing
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Dim i, j As Long, valid As Boolean, found As Boolean = False, t, tmp, sep, ist As String, k, n, l As Long, prc As ParcelCad, ParcelList As List(Of Object), m As Long, par As ParcelCad

            k = 0
            j = userData.Length - 1

' The outer loop is restarted by GoTo after each group, so with k = 0 it always works on
' userData(0) of the shrunken array.
RestartSearch:  For i = k To userData.Length - 1

                    par = userData(i)
                    valid = True
                    ist = ""
                    tmp = par.CadNumb

                    If tmp = "" Then valid = False
                    ' First scan, right to left: characters are collected until one of two
                    ' separator strings is met, and that separator is included. This keeps the
                    ' tail from the last separator on, or the whole number if neither occurs.
                    While valid
                        t = Microsoft.VisualBasic.Right(tmp, 1)
                        If t = SolutionStream.BatchBuildCommand(3768) Or t = SolutionStream.BatchBuildCommand(3774) Then
                            ist = t & ist
                            valid = False
                        Else
                            ist = t & ist
                        End If
                        tmp = Microsoft.VisualBasic.Left(tmp, Microsoft.VisualBasic.Len(tmp) - 1)
                        If tmp = "" Then valid = False
                    End While
                    valid = True
                    tmp = ist
                    ist = ""
                    If tmp = "" Then valid = False
                    ' Second scan, left to right over that tail: characters are kept until the end
                    ' marker is met. The marker from 5897 takes precedence while it still occurs
                    ' in the remaining text; otherwise the marker from 3101 is used. The result is
                    ' the grouping key.
                    While valid
                        sep = SolutionStream.BatchBuildCommand(3101)
                        If InStr(tmp, SolutionStream.BatchBuildCommand(5897)) > 0 Then sep = SolutionStream.BatchBuildCommand(5897)
                        t = Microsoft.VisualBasic.Left(tmp, 1)
                        If t = sep Then
                            valid = False
                        Else
                            ist = ist & t
                        End If
                        tmp = Microsoft.VisualBasic.Right(tmp, Microsoft.VisualBasic.Len(tmp) - 1)
                        If tmp = "" Then valid = False
                    End While
                    prc = Nothing
                    prc.CadNumb = ist

                    j = 0
                    ParcelList = New List(Of Object)

' Collects matching parcels. After each element, j is set and control jumps back, so the For loop
' restarts at the next unvisited index of the current, possibly shortened, array.
RestartCollection:  For n = j To UBound(userData)
                        par = userData(n)
                        ' l is the position just after the last occurrence of the key. The
                        ' character there, if any, must not be a digit, so a key cannot match the
                        ' front of a longer number.
                        l = par.CadNumb.LastIndexOf(prc.CadNumb) + prc.CadNumb.Length
                        Dim strr As Char = Nothing
                        If l < par.CadNumb.Length Then
                            strr = par.CadNumb.Substring(l, 1)
                        End If
                        If (InStr(par.CadNumb, prc.CadNumb) > 0 And prc.CadNumb <> "" And Not Char.IsDigit(strr)) Or par.CadNumb = prc.CadNumb Then
                            ' From here on, run-time errors in this function are skipped and
                            ' execution continues at the next statement.
                            On Error Resume Next

                            ' A prc.Segments upper bound below 1 is treated as empty, so appending
                            ' starts at slot 0. Otherwise new segments go after the current last
                            ' slot.
                            If UBound(prc.Segments) < 1 Then
                                m = 0
                            Else
                                m = UBound(prc.Segments) + 1
                            End If
                            ParcelList.Add(par.CurObjectId)
                            m = m + UBound(par.Segments)
                            ReDim Preserve prc.Segments(m)

                            ' Copies the member's segments into the tail just reserved. For
                            ' example, after a 3-segment member (upper bound 2), a 2-segment
                            ' member makes m = 3 + 1 = 4 and fills slots 3 and 4 from its slots 0
                            ' and 1.
                            For l = UBound(prc.Segments) - UBound(par.Segments) To UBound(prc.Segments)
                                prc.Segments(l) = par.Segments(l - UBound(prc.Segments) + UBound(par.Segments))
                                ' Each copied segment's Num is set from GetAccuracy applied to the
                                ' member's own CadNumb.
                                prc.Segments(l).Num = GetAccuracy(par.CadNumb)
                            Next

                            ' A single remaining parcel is not removed. Instead found is set, and
                            ' that flag ends the outer loop after this group is stored.
                            If UBound(userData) = 0 Then
                                j = UBound(userData) + 1
                                found = True
                                GoTo RestartCollection

                            Else

                                ' Removes the matched parcel by shifting later elements down one
                                ' slot. n is decremented so the element moved into slot n is
                                ' examined next.
                                For l = n + 1 To UBound(userData)
                                    userData(l - 1) = userData(l)
                                Next
                                ReDim Preserve userData(UBound(userData) - 1)
                                n = n - 1
                            End If


                        End If
                        j = n + 1
                        GoTo RestartCollection

                    Next
                    On Error Resume Next

                    If UBound(UncheckAspect) = -1 Then
                        ReDim Preserve UncheckAspect(0)
                    Else
                        ReDim Preserve UncheckAspect(UBound(UncheckAspect) + 1)
                    End If


                    ' The group is appended at the end of the result, and prc.Segments is reset to
                    ' one slot so the next group starts at slot 0.
                    prc.CurObjectId = ParcelList
                    UncheckAspect.SetValue(prc, UBound(UncheckAspect))
                    ReDim prc.Segments(0)
                    ' k = 1 after the last parcel has been grouped makes the restarted loop run
                    ' from 1 to 0, so it does not execute and the function returns.
                    k = 0
                    If found Then k = 1
                    GoTo RestartSearch

                Next
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            UncheckAspect = Nothing
        End If
    End Function

    ''' <summary>
    ''' Splits the number on the first separator, dropping empty pieces, and returns 1.1 if the last
    ''' piece contains the 3101 marker, otherwise 1. An empty or all-separator number leaves no
    ''' pieces, and Last() then throws.
    ''' </summary>
    Private Function GetAccuracy(ByVal userData As String) As Double
        Dim t As String = userData
        Dim p As List(Of String) = t.Split({SolutionStream.BatchBuildCommand(3768)}, StringSplitOptions.RemoveEmptyEntries).ToList()
        Dim s As String = p.Last()

        If s.Contains(SolutionStream.BatchBuildCommand(3101)) Then
            Return 1.1
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Turns a bearing in radians into quadrant form. The angle is reduced into the range 0 to π/2,
    ''' measured from the nearer of 0, π or 2π, and the quadrant is written as a prefix string. For
    ''' example, 2.0 rad lies between π/2 and π, so π − 2 = 1.1416 rad is shown as 65.41° with the
    ''' second quadrant's prefix.
    ''' </summary>
    Private Function UncheckAspect(ByVal userData As Double, ByVal pathDisposed As Object()) As String
        Dim dd As Integer, mm As Integer, ss As Double, sss As Integer, m, n As Double, sgn As String = "", par As String = "", mmm As Integer, pi As Double, mult As Integer, AccurParam As Integer, Accur As Double, parRound As Integer
        pi = 4 * Math.Atan(1)
        ' Only exact equality reaches the fixed texts for 0, 2π and the three axis directions;
        ' values a hair away take the quadrant path. Values below 0 or above 2π match no branch
        ' and are converted unchanged, with no prefix.
        If userData = 0 Or userData = 2 * pi Then
            par = SolutionStream.BatchBuildCommand(8603)
        Else
            If userData > 0 And userData < (pi / 2) Then
                userData = userData
                sgn = SolutionStream.BatchBuildCommand(8608)
            ElseIf userData = (pi / 2) Then
                par = SolutionStream.BatchBuildCommand(8615)
                ' The axis cases skip the conversion entirely by jumping to x250 with their fixed
                ' text already in par.
                GoTo x250
            ElseIf userData > (pi / 2) And userData < pi Then
                userData = pi - userData
                sgn = SolutionStream.BatchBuildCommand(8620)
            ElseIf userData = pi Then
                par = SolutionStream.BatchBuildCommand(8627)
                GoTo x250
            ElseIf userData > pi And userData < 3 * pi / 2 Then
                userData = userData - pi
                sgn = SolutionStream.BatchBuildCommand(8632)
            ElseIf userData = 3 * pi / 2 Then
                par = SolutionStream.BatchBuildCommand(8639)
                GoTo x250
            ElseIf userData > 3 * pi / 2 And userData < 2 * pi Then
                userData = 2 * pi - userData
                sgn = SolutionStream.BatchBuildCommand(8644)
            End If

            ' From here the split, rounding carries and output modes follow the same steps as the
            ' radians converter, with the quadrant prefix placed in front.
            Dim df As Double = userData * 180 / pi 'преобразуем в градусы 
            dd = Int(df)  'в градусах
            m = df - dd 'десятичные доли градуса
            mmm = Int(m * 60)  'в минутах
            n = m * 60 - mmm 'десятичные доли минут
            sss = Int(n * 60)  'в секундах
            ss = n * 60 - sss 'десятичные доли секунд

            AccurParam = Convert.ToInt32(pathDisposed(13))
            parRound = GetRound(pathDisposed(11))
            Accur = 1 / (10 ^ AccurParam)

            If ss + Accur > 1 And parRound = 3 Then
                sss = Int(n * 60 + Accur)
                ss = 0
            End If
            If n + Accur > 1 And parRound = 2 Then
                mmm = Int(m * 60 + Accur)
                n = 0
            End If
            If sss = 60 Then
                mmm += 1
                sss = 0
            End If
            If mmm = 60 Then
                dd += 1
                mmm = 0
            End If


            Select Case parRound
                Case 1 'ГГГ
                    par = sgn & BatchBuildCommand(dd + m, AccurParam) & Chr(176)
                Case 2 'ГГГ ММ
                    par = sgn & dd & Chr(176) & BatchBuildCommand((mmm + n), AccurParam) & SolutionStream.BatchBuildCommand(3555)
                Case 3 'ГГГ ММ сс
                    par = sgn & dd & Chr(176) & mmm & SolutionStream.BatchBuildCommand(3555) & BatchBuildCommand((sss + ss), AccurParam) & SolutionStream.BatchBuildCommand(2612)
            End Select

x250:   End If
        UncheckAspect = par
        Exit Function
    End Function
    ''' <summary>
    ''' Maps the rounding mode text to 1 (degrees), 2 (minutes) or 3 (seconds). Unknown text falls
    ''' back to 1.
    ''' </summary>
    Public Function GetRound(ByVal userData As String) As Integer
        If Not NetworkToken.cp Then Call Connection.BatchBuildCommand()
        If NetworkToken.cp Then

            Select Case userData
                Case SolutionStream.BatchBuildCommand(8651)
                    GetRound = 1
                Case SolutionStream.BatchBuildCommand(8674)
                    GetRound = 2
                Case SolutionStream.BatchBuildCommand(8699)
                    GetRound = 3
                Case Else
                    GetRound = 1


            End Select
        Else
            Dim frmR As New frmRegistration
            Dim intR As DialogResult = frmR.ShowDialog()
            ' -1 matches no case in the callers' Select blocks, so they produce an empty angle
            ' string.
            GetRound = -1
        End If
    End Function




End Module
End Namespace
