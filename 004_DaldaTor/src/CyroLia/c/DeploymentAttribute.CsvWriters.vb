' Exports a two-dimensional string table to a delimited text file, one line per row. The public
' BatchBuildCommand copies the caller's table, reshapes it into a 15- or 7-column grid with an
' optional header row, and passes it to the overload that asks for a file name, writes the file
' and then starts a process on that path. The String-returning overload writes the same layout to
' a path it builds itself. Every overload runs only when Connection.BatchBuildCommand() is True;
' otherwise it shows the registration form modally and writes nothing.
Imports System.IO
Imports System.Text

Imports LibraryFunction
Imports LibraryStream

Imports System.Drawing.Imaging
Imports System.Resources.ResXFileRef
Imports System.Resources.ResXResourceWriter


Namespace CyroLia.c
Partial Friend Module DeploymentAttribute


    ''' <summary>
    ''' Returns the written path on success, "" if writing fails, and Nothing when userData is empty
    ''' or the connection check fails.
    ''' </summary>
    Private Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed(,) As String, ByVal syncObjectSet As String) As String

        BatchBuildCommand = Nothing

        If Connection.BatchBuildCommand() = True Then

            Dim avi As Long, io As String, fb As Object

            Dim ay As Object

            io = ""
            On Error Resume Next
            ' With an empty syncObjectSet, io stays "", so the file name is userData plus the
            ' fixed suffix.
            If syncObjectSet = "" Then
                fb = Guid.NewGuid.ToString
            ElseIf Len(syncObjectSet) < 3 Then
                fb = Guid.NewGuid.ToString
                io = syncObjectSet & Mid(fb, 2, 36)
            Else
                io = syncObjectSet
            End If

            ' Three different substrings in the name part are each replaced by the same string.
            ' This happens before userData is prefixed, so userData itself is left unchanged.
            io = io.Replace(SolutionStream.BatchBuildCommand(3768), SolutionStream.BatchBuildCommand(3771))
            io = io.Replace(SolutionStream.BatchBuildCommand(3774), SolutionStream.BatchBuildCommand(3771))
            io = io.Replace(SolutionStream.BatchBuildCommand(3101), SolutionStream.BatchBuildCommand(3771))

            io = userData & io & SolutionStream.BatchBuildCommand(3777)
            If Len(userData) > 0 Then

                ' From here any exception jumps to Cancel, so a half-written file yields "" and
                ' not the path.
                On Error GoTo Cancel
                ' Passing False overwrites any existing file; the text uses the platform's default
                ' encoding.
                Using objWriter As New System.IO.StreamWriter(io, False, System.Text.Encoding.Default)

                    ' Dimension 2 holds rows and dimension 1 holds columns. Both loops start at 1,
                    ' so row 0 and column 0 are never written.
                    avi = UBound(pathDisposed, 2)
                    ay = UBound(pathDisposed, 1)
                    For cv As Long = 1 To avi Step 1
                        Dim bb As String = ""
                        For i As Long = 1 To ay Step 1
                            ' The separator goes only between fields. For columns 1 to 3 holding
                            ' a, b and c, the line is a, separator, b, separator, c.
                            If i = ay Then
                                bb = bb & pathDisposed(i, cv)
                            Else
                                bb = bb & pathDisposed(i, cv) & SolutionStream.BatchBuildCommand(1142)
                            End If
                        Next i
                        objWriter.WriteLine(bb)
                    Next cv
                End Using
