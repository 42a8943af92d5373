' Copies a two-dimensional string table into a late-bound automation object, first trying to
' attach to a running instance and otherwise creating one. The object's program identifier and
' every member name used on it come from SolutionStream.BatchBuildCommand by number, so all calls
' go through CallByName. userData holds fields in its first dimension and rows in its second,
' while pathDisposed supplies the layout choice, the header flag and two text prefixes.
' UncheckAspect turns one property off before filling and back on afterwards, and after a failure
' RestoreScreenUpdating sets it back. When Connection.BatchBuildCommand() is false, a registration
' form is shown and nothing is written.
Imports System.Windows.Forms

Namespace CyroLia.c
Partial Module DeploymentAttribute
    ''' <summary>
    ''' userData must have at least 7 fields per row, or at least 22 when pathDisposed(41) is 100,
    ''' because field indexes up to 21 are read there. A missing field raises, and control lands at
    ''' end_ with the error shown. pathDisposed is only read here.
    ''' </summary>
    Public Sub UncheckAspect(ByVal userData(,) As String, ByRef pathDisposed() As Object)
        Dim I As Long
        Dim c As Integer
        Dim layouts As Object
        Dim layoutid As Object
        Dim nRet As Integer
        Dim i2 As Long
        Dim J As Long
        Dim k As Long
        Dim varutilname(,) As String
        Dim endprop As DialogResult

        ' The else branch shows DaldaTor.frmRegistration modally and skips the whole export.
        If Connection.BatchBuildCommand() Then
            layoutid = Nothing
            varutilname = Nothing
            On Error GoTo end_
            nRet = 1
            On Error Resume Next
            Err.Clear()
            ' GetObject with an empty path attaches to an already running instance. Err.Clear just
            ' above makes sure the Err.Number test below sees only this call's failure.
            layoutid = GetObject(, SolutionStream.BatchBuildCommand(3129))
            ' If CreateObject also fails under Resume Next, layoutid stays Nothing, the first
            ' CallByName below raises, and end_ shows the "could not start" message.
            If Err.Number > 0 Then
                layoutid = CreateObject(SolutionStream.BatchBuildCommand(3129))
            End If
            ' From here on, any failure jumps straight to end_ and skips the rest of the export.
            ' The warning there also reports later failures and switches screen updating back on.
            On Error GoTo end_
            CallByName(layoutid, SolutionStream.BatchBuildCommand(3164), CallType.Let, True)
            CallByName(layoutid, SolutionStream.BatchBuildCommand(3179), CallType.Let, 1)
            CallByName(CallByName(layoutid, SolutionStream.BatchBuildCommand(3218), CallType.Get), SolutionStream.BatchBuildCommand(3237), CallType.Method)
            ' This is set back to True once the table is filled. A failure in between is reset
            ' at end_.
            CallByName(layoutid, SolutionStream.BatchBuildCommand(3244), CallType.Let, False)
            ' layouts is the item at index 1 of the collection returned by member 3273, and every
            ' cell write below goes to it.
            layouts = CallByName(layoutid, SolutionStream.BatchBuildCommand(3273), CallType.Get, 1)
            CallByName(layouts, SolutionStream.BatchBuildCommand(3286), CallType.Let, SolutionStream.BatchBuildCommand(3295))
            CallByName(layouts, SolutionStream.BatchBuildCommand(3304), CallType.Let, True)
            i2 = UBound(userData, 2)
            J = UBound(userData, 2)
            For I = 0 To J
                ' ReDim Preserve may only resize the last dimension, so rows are kept in the
                ' second dimension. The array grows by one row each pass, with the field count
                ' of userData fixed.
                ReDim Preserve varutilname(UBound(userData, 1), I)
                ' Fields 0 to 6 are copied one by one and the loop below copies the rest, so a
                ' table with fewer than 7 fields raises here. For userData(21, 4), varutilname
                ' ends as (21, 4), which is 22 fields by 5 rows.
                varutilname(0, I) = userData(0, I)
                varutilname(1, I) = userData(1, I)
                varutilname(2, I) = userData(2, I)
                varutilname(3, I) = userData(3, I)
                varutilname(4, I) = userData(4, I)
                varutilname(5, I) = userData(5, I)
                varutilname(6, I) = userData(6, I)
                ' If the last field index is below 7, this loop simply does not run.
                For k = 7 To UBound(userData, 1)
                    varutilname(k, I) = userData(k, I)
                Next k
            Next I
            ' Late-bound comparison of the Object element. The value 100 selects the 15-column
            ' layout, and any other value selects the 7-column one. Each layout uses its own item
            ' key for the formatting step and for the final method call.
            If pathDisposed(41) = 100 Then
                CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(3430)), SolutionStream.BatchBuildCommand(3365), CallType.Let, SolutionStream.BatchBuildCommand(3390))
                ' A flag of 1 writes header text into row 1 and leaves c at 1, so data starts at
                ' row 2. Otherwise c keeps its default of 0 and data starts at row 1. For example,
                ' with a header and 3 rows, the data goes to rows 2, 3 and 4.
                If pathDisposed(17) = 1 Then
                    c = 1
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3786))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3797))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3848))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3883))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3912))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 6), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3951))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 7), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3980))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 8), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3995))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 9), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4020))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 10), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4043))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 11), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4102))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 12), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4177))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 13), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4230))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 14), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4287))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 15), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4350))
                End If
                ' If userData had no rows, the copy loop never ran and varutilname is still
                ' Nothing. UBound then raises, and control goes to end_.
                J = UBound(varutilname, 2)
                For I = 0 To J
                    ' c counts output rows and continues from the header row, or from 0 when there
                    ' is none.
                    c = c + 1
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 1, varutilname(0, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 2, varutilname(1, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 3, varutilname(2, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 4, varutilname(3, I))
                    ' Field 4 is skipped in this layout, so columns 5 and 6 take fields 5 and 6.
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 5, varutilname(5, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 6, varutilname(6, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 7, Math.Round(Convert.ToDouble(varutilname(9, I))))
                    ' Columns 8 and 9 are the text of pathDisposed(39) and pathDisposed(40) joined
                    ' in front of fields 12 and 15.
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 8, pathDisposed(39) & varutilname(12, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 9, pathDisposed(40) & varutilname(15, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 10, varutilname(17, I))
                    ' Columns 10 and 11 take fields 17 and 16 in that swapped order. Columns 12 to
                    ' 15 then take fields 18 to 21.
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 11, varutilname(16, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 12, varutilname(18, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 13, varutilname(19, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 14, varutilname(20, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 15, varutilname(21, I))
                Next I
                ' This runs only after every row is written, so the method fetched by key 4439
                ' acts on the filled grid.
                CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(4439)), SolutionStream.BatchBuildCommand(3415), CallType.Method)
            Else
                CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(3558)), SolutionStream.BatchBuildCommand(3365), CallType.Let, SolutionStream.BatchBuildCommand(3390))
                ' The 7-column header reuses several of the 15-column header strings in a
                ' different order, plus one of its own (4409).
                If pathDisposed(17) = 1 Then
                    c = 1
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3786))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3951))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3980))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4409))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4287))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 6), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4350))
                    CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Get, c, 7), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(4043))
                End If
                J = UBound(varutilname, 2)
                For I = 0 To J
                    c = c + 1
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 1, varutilname(0, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 2, varutilname(1, I))
                    If varutilname(2, I) <> "" Then
                        CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 3, Math.Round(Convert.ToDouble(varutilname(2, I))))
                    Else
                        CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 3, "")
                    End If
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 4, varutilname(3, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 5, varutilname(4, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 6, varutilname(5, I))
                    CallByName(layouts, SolutionStream.BatchBuildCommand(3393), CallType.Let, c, 7, varutilname(6, I))
                Next I
                CallByName(CallByName(layouts, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(4439)), SolutionStream.BatchBuildCommand(3415), CallType.Method)
            End If
            ' On success the property is set back here, and execution then falls through into
            ' end_. There Err.Number is 0, so no message is shown.
            CallByName(layoutid, SolutionStream.BatchBuildCommand(3244), CallType.Let, True)
end_:
            ' layoutid is Nothing only when both attaching and creating failed.
            If layoutid Is Nothing Then
                MessageBox.Show(SolutionStream.BatchBuildCommand(3565) & Environment.NewLine & SolutionStream.BatchBuildCommand(3626), SolutionStream.BatchBuildCommand(3723), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf Err.Number <> 0 Then
                ' Any later failure lands here with its description shown. RestoreScreenUpdating
                ' then sets back the property that was switched off before filling, so that a
                ' failure part way through does not leave it off.
                MessageBox.Show(Err.Description, SolutionStream.BatchBuildCommand(3723), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                RestoreScreenUpdating(layoutid)
            End If
            ' Only the references are dropped here. No method is called to close the object or end
            ' the instance.
            layoutid = Nothing
            layouts = Nothing
        Else
            ' The dialog result in endprop is not inspected, and the method ends after the form
            ' closes.
            Dim sb As New DaldaTor.frmRegistration
            endprop = sb.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Sets the same property that UncheckAspect turns off before filling the table back to True.
    ''' </summary>
    Private Sub RestoreScreenUpdating(ByVal app As Object)
        ' Resume Next keeps a failed set, such as on an instance that is already gone, from
        ' raising while the caller is still inside its own error path.
        On Error Resume Next
        CallByName(app, SolutionStream.BatchBuildCommand(3244), CallType.Let, True)
    End Sub
End Module
End Namespace
