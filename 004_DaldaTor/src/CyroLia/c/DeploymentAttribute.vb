' Reads point records from a delimited text file into TPoint arrays and finds a MyLine in a list
' whose endpoints match two given points within a tolerance. Both public routines first pass a
' licence check (Connection.BatchBuildCommand or NetworkToken.cp) and otherwise only show a modal
' frmRegistration form. The loader's pathCache argument picks one of three line layouts. Layouts 1
' and 2 build a primary array da and a secondary array ij, then join them into the ByRef output.
' The private numeric helper parses the secondary coordinates and turns bad input into 0.
Imports System.IO
Imports Ionic.Zip
Imports System.Text
Imports System.Web.Script.Serialization
Imports DaldaTor


Namespace CyroLia.c
    Partial Module DeploymentAttribute
        ''' <summary>
        ''' Folder-browser and save-file dialogs shared at module level, with their captions and
        ''' filter taken from SolutionStream.BatchBuildCommand.
        ''' </summary>
        Private userData As New System.Windows.Forms.FolderBrowserDialog With {.Description = SolutionStream.BatchBuildCommand(6388)}
        Private ae As New System.Windows.Forms.SaveFileDialog With {.Filter = SolutionStream.BatchBuildCommand(6449), _
                                                                    .RestoreDirectory = True, _
                                                                            .Title = SolutionStream.BatchBuildCommand(6496), _
                                                                     .FilterIndex = 1}