Return io
' Reached only through the error handler, because a successful write returns first.
Cancel:
                BatchBuildCommand = ""

            End If
        Else
            ' The dialog's result is not used; the function then returns Nothing.
            Dim bac As New DaldaTor.frmRegistration
            Dim result As DialogResult = bac.ShowDialog()
        End If


    End Function

    ''' <summary>
    ''' userData is never read. The file name comes from ae after an OK result, and an empty name
    ''' writes nothing.
    ''' </summary>
    Private Sub BatchBuildCommand(ByVal userData As Long, ByVal pathDisposed(,) As String)

        If Connection.BatchBuildCommand() = True Then

            Dim bato As Integer

            Dim baba As Object, avi As Long, io As String, fr As String

            On error resume next
            If ae.ShowDialog = DialogResult.OK Then
                fr = ae.FileName
                If Len(fr) > 0 Then

                    bato = FreeFile()
                    avi = UBound(pathDisposed, 2)
                    baba = UBound(pathDisposed, 1)
                    On Error GoTo Cancel
                    ' Uses the same 1-based row and column layout as the String overload, and an
                    ' existing file is overwritten.
                    Using objWriter As New System.IO.StreamWriter(fr, False, System.Text.Encoding.Default)

                        For cv As Long = 1 To avi Step 1
                            io = ""
                            For i As Long = 1 To baba Step 1
                                If i = baba Then
                                    io = io & pathDisposed(i, cv)
                                Else
                                    io = io & pathDisposed(i, cv) & SolutionStream.BatchBuildCommand(1142)
                            End If
                            Next i
                            objWriter.WriteLine(io)
                        Next cv
                    End Using

                    ' Errors are ignored from here, so a failure to start the process does not
                    ' undo the write.
                    On Error Resume Next
                    Dim p As New Process
                    ' The full path, wrapped on both sides by the same string, is the only
                    ' argument given to the started program.
                    p.StartInfo = New System.Diagnostics.ProcessStartInfo(SolutionStream.BatchBuildCommand(3110), SolutionStream.BatchBuildCommand(2612) & New System.IO.DirectoryInfo(fr).FullName & SolutionStream.BatchBuildCommand(2612))
                    p.Start()

                End If
            End If
