' Builds a five-column string table for a parcel report and passes it to BatchBuildCommand(UBKask,
' path) at the end. A header and one summary row per userData column come first. Then, for each
' userData name in column order, two kinds of block may follow. Parcels from the caller's
' pathCache whose cut-down KadNumb equals the name add boundary segment rows, and objects from a
' drawing group whose cut-down seventh Objec field matches add attribute rows. Matched items are
' removed from both lists as they are used, so each is reported once and pathCache comes back
' shortened. The work runs only when Connection.BatchBuildCommand() returns True; otherwise a
' registration form is shown.
Imports System.Web.Script.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Imports Teigha.DatabaseServices
Imports Teigha.Runtime

Imports HostMgd.ApplicationServices

Imports DaldaTor

Namespace CyroLia.c
Partial Module DeploymentAttribute
    ''' <summary>
    ''' userData is read column by column, using rows 3, 12, 21 and 23 of its first dimension.
    ''' pathDisposed(71) selects the drawing group, and the whole pathDisposed array is also handed
    ''' to ConditionDesigner.BatchBuildCommand for every segment.
    ''' </summary>
    Public Sub UncheckAspect(userData(,) As String, ByRef pathDisposed() As Object, syncObjectSet As List(Of MyLine), pathCache As List(Of Parcel1))
        If Connection.BatchBuildCommand() Then
            ' Any runtime error jumps to L0 and skips the final call, so no partial table is
            ' passed on; L0 raises the error again for the caller. An empty AllPoints list, for
            ' example, ends the whole report this way.
            On Error GoTo L0

            ' Each object in the group becomes a Parcel1 whose Objec holds the values
            ' StreamSet.BatchBuildCommand returns for it; fields 7, 12, 21 and 22 are read later.
            Dim oSS As List(Of objectid) = FuncForGroup.GetGroupSSet(pathDisposed(71))
            ResourceDictionary.BatchBuildCommand(oSS)

            Dim newKadastrGbo As New List(Of Parcel1)
            Dim newKaz As Parcel1
            For i = 0 To oSS.Count - 1
                newKaz = New Parcel1
                newKaz.Objec = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), oSS(i), Nothing, Nothing)
                newKadastrGbo.Add(newKaz)
            Next

            Dim UBDann As Long = UBound(userData, 2)
            Dim UBKask As Long = UBound(userData, 2)

            ' Row j of the table is path(1..5, j), and index 0 stays unused in both dimensions. An
            ' upper bound of UBKask+4 fits exactly: three userData columns (UBKask=2) fill rows
            ' 1–6 with two headers, three data rows and one blank row.
            Dim path(5, UBKask + 4) As String
            Dim j As Integer = 1

            path(1, j) = SolutionStream.BatchBuildCommand(3786)
            path(2, j) = SolutionStream.BatchBuildCommand(5900)
            path(3, j) = SolutionStream.BatchBuildCommand(6328)
            path(4, j) = SolutionStream.BatchBuildCommand(5727)
            path(5, j) = SolutionStream.BatchBuildCommand(5782)

            j += 1
            path(1, j) = SolutionStream.BatchBuildCommand(5882)
            path(2, j) = SolutionStream.BatchBuildCommand(5885)
            path(3, j) = SolutionStream.BatchBuildCommand(5888)
            path(4, j) = SolutionStream.BatchBuildCommand(5891)
            path(5, j) = SolutionStream.BatchBuildCommand(5894)

            For i = 0 To UBKask

                j += 1
                ' Each summary row holds a 1-based sequence number plus userData fields 21, 12, 23
                ' and 3 of that column.
                path(1, j) = (i + 1).ToString
                path(2, j) = userData(21, i)
                path(3, j) = userData(12, i)
                path(4, j) = userData(23, i)
                path(5, j) = userData(3, i)
            Next

            j += 1
            path(1, j) = ""
            path(2, j) = ""
            path(3, j) = ""
            path(4, j) = ""
            path(5, j) = ""

            Dim krasn As String
            For i = 0 To UBKask

                ' Field 21 is the name that both parcel lists are matched against.
                krasn = userData(21, i)

                Dim pozicii As New List(Of Integer)

                Dim vagon As New List(Of Parcel1)
                Dim vagon2 As New List(Of Parcel1)
                Dim pozicii2 As New List(Of Integer)

                For k = 0 To newKadastrGbo.Count - 1
                    Dim kvartz As Parcel1 = newKadastrGbo(k)
                    Dim KadstrNumb As String = kvartz.Objec(7)
                    ' Cuts the name at the first of three separator strings, tried in this order,
                    ' and keeps it whole if none occurs. For example, a separator found at index 5
                    ' keeps the first five characters.
                    Dim moveStr As Integer = KadstrNumb.IndexOf(SolutionStream.BatchBuildCommand(3774))
                    If moveStr = -1 Then moveStr = KadstrNumb.IndexOf(SolutionStream.BatchBuildCommand(5897))
                    If moveStr = -1 Then moveStr = KadstrNumb.IndexOf(SolutionStream.BatchBuildCommand(3101))
                    If moveStr = -1 Then moveStr = KadstrNumb.Length
                    KadstrNumb = KadstrNumb.Substring(0, moveStr)

                    ' This match ignores case, while the pathCache match below is exact.
                    If KadstrNumb.ToLower = krasn.ToLower Then
                        vagon2.Add(kvartz)
                        pozicii2.Add(k)
                    End If
                Next

                For k = 0 To pathCache.Count - 1
                    Dim kad As Parcel1 = pathCache(k)
                    Dim kvld As String = kad.KadNumb
                    Dim razm As Integer = kvld.IndexOf(SolutionStream.BatchBuildCommand(3774))
                    If razm = -1 Then razm = kvld.IndexOf(SolutionStream.BatchBuildCommand(5897))
                    If razm = -1 Then razm = kvld.IndexOf(SolutionStream.BatchBuildCommand(3101))
                    If razm = -1 Then razm = kvld.Length
                    kvld = kvld.Substring(0, razm)

                    If kvld = krasn Then
                        vagon.Add(kad)
                        pozicii.Add(k)
                    End If
                Next
                ' Indices are removed from the highest down so the lower ones stay valid. Because
                ' matched items are gone afterwards, a name repeated later in userData finds
                ' nothing and adds no block.
                pozicii.Sort()
                For p = pozicii.Count - 1 To 0 Step -1
                    ' These removals act on the caller's pathCache list itself.
                    pathCache.RemoveAt(pozicii(p))
                Next
                pozicii2.Sort()
                For q = pozicii2.Count - 1 To 0 Step -1
                    newKadastrGbo.RemoveAt(pozicii2(q))
                Next


                ' The segment block is a name row, a title row and two header rows, followed by
                ' segment rows for each matched parcel. ReDim Preserve can only grow the last
                ' dimension, which is why rows use the second index.
                If vagon.Count > 0 Then
                    ReDim Preserve path(5, UBound(path, 2) + 4)
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(5900)
                    path(2, j) = krasn
                    path(3, j) = ""
                    path(4, j) = ""
                    path(5, j) = ""
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(5983)
                    path(2, j) = ""
                    path(3, j) = ""
                    path(4, j) = ""
                    path(5, j) = ""
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(6034)
                    path(2, j) = SolutionStream.BatchBuildCommand(6045)
                    path(3, j) = SolutionStream.BatchBuildCommand(6056)
                    path(4, j) = SolutionStream.BatchBuildCommand(1897)
                    path(5, j) = ""
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(5882)
                    path(2, j) = SolutionStream.BatchBuildCommand(5885)
                    path(3, j) = SolutionStream.BatchBuildCommand(5888)
                    path(4, j) = SolutionStream.BatchBuildCommand(5891)
                    path(5, j) = ""
                    For k = 0 To vagon.Count - 1
                        Dim morePts As Parcel1 = vagon(k)
                        ' When the first and last points differ in x or y, the first point is
                        ' appended to the parcel's own AllPoints, so the segments cover the whole
                        ' closed boundary. For example, four open corners become five points and
                        ' four segment rows.
                        If morePts.AllPoints(0).x <> morePts.AllPoints(morePts.AllPoints.Count - 1).x Or morePts.AllPoints(0).y <> morePts.AllPoints(morePts.AllPoints.Count - 1).y Then
                            morePts.AllPoints.Add(morePts.AllPoints(0))
                        End If

                        Dim punkts As MyPoint3d
                        Dim pnk As MyPoint3d

                        ' When several parcels share one name, each gets a numbered sub-heading
                        ' row, and the reserved space includes that row.
                        If vagon.Count > 1 Then
                            ReDim Preserve path(5, UBound(path, 2) + morePts.AllPoints.Count + 1)
                            j += 1
                            path(1, j) = SolutionStream.BatchBuildCommand(6121) & (k + 1).ToString
                            path(2, j) = ""
                            path(3, j) = ""
                            path(4, j) = ""
                            path(5, j) = ""
                        Else
                            ReDim Preserve path(5, UBound(path, 2) + morePts.AllPoints.Count)
                        End If

                        ' Segment z joins point z-1 to point z, and the first two columns hold
                        ' their numbers.
                        For z = 1 To morePts.AllPoints.Count - 1
                            j += 1
                            punkts = morePts.AllPoints(z - 1)
                            pnk = morePts.AllPoints(z)

                            path(1, j) = morePts.AllPoints(z - 1).number
                            path(2, j) = morePts.AllPoints(z).number

                            ' Column 3 holds the value WindowLayout.ChangeMethod gives for the two
                            ' points, formatted by ConditionDesigner.BatchBuildCommand.
                            path(3, j) = ConditionDesigner.BatchBuildCommand(WindowLayout.ChangeMethod(punkts, pnk), pathDisposed, False)

                            ' Looks up a line in syncObjectSet by the segment's end coordinates.
                            ' Column 4 takes its Objec text, or fixed string 1843 when that is
                            ' Nothing or empty; column 5 is left unset in segment rows.
                            Dim oneLine As MyLine = BatchBuildCommand(syncObjectSet, punkts.x, punkts.y, pnk.x, pnk.y)
                            If Not oneLine.Objec Is Nothing Then
                                If oneLine.Objec = "" Then
                                    path(4, j) = SolutionStream.BatchBuildCommand(1843)
                                Else
                                    path(4, j) = oneLine.Objec.ToString
                                End If
                            Else
                                path(4, j) = SolutionStream.BatchBuildCommand(1843)
                            End If
                        Next
                    Next
                End If


                ' The attribute block for group objects is a blank separator, a name row and two
                ' header rows, then one row per matched object.
                If vagon2.Count > 0 Then
                    ReDim Preserve path(5, UBound(path, 2) + 4)
                    j += 1
                    path(1, j) = ""
                    path(2, j) = ""
                    path(3, j) = ""
                    path(4, j) = ""
                    path(5, j) = ""

                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(5900)
                    path(2, j) = krasn
                    path(3, j) = ""
                    path(4, j) = ""
                    path(5, j) = ""
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(3786)
                    path(2, j) = SolutionStream.BatchBuildCommand(6138)
                    path(3, j) = SolutionStream.BatchBuildCommand(6357)
                    path(4, j) = SolutionStream.BatchBuildCommand(6173)
                    path(5, j) = ""
                    j += 1
                    path(1, j) = SolutionStream.BatchBuildCommand(5882)
                    path(2, j) = SolutionStream.BatchBuildCommand(5885)
                    path(3, j) = SolutionStream.BatchBuildCommand(5888)
                    path(4, j) = SolutionStream.BatchBuildCommand(5891)
                    path(5, j) = ""

                    ReDim Preserve path(5, UBound(path, 2) + vagon2.Count)
                    Dim objNEXT As Parcel1
                    Dim kaz2 As List(Of object)
                    For k = 0 To vagon2.Count - 1

                        objNEXT = vagon2(k)
                        kaz2 = objNEXT.Objec
                        j += 1

                        path(1, j) = (k + 1).ToString
                        path(2, j) = ""
                        path(3, j) = ""
                        path(4, j) = ""
                        ' Each field is read only when Objec has enough entries, so a short list
                        ' leaves that column blank instead of raising an error.
                        If kaz2.Count > 21 Then
                            path(2, j) = kaz2(21)
                        End If
                        If kaz2.Count > 12 Then
                            path(3, j) = kaz2(12)
                        End If
                        If kaz2.Count > 22 Then
                            ' Every occurrence of MenuSettings.userData is stripped from field 22
                            ' before it is written.
                            path(4, j) = kaz2(22).ToString.Replace(MenuSettings.userData, "")
                        End If
                        path(5, j) = ""
                    Next

                End If
            Next

            ' The finished table is passed on together with UBKask, the last userData index.
            BatchBuildCommand(UBKask, path)
            Exit Sub
L0:
            Err.Raise(Err.Number, Err.Source, Err.Description)
        Else
            ' When the Connection check fails, no report is built and the registration form is
            ' shown modally instead.
            Dim f As New frmRegistration
            f.ShowDialog()
        End If

    End Sub
End Module
End Namespace