#Region " Load Elect From Dwg Local"

        ''' <summary>
        ''' Returns the points through pathDisposed and a count through userData. Both are
        ''' overwritten, so callers should pass variables they don't need to keep.
        ''' </summary>
        Public Sub BatchBuildCommand(ByRef userData As Long, ByRef pathDisposed() As TPoint, _
                 ByVal syncObjectSet As String, _
                 ByVal pathCache As Integer)


            If Connection.BatchBuildCommand() Then
                ' From here on, any runtime error skips the failing statement and carries on, so
                ' bad lines or out-of-range fields don't stop the load.
                On Error Resume Next

                Dim da() As TPoint = Nothing, ij() As TPoint = Nothing, n As Integer, k As Long, r As Long
                Dim ao As String, apa As Object, l As System.Windows.Forms.DialogResult
                If syncObjectSet.Length > 0 Then

                    ' Encoding.Default is the system ANSI code page, so the file is expected in
                    ' that encoding rather than UTF-8.
                    Using strReadFile As IO.StreamReader = New IO.StreamReader(syncObjectSet, Encoding.Default)

                        ao = ""

                        Do Until ao Is Nothing
                            ao = Nothing
                            ao = strReadFile.ReadLine
                            If ao Is Nothing Then Exit Do
                            ' Each line is split on a separator from SolutionStream. The field
                            ' positions used below depend on the pathCache layout.
                            apa = Split(ao, SolutionStream.BatchBuildCommand(1142))

                            If pathCache = 0 Then
                                ' The slot is grown before the line is checked. If a line is then
                                ' skipped, n is not advanced and the next valid line overwrites
                                ' the same slot.
                                ReDim Preserve da(n)
                                da(n).sIdNum = apa(0)
                                If apa.Length >= 1 Then
                                    ' Lines whose coordinate fields fail the ViewStack check are
                                    ' skipped. Field 1 is stored as y and field 2 as x.
                                    If Not (ViewStack.BatchBuildCommand(apa(1))) Or Not ViewStack.BatchBuildCommand(apa(2)) Then Continue Do
                                    da(n).y = CDbl(NetworkToken.ChangeMethod(apa(1)))
                                    da(n).x = CDbl(NetworkToken.ChangeMethod(apa(2)))
                                Else
                                    da(n).sIdNum = SolutionStream.BatchBuildCommand(1158)
                                    da(n).y = 0.0#
                                    da(n).x = 0.0#
                                End If
                                n = n + 1
                                ' In layout 0, k tracks the number of accepted points and becomes
                                ' the returned count.
                                k = n

                            ElseIf pathCache = 1 Then
                                ' Layout 1 only takes lines whose first field contains both marker
                                ' strings. Any other line is ignored without growing either array.
                                If (apa(0).ToString.Contains(SolutionStream.BatchBuildCommand(1161))) And (apa(0).ToString.Contains(SolutionStream.BatchBuildCommand(1164))) Then
                                    ReDim Preserve da(k)
                                    ReDim Preserve ij(r)
                                    ' The id joins fields 1 and 2 as strings, so "A" and "12" give
                                    ' "A12". Both arrays share the id so their entries stay paired
                                    ' by index.
                                    da(k).sIdNum = apa(1) + apa(2)
                                    ij(r).sIdNum = apa(1) + apa(2)

                                    If apa.Length >= 5 Then
                                        If Not (ViewStack.BatchBuildCommand(apa(5))) Or Not ViewStack.BatchBuildCommand(apa(6)) Then Continue Do
                                        da(k).y = CDbl(NetworkToken.ChangeMethod(apa(5)))
                                        da(k).x = CDbl(NetworkToken.ChangeMethod(apa(6)))
                                        da(k).sMark = apa(8)
                                        da(k).s = apa(7)

                                        ' The secondary point reads fields 3 and 4 through the
                                        ' tolerant helper, so an empty or non-numeric value
                                        ' becomes 0 instead of skipping the line.
                                        ij(r).y = BatchBuildCommand(apa(3))
                                        ij(r).x = BatchBuildCommand(apa(4))
                                        ij(r).sMark = apa(8)
                                        ij(r).s = apa(7)
                                        ij(r).Formula = SolutionStream.BatchBuildCommand(1167)
                                    Else
                                        da(k).sIdNum = SolutionStream.BatchBuildCommand(1158)
                                        da(k).y = 0.0#
                                        da(k).x = 0.0#

                                        ij(r).sIdNum = SolutionStream.BatchBuildCommand(1158)
                                        ij(r).y = 0.0#
                                        ij(r).x = 0.0#
                                    End If
                                    k = k + 1
                                    r = r + 1
                                End If

                            ElseIf pathCache = 2 Then

                                ' Layout 2 uses the same filter and pairing as layout 1, but the
                                ' attributes sit in fields 7, 8, 10 and 11.
                                If (apa(0).ToString.Contains(SolutionStream.BatchBuildCommand(1161))) And _
                                    (apa(0).ToString.Contains(SolutionStream.BatchBuildCommand(1164))) Then

                                    ReDim Preserve da(k)
                                    ReDim Preserve ij(r)
                                    da(k).sIdNum = apa(1) + apa(2)
                                    ij(r).sIdNum = apa(1) + apa(2)

                                    If apa.Length >= 5 Then

                                        If Not (ViewStack.BatchBuildCommand(apa(5))) Or Not ViewStack.BatchBuildCommand(apa(6)) Then Continue Do
                                        da(k).y = CDbl(NetworkToken.ChangeMethod(apa(5)))
                                        da(k).x = CDbl(NetworkToken.ChangeMethod(apa(6)))

                                        da(k).sMark = apa(11)
                                        da(k).s = apa(10)
                                        da(k).b = apa(7)
                                        da(k).l = apa(8)

                                        ij(r).y = BatchBuildCommand(apa(3))
                                        ij(r).x = BatchBuildCommand(apa(4))
                                        ij(r).sMark = apa(11)
                                        ij(r).s = apa(10)
                                        ij(r).b = apa(7)
                                        ij(r).l = apa(8)
                                        ij(r).Formula = SolutionStream.BatchBuildCommand(1167)

                                    Else
                                        da(k).sIdNum = SolutionStream.BatchBuildCommand(1158)
                                        da(k).y = 0.0#
                                        da(k).x = 0.0#

                                        ij(r).sIdNum = SolutionStream.BatchBuildCommand(1158)
                                        ij(r).y = 0.0#
                                        ij(r).x = 0.0#
                                    End If
                                    k = k + 1
                                    r = r + 1
                                End If
                            End If

                        Loop
                    End Using
                End If
                ' Layout 0 returns da as is, with k as the count.
                If pathCache = 0 Then
                    pathDisposed = da
                    userData = k
                ElseIf pathCache = 1 Then
                    pathDisposed = da
                    userData = k + r
                    ' The output is grown to upper bound k+r so the ij entries can follow the da
                    ' entries. With k=3 and r=2 the bound is 5.
                    ReDim Preserve pathDisposed(userData)
                    For n = 0 To r
                        ' A secondary point left at the origin loses its id, marking it as holding
                        ' no coordinates.
                        If ij(n).x = 0.0# And ij(n).y = 0.0# Then
                            ij(n).sIdNum = ""
                        End If
                        ' ij(n) goes to index n+1+k. With k=3, ij(0) lands at index 4, and index 3
                        ' stays a default TPoint between the two groups.
                        pathDisposed(n + 1 + k) = ij(n)
                    Next

                ElseIf pathCache = 2 Then
                    pathDisposed = da
                    userData = k + r
                    ReDim Preserve pathDisposed(userData)
                    For n = 0 To r
                        If ij(n).x = 0.0# And ij(n).y = 0.0# Then
                            ij(n).sIdNum = ""
                        End If
                        pathDisposed(n + 1 + k) = ij(n)
                    Next
                End If

            Else : Dim ooo As New frmRegistration
                ' With no valid licence, the loader only shows the form. Nothing is loaded and the
                ' ByRef arguments stay as they were.
                Dim l As System.Windows.Forms.DialogResult = ooo.ShowDialog

            End If


        End Sub
        ''' <summary>
        ''' Parses a coordinate leniently and falls back to 0 on any failure.
        ''' </summary>
        Private Function BatchBuildCommand(ByVal value As Object) As Double
            On Error GoTo action

            ' An empty value gives 0 at once.
            If value.ToString = "" Then Return 0

            ' Only text starting with a digit is converted, so "12.5" parses but "-3" or ".5"
            ' returns 0.
            If Char.IsDigit(value.ToString.Chars(0)) Then
                Return CDbl(NetworkToken.ChangeMethod(value.ToString))
            Else
                Return 0
            End If
' Any conversion error jumps here and also returns 0.
action:
            Return 0
        End Function

        ''' <summary>
        ''' Finds a line by its two endpoints in either direction. The arguments are start x, start
        ''' y, end x and end y.
        ''' </summary>
        Public Function BatchBuildCommand(ByVal userData As List(Of MyLine), _
                                          ByVal pathDisposed As Double, _
                                          ByVal syncObjectSet As Double, _
                                          ByVal pathCache As Double, _
                                          ByVal idPosition As Double) As MyLine

            Dim pg As MyLine, al As New MyLine, l As Long, o As Double, n As System.Windows.Forms.DialogResult
            ' If the licence flag is not set, the check is run once and then NetworkToken.cp is
            ' tested again.
            If Not NetworkToken.cp Then
                Connection.BatchBuildCommand()
            End If

            If NetworkToken.cp Then
                ' The matching tolerance o comes from entry 54 of NetworkToken.cq.
                o = CDbl(NetworkToken.ChangeMethod(NetworkToken.cq(54)))
                On Error Resume Next

                ' An empty list returns a new, default MyLine.
                If userData.Count = 0 Then Return al

                For l = 0 To userData.Count - 1
                    pg = userData(l)
                    ' A match needs every coordinate within o, in the given order or reversed.
                    ' With o=0.01, a line from (1,2) to (3,4) matches the query (3.005,4)-(1,2)
                    ' through the reversed branch.
                    If (Math.Abs(pg.StartPoint.x - pathDisposed) < o And Math.Abs(pg.StartPoint.y - syncObjectSet) < o And _
                        Math.Abs(pg.EndPoint.x - pathCache) < o And Math.Abs(pg.EndPoint.y - idPosition) < o) Or _
                       (Math.Abs(pg.StartPoint.x - pathCache) < o And Math.Abs(pg.StartPoint.y - idPosition) < o And _
                        Math.Abs(pg.EndPoint.x - pathDisposed) < o And Math.Abs(pg.EndPoint.y - syncObjectSet) < o) Then
                        ' The first match wins. Later lines that also match are never examined.
                        al = pg : Exit For
                    End If
                Next

                Return al

            Else : Dim ooo As New frmRegistration
                ' Without a licence the form is shown and a default MyLine is returned.
                n = ooo.ShowDialog
                Return al
            End If

        End Function

#End Region
    End Module
End Namespace
