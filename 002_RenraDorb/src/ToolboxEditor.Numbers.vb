' ToolboxEditor's routines that this part's copy lacks and 004's ViewStack (the same module, readable) holds: written from it over the same string offsets (DeviceSite), with AspectContext for its point type (x pathHeader, y messageEnabled, number j); without a licence each shows the licence dialog and gives the twin's fallback.

Partial Module ToolboxEditor
    ''' <summary>True when text equals one of the items; an empty array gives False.</summary>
    Friend Function NavigateCondition(ByVal vFirstPt() As Object, ByVal key As String) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            If vFirstPt Is Nothing OrElse UBound(vFirstPt) = -1 Then Return False
            For i As Integer = 0 To UBound(vFirstPt)
                If key = vFirstPt(i) Then Return True
            Next
            Return False
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return False
        End If
    End Function

    ''' <summary>
    ''' True when a point lies within 0.001 of (vPt(0), vPt(1)) in both axes and, when field is not
    ''' empty, also carries that number; an empty list gives False.
    ''' </summary>
    Friend Function NavigateCondition(ByVal vPt() As Double, ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal field As String) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            If arrExclusions.Count = 0 Then Return False
            For Each p As AspectContext In arrExclusions
                If field = "" OrElse p.j = field Then
                    If Math.Abs(p.pathHeader - vPt(0)) < 0.001 AndAlso Math.Abs(p.messageEnabled - vPt(1)) < 0.001 Then Return True
                End If
            Next
            Return False
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return True
        End If
    End Function

    ''' <summary>
    ''' The number after a label: the tail runs back to the last of the markers (strings 3768 and
    ''' 3774, and 5897 when withSub is set), prefix is taken out, leading non-digits are skipped
    ''' and the first run of digits plus 1 is returned (with withSub, marker 5897 is passed over
    ''' inside the run); no digits give 1.
    ''' </summary>
    Private Function NextNumber(ByVal label As String, ByVal prefix As String, ByVal withSub As Boolean) As Long
        Dim ch As String
        Dim tail As String = ""
        Dim text As String = label
        Do While text <> ""
            ch = Right(text, 1)
            tail = ch + tail
            text = Left(text, Len(text) - 1)
            If ch = DeviceSite.NavigateReference(3768) Or ch = DeviceSite.NavigateReference(3774) Or (withSub AndAlso ch = DeviceSite.NavigateReference(5897)) Then Exit Do
        Loop
        text = Replace(tail, prefix, "")
        Dim digits As String = ""
        Dim leading As Boolean = True
        Do While text <> ""
            ch = Left(text, 1)
            If IsNumeric(ch) Then
                digits = digits + ch
                leading = False
            ElseIf withSub Then
                If ch <> DeviceSite.NavigateReference(5897) Then Exit Do
            ElseIf Not leading Then
                Exit Do
            End If
            text = Right(text, Len(text) - 1)
        Loop
        If digits = "" Then Return 1
        Return CLng(digits) + 1
    End Function

    Friend Function NavigateCondition(ByVal key As String, ByVal handle As String) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Return NextNumber(key, handle, False)
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    Friend Function SearchServer(ByVal key As String, ByVal range As String) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Return NextNumber(key, range, True)
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>
    ''' The first free point number: the digits of each label that is not a plain number (and not
    ''' string 8726) are taken as used; the lowest unused from 1 is returned, else the highest plus 1.
    ''' </summary>
    Friend Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext)) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            Dim used As New List(Of Integer)
            Dim maxNumber As Long = 0
            For Each p As AspectContext In arrExclusions
                If CLng(aaz(p.j)) = 0 And Not (p.j = DeviceSite.NavigateReference(8726)) Then
                    Dim n As Integer = NavigateCondition(p.j)
                    used.Add(n)
                    If n > maxNumber Then maxNumber = n
                End If
            Next
            For i As Long = 1 To maxNumber
                If Not used.Contains(CInt(i)) Then Return i
            Next
            Return maxNumber + 1
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>The first index whose x and y each lie within 0.001 of the point; -1 for none.</summary>
    Friend Function aay(ByVal arr As System.Collections.Generic.List(Of AspectContext), ByVal Point As AspectContext) As Long
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            For z As Integer = 0 To arr.Count - 1
                If Math.Abs(Point.pathHeader - arr(z).pathHeader) < 0.001 And Math.Abs(Point.messageEnabled - arr(z).messageEnabled) < 0.001 Then Return z
            Next
            Return -1
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return -1
        End If
    End Function

    ''' <summary>True when a point whose label is not a plain number carries digits equal to locator.</summary>
    Friend Function NavigateCondition(ByVal arrExclusions As System.Collections.Generic.List(Of AspectContext), ByVal locator As Long) As Boolean
        If Not AssemblySet.eo Then
            Dim licensed As Boolean = ClientEventArgs.NavigateCondition()
        End If
        If AssemblySet.eo Then
            For Each p As AspectContext In arrExclusions
                If aaz(p.j) = 0 And NavigateCondition(p.j) = locator Then Return True
            Next
            Return False
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return False
        End If
    End Function
End Module