' A write error jumps here and skips the process launch.
Cancel:
        Else
            Dim bac As New DaldaTor.frmRegistration
            Dim result As DialogResult = bac.ShowDialog()
        End If


    End Sub

    Public Sub BatchBuildCommand(ByVal userData(,) As String, ByRef pathDisposed() As Object)


        If Connection.BatchBuildCommand() = True Then

            Dim style As Long
            Dim pattern As Long, avi As Integer, ay As Integer, baba As Long

            Dim bc(,) As String = Nothing
            Dim fb(,) As String

            On Error GoTo Cancel
            ay = 1
            baba = UBound(userData, 2)

            ' Copies every column of every row into bc, growing its last dimension by one each
            ' pass, so bc ends with the same bounds as userData.
            For i As Long = 0 To baba Step 1
                ReDim Preserve bc(UBound(userData, 1), style)
                bc(0, style) = userData(0, i)
                bc(1, style) = userData(1, i)
                bc(2, style) = userData(2, i)
                bc(3, style) = userData(3, i)
                bc(4, style) = userData(4, i)
                bc(5, style) = userData(5, i)
                bc(6, style) = userData(6, i)
                For j As Long = 7 To UBound(userData, 1) Step 1
                    bc(j, style) = userData(j, i)
                Next j
                style = style + 1
            Next i

            ' pattern is the last row index, so rows 0 to pattern are emitted. Five input rows
            ' give pattern 4.
            pattern = UBound(bc, 2)
            ' A value of 100 selects the 15-column layout, and any other value selects the
            ' 7-column one.
            If pathDisposed(41) = 100 Then

                ReDim fb(15, pattern + 1)

                ' With a header, it fills row 1 and data starts at row 2, so the grid needs
                ' pattern+2 rows instead of pattern+1.
                If pathDisposed(17) = 1 Then

                    ReDim fb(15, pattern + 2)
                    avi = 1
                    fb(1, avi) = SolutionStream.BatchBuildCommand(3786)
                    fb(2, avi) = SolutionStream.BatchBuildCommand(3797)
                    fb(3, avi) = SolutionStream.BatchBuildCommand(3848)
                    fb(4, avi) = SolutionStream.BatchBuildCommand(3883)
                    fb(5, avi) = SolutionStream.BatchBuildCommand(3912)
                    fb(6, avi) = SolutionStream.BatchBuildCommand(3951)
                    fb(7, avi) = SolutionStream.BatchBuildCommand(3980)
                    fb(8, avi) = SolutionStream.BatchBuildCommand(3995)
                    fb(9, avi) = SolutionStream.BatchBuildCommand(4020)
                    fb(10, avi) = SolutionStream.BatchBuildCommand(4043)
                    fb(11, avi) = SolutionStream.BatchBuildCommand(4102)
                    fb(12, avi) = SolutionStream.BatchBuildCommand(4177)
                    fb(13, avi) = SolutionStream.BatchBuildCommand(4230)
                    fb(14, avi) = SolutionStream.BatchBuildCommand(4287)
                    fb(15, avi) = SolutionStream.BatchBuildCommand(4350)

                End If

                For style = 0 To pattern Step 1
                    avi = avi + 1
                    fb(1, avi) = bc(0, style)
                    fb(2, avi) = bc(1, style)
                    ' This layout reads source field 23, so each input row needs at least 24
                    ' columns.
                    fb(3, avi) = bc(23, style)
                    fb(4, avi) = bc(3, style)
                    fb(5, avi) = bc(5, style)
                    fb(6, avi) = bc(6, style)
                    ' There is no empty check here, so an empty or non-numeric value throws and
                    ' jumps to Cancel, and nothing is saved. Math.Round rounds half to even, so
                    ' 2.5 becomes 2.
                    fb(7, avi) = Math.Round(Convert.ToDouble(bc(9, style)))
                    ' pathDisposed(39) and pathDisposed(40) are prefixed to fields 12 and 15.
                    fb(8, avi) = pathDisposed(39) & bc(12, style)
                    fb(9, avi) = pathDisposed(40) & bc(15, style)
                    fb(10, avi) = bc(17, style)
                    fb(11, avi) = bc(16, style)
                    fb(12, avi) = bc(18, style)
                    fb(13, avi) = bc(19, style)
                    fb(14, avi) = bc(20, style)
                    fb(15, avi) = bc(21, style)


                Next style

            Else

                ReDim fb(7, pattern + 1)

                If pathDisposed(17) = 1 Then

                    ReDim fb(7, pattern + 2)
                    avi = 1
                    fb(1, avi) = SolutionStream.BatchBuildCommand(3786)
                    fb(2, avi) = SolutionStream.BatchBuildCommand(3951)
                    fb(3, avi) = SolutionStream.BatchBuildCommand(3980)
                    fb(4, avi) = SolutionStream.BatchBuildCommand(4409)
                    fb(5, avi) = SolutionStream.BatchBuildCommand(4287)
                    fb(6, avi) = SolutionStream.BatchBuildCommand(4350)
                    fb(7, avi) = SolutionStream.BatchBuildCommand(4043)

                End If


                For style = 0 To pattern Step 1
                    avi = avi + 1
                    fb(1, avi) = bc(0, style)
                    fb(2, avi) = bc(1, style)

                    ' An empty value is kept empty here instead of being converted, unlike the
                    ' 15-column branch.
                    If bc(2, style) <> "" Then
                        fb(3, avi) = Math.Round(Convert.ToDouble(bc(2, style)))
                    Else
                        fb(3, avi) = ""
                    End If

                    fb(4, avi) = SolutionStream.BatchBuildCommand(4436) & bc(3, style)
                    fb(5, avi) = bc(4, style)
                    fb(6, avi) = bc(5, style)
                    fb(7, avi) = bc(6, style)

                Next style

            End If
            ' pattern is passed only to satisfy the signature; the callee ignores it and writes
            ' fb.
            BatchBuildCommand(pattern, fb)


' Any conversion or indexing error lands here, silently skipping the save.
Cancel:
        Else
            Dim bac As New DaldaTor.frmRegistration
            Dim result As DialogResult = bac.ShowDialog()
        End If
    End Sub


End Module
End Namespace
