Partial Public Class NodeCollection
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Button2 only closes the form, so nothing in the drawing is processed.
    ''' </summary>
    Private Sub ExitWindow(ByVal o As System.Object, ByVal x As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckBox11 sits directly on Panel1, outside the four group boxes, so it stays usable while
    ''' they are disabled. Unticking it re-enables the groups with their earlier ticks intact.
    ''' </summary>
    Private Sub ToggleOptions(ByVal o As System.Object, ByVal x As System.EventArgs) Handles CheckBox11.CheckedChanged
        If Not CheckBox11.Checked Then
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            GroupBox4.Enabled = True
        Else
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the chosen processing, then closes the form. Each ContextDictionary.fp slot is read,
    ''' and a slot that is empty or Nothing is skipped, because VB compares Nothing as equal to "".
    ''' </summary>
    Private Sub ResolveConfig(ByVal o As System.Object, ByVal x As System.EventArgs) Handles Button1.Click
        ' This runs first, whichever branch follows and even when no box is ticked.
        Dim ready As Boolean = TemplateScope.ReduceProject()
        Dim y As String
        ' While CheckBox11 is ticked the individual boxes are never read, even if they stay
        ' checked inside the disabled groups.
        If CheckBox11.Checked Then
            ' All mode walks slots 0 through 13 and passes True for both flags, so each slot is
            ' handled in one call rather than two.
            y = CStr(ContextDictionary.fp(0))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(1))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            ' Runs once, after slots 0 and 1 and before slot 2, whether or not any slot was empty.
            Dim refreshed As Boolean = PcitureCollection.ReduceProject()
            y = CStr(ContextDictionary.fp(2))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(3))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(4))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(5))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(6))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(7))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(8))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(9))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(10))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(11))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(12))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            y = CStr(ContextDictionary.fp(13))
            If y <> "" Then
                Dim result As Object = ImageAttribute.ReduceProject(y, True, True)
            End If
            ' Only all mode reports completion; the per-box branch closes without a message.
            LineOptions.acs("Done")
        Else
            ' Per-box mode covers slots 0 through 10 only, so slots 11 to 13 are reached only
            ' through CheckBox11. Each slot is read only when at least one box of its pair is
            ' ticked.
            If ChkDelNewZUElement.Checked Or ChkDelNewZU.Checked Then
                y = CStr(ContextDictionary.fp(0))
                If y <> "" Then
                    ' The first box of a pair passes (True, False) and the second passes (False,
                    ' True). When both are ticked the slot gets two calls, in that order, not one
                    ' call with both flags.
                    If ChkDelNewZUElement.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If ChkDelNewZU.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If chkDelCHZUElement.Checked Or chkDelCHZUGrp.Checked Then
                y = CStr(ContextDictionary.fp(1))
                If y <> "" Then
                    If chkDelCHZUElement.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If chkDelCHZUGrp.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If CheckBox1.Checked Or CheckBox2.Checked Then
                y = CStr(ContextDictionary.fp(2))
                If y <> "" Then
                    If CheckBox1.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                        ' Here the refresh follows only the CheckBox1 call on slot 2, before any
                        ' CheckBox2 call on the same slot.
                        Dim refreshed As Boolean = PcitureCollection.ReduceProject()
                    End If
                    If CheckBox2.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If OZParcObj.Checked Or OZParcGrp.Checked Then
                y = CStr(ContextDictionary.fp(3))
                If y <> "" Then
                    If OZParcObj.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If OZParcGrp.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If chkElemKd.Checked Or ChkGroupKD.Checked Then
                y = CStr(ContextDictionary.fp(4))
                If y <> "" Then
                    If chkElemKd.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If ChkGroupKD.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If OKSParcObj.Checked Or OKSParcGrp.Checked Then
                y = CStr(ContextDictionary.fp(5))
                If y <> "" Then
                    If OKSParcObj.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If OKSParcGrp.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If CheckBox3.Checked Or CheckBox4.Checked Then
                y = CStr(ContextDictionary.fp(6))
                If y <> "" Then
                    If CheckBox3.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If CheckBox4.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If CheckBox9.Checked Or CheckBox10.Checked Then
                y = CStr(ContextDictionary.fp(7))
                If y <> "" Then
                    If CheckBox9.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If CheckBox10.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If CheckBox12.Checked Or CheckBox13.Checked Then
                y = CStr(ContextDictionary.fp(8))
                If y <> "" Then
                    If CheckBox12.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If CheckBox13.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If CheckBox14.Checked Or CheckBox15.Checked Then
                y = CStr(ContextDictionary.fp(9))
                If y <> "" Then
                    If CheckBox14.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If CheckBox15.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
            If chkNewSmegZUElement.Checked Or chkNewSmegZUGroup.Checked Then
                y = CStr(ContextDictionary.fp(10))
                If y <> "" Then
                    If chkNewSmegZUElement.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, True, False)
                    End If
                    If chkNewSmegZUGroup.Checked Then
                        Dim result As Object = ImageAttribute.ReduceProject(y, False, True)
                    End If
                End If
            End If
        End If
        ' Runs on every path through this handler, including when nothing was ticked or every slot
        ' was empty.
        ContextDictionary.acm()
        Me.Close()
    End Sub

End Class
