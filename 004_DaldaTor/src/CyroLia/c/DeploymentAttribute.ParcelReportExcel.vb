' Builds a parcel report in a spreadsheet application driven entirely through late-bound COM calls
' (CallByName on plain Object references), so no interop types are needed at compile time. The sub
' attaches to a running instance or starts one. It writes two header rows, then one summary row
' per column of userData, then a detail section for each of those rows. Detail comes from two
' sources matched on the row's key: Parcel1 entries in pathCache, whose boundary points become
' segment rows, and objects of a drawing group, whose fields are copied out. A single row counter
' x advances through every section, so each block writes directly below the previous one, and
' entries are removed from both sources once matched.
Imports Teigha.DatabaseServices
Imports DaldaTor

Namespace CyroLia.c
Partial Module DeploymentAttribute

#Region "AutoCAD"

    ''' <summary>
    ''' userData is indexed (field, row): the second dimension selects the report row and fields 21,
    ''' 12, 23 and 3 fill the summary columns, with field 21 also serving as the match key.
    ''' pathCache is the caller's list and is emptied of every entry matched here. pathDisposed(71)
    ''' names the drawing group, and the whole array is passed on to the value formatter.
    ''' syncObjectSet is searched once per boundary segment.
    ''' </summary>
    Public Sub BatchBuildCommand(userData As String(,), ByRef pathDisposed() As Object, syncObjectSet As System.Collections.Generic.List(Of MyLine), pathCache As System.Collections.Generic.List(Of Parcel1))
        ' Export runs only when this flag is True; otherwise the registration dialog in the Else
        ' branch is shown and nothing is written.
        If Connection.BatchBuildCommand = True Then
            Dim xlApp As Object = Nothing
            Dim xlWkb As Object
            Dim rng As Object
            Dim xlCount As Long
            Dim xlStart As Integer = 1
            ' The Resume Next on the following line replaces this handler, so a failed GetObject
            ' only sets Err.Number and execution reaches the CreateObject fallback instead of
            ' jumping to NoExcel.
            On Error GoTo NoExcel
            On Error Resume Next
            Err.Clear()
            ' With an empty path argument, GetObject attaches to an already running instance of
            ' the named class rather than opening a file.
            xlApp = GetObject(, SolutionStream.BatchBuildCommand(3129))
            ' These three fixed values are written to the same cell property (entry 5826) to style
            ' headers, data cells and detail blocks; which one a cell gets depends only on its
            ' position in the report.
            Dim bg16 As Integer = -4152
            Dim bg17 As Integer = -4131
            Dim bg18 As Integer = -4108

            ' If CreateObject also fails, Resume Next leaves xlApp as Nothing. The first
            ' CallByName after the handler switch then raises, control jumps to NoExcel, and the
            ' xlApp Is Nothing branch shows the cannot-start message.
            If Err.Number > 0 Then
                xlApp = CreateObject(SolutionStream.BatchBuildCommand(3129), "")
            End If

            ' From here any COM failure jumps straight to NoExcel and skips all remaining rows.
            ' The message there also reports a failure after the application object exists.
            On Error GoTo NoExcel
            ' These application-level settings are applied before any workbook object is fetched,
            ' so they are in effect for all later writes.
            CallByName(xlApp, SolutionStream.BatchBuildCommand(3164), CallType.Let, True)
            CallByName(xlApp, SolutionStream.BatchBuildCommand(3179), CallType.Let, 1)
            CallByName(CallByName(xlApp, SolutionStream.BatchBuildCommand(3218), CallType.Get), SolutionStream.BatchBuildCommand(3237), CallType.Method)
            ' This property is set False here and set back to True at the end. A jump to
            ' NoExcel restores it there.
            CallByName(xlApp, SolutionStream.BatchBuildCommand(3244), CallType.Let, False)

            ' xlWkb is item 1 of a collection read from the application, and every later cell,
            ' range and row access goes through this object.
            xlWkb = CallByName(xlApp, SolutionStream.BatchBuildCommand(3273), CallType.Get, 1)
            CallByName(xlWkb, SolutionStream.BatchBuildCommand(3286), CallType.Let, SolutionStream.BatchBuildCommand(3295))
            CallByName(xlWkb, SolutionStream.BatchBuildCommand(3304), CallType.Let, True)

            ' The ObjectIds of the group named by pathDisposed(71) are collected and passed to
            ' ResourceDictionary before their data is read.
            Dim res As List(Of ObjectId) = DaldaTor.FuncForGroup.GetGroupSSet(pathDisposed(71))
            ResourceDictionary.BatchBuildCommand(res)

            ' Each group object is wrapped in a Parcel1 whose Objec holds the list produced by
            ' StreamSet; entry 7 of that list is the text later compared with each row's key.
            Dim line As New List(Of Parcel1)
            For i As Integer = 0 To res.Count - 1
                Dim line1 As New Parcel1
                line1.Objec = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), res.Item(i), Nothing, Nothing)
                line.Add(line1)
            Next

            xlCount = UBound(userData, 2)
            ' Sets a property on the object that entry 3343 returns for the argument 3437, before
            ' any cell is written.
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(3437)), SolutionStream.BatchBuildCommand(3365), CallType.Let, SolutionStream.BatchBuildCommand(3390))

            ' rowCount is an upper bound, not a count, so both row loops run from 0 To rowCount
            ' inclusive. For example, userData with 3 columns gives rowCount 2, and summary rows i
            ' = 0..2 land on spreadsheet rows 3..5.
            Dim rowCount As Long = UBound(userData, 2)
            Dim x As Integer = 1

            ' Row 1 is the title header. Each of its five columns receives a fixed label through
            ' the cell accessor (entry 3393) and value property (entry 3404).
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5624))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5635))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5696))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5727))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5782))

            ' Row 1 gets a whole-row style, then a row property is turned off, a method runs on
            ' the object from entry 3343, and the property is turned back on; this sequence
            ' happens only for the title row.
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5865), CallType.Let, False)
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3343), CallType.Get), SolutionStream.BatchBuildCommand(3415), CallType.Method)
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5865), CallType.Let, True)

            ' Row 2 holds the column labels for the summary table and gets one style for the whole
            ' row.
            x = x + 1
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5882))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5885))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5888))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5891))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5894))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg16)

            ' One summary row per userData column: a running number starting at 1, then fields 21,
            ' 12, 23 and 3, with each cell styled individually.
            For i As Long = 0 To rowCount
                x = x + 1
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, (i + 1).ToString)
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg16)
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, userData(21, i))
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, userData(12, i))
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg16)
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, userData(23, i))
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, userData(3, i))
                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
            Next

            ' The row after the summary table gets the same text in all five columns and separates
            ' it from the detail sections.
            x = x + 1
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3415))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3415))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3415))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3415))
            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(3415))

            ' For each summary row, txt is its key. Matching entries from both sources are
            ' gathered first and only written afterwards, so writing never disturbs the scans.
            For i As Long = 0 To rowCount
                Dim txt As String = userData(21, i)
                Dim Disc As List(Of Integer) = New System.Collections.Generic.List(Of Integer)
                Dim line1 As List(Of Parcel1) = New System.Collections.Generic.List(Of Parcel1)
                Dim line2 As List(Of Parcel1) = New System.Collections.Generic.List(Of Parcel1)
                Dim Disc2 As List(Of Integer) = New System.Collections.Generic.List(Of Integer)
                ' Scans the drawing-object wrappers and keeps those whose entry 7, cut at a
                ' separator, equals txt ignoring case. Disc2 records their positions for removal.
                For j As Integer = 0 To line.Count - 1
                    Dim iv As Parcel1 = line(j)
                    ' Entry 7 is assigned to a String, so every wrapper's Objec must have at least
                    ' eight entries; a shorter list raises an error and jumps to NoExcel.
                    Dim tx As String = iv.Objec(7)
                    ' The three separators are tried in a fixed order, not by earliest position.
                    ' If text contains the first at index 6 and the third at index 3, it is cut to
                    ' 6 characters; the third is used only when the first two are absent.
                    Dim result1 As Integer = tx.IndexOf(SolutionStream.BatchBuildCommand(3774))
                    If result1 = -1 Then
                        result1 = tx.IndexOf(SolutionStream.BatchBuildCommand(5897))
                    End If
                    If result1 = -1 Then
                        result1 = tx.IndexOf(SolutionStream.BatchBuildCommand(3101))
                    End If
                    If result1 = -1 Then
                        result1 = tx.Length
                    End If
                    tx = tx.Substring(0, result1)
                    ' This comparison ignores case, while the pathCache comparison further down is
                    ' case-sensitive.
                    If tx.ToLower = txt.ToLower Then
                        line2.Add(iv)
                        Disc2.Add(j)
                    End If
                Next
                ' Applies the same prefix cut to each KadNumb in pathCache and keeps exact,
                ' case-sensitive matches, recording their indices in Disc.
                For j As Integer = 0 To pathCache.Count - 1
                    Dim iv As Parcel1 = pathCache.Item(j)
                    Dim tx As String = iv.KadNumb
                    Dim result1 As Integer = tx.IndexOf(SolutionStream.BatchBuildCommand(3774))
                    If result1 = -1 Then
                        result1 = tx.IndexOf(SolutionStream.BatchBuildCommand(5897))
                    End If
                    If result1 = -1 Then
                        result1 = tx.IndexOf(SolutionStream.BatchBuildCommand(3101))
                    End If
                    If result1 = -1 Then
                        result1 = tx.Length
                    End If
                    tx = tx.Substring(0, result1)
                    If tx = txt Then
                        line1.Add(iv)
                        Disc.Add(j)
                    End If
                Next
                ' Indices are removed from highest to lowest so that each removal leaves the
                ' remaining ones valid. With matches at 2 and 5, removing 5 then 2 deletes both
                ' intended items, whereas removing 2 first would shift the old 5 to 4. Because
                ' matched entries leave the lists, a later userData row with the same key finds no
                ' detail.
                Disc.Sort()
                For j As Integer = Disc.Count - 1 To 0 Step -1
                    pathCache.RemoveAt(Disc(j))
                Next
                Disc2.Sort()
                For j As Integer = Disc2.Count - 1 To 0 Step -1
                    line.RemoveAt(Disc2(j))
                Next
                ' A pathCache block starts with a row holding a label in column 1 and the key in
                ' column 4, followed by a call of the range method (entry 5972) on columns 1 to 3.
                If line1.Count > 0 Then
                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5900))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, txt)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)

                    ' Second header row: a label across columns 1 and 2, with column 5 explicitly
                    ' cleared.
                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5983))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, "")

                    ' Third header row: columns 3 and 4 are each joined to the cell directly above
                    ' through ranges from row x to row x - 1, forming two-row headers over the
                    ' previous row.
                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6034))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6045))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6056))
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x - 1, 3))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)
                    CallByName(rng, SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(1897))
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x - 1, 4))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)
                    CallByName(rng, SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, "")

                    ' Column labels for the segment rows, reusing four of the summary-table labels
                    ' with column 5 blank.
                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5882))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5885))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5888))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5891))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, "")
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg16)

                    For j As Integer = 0 To line1.Count - 1
                        Dim lim As Parcel1 = line1(j)
                        ' AllPoints must hold at least one point; an empty list raises an error
                        ' and jumps to NoExcel, ending the export.
                        Dim dx As Double = lim.AllPoints(0).x
                        Dim dy As Double = lim.AllPoints(0).y
                        Dim poi1 As MyPoint3d = lim.AllPoints(lim.AllPoints.Count - 1)
                        'контроль на замкнутость по ключевым точкам
                        If dx <> poi1.x Or dy <> poi1.y Then
                            ' The closing point is appended to the Parcel1 object itself. For
                            ' points A, B, C with C different from A, the list becomes A, B, C, A
                            ' and yields three segment rows. The check uses exact Double equality.
                            lim.AllPoints.Add(lim.AllPoints(0))
                        End If
                        ' Only when several parcels share the key does each get its own subheader,
                        ' made of a label with a 1-based suffix and the same label in column 5,
                        ' over columns 1 to 4.
                        If line1.Count > 1 Then
                            x = x + 1
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6121) & (j + 1).ToString)
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6121))
                            rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4))
                            CallByName(rng, SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)
                            CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)
                        End If
                        ' One row per consecutive point pair: the start and end point numbers,
                        ' then a formatted value for the pair. A parcel with a single point is
                        ' already closed, so this loop runs from 1 To 0 and writes nothing.
                        For k As Integer = 1 To lim.AllPoints.Count - 1
                            x = x + 1
                            Dim poi As MyPoint3d = lim.AllPoints(k - 1)
                            Dim poi2 As MyPoint3d = lim.AllPoints(k)
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, lim.AllPoints(k - 1).number)
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, lim.AllPoints(k).number)
                            ' The pair is passed to WindowLayout.ChangeMethod, and its result is
                            ' formatted by ConditionDesigner using pathDisposed with the flag
                            ' False.
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, ConditionDesigner.BatchBuildCommand(WindowLayout.ChangeMethod(poi, poi2), pathDisposed, False))
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg16)

                            ' This module's own overload looks up the segment's endpoints in
                            ' syncObjectSet. When the result's Objec is Nothing or empty, column 4
                            ' gets the default text (entry 1843); otherwise it gets that text.
                            Dim res1 As MyLine = BatchBuildCommand(syncObjectSet, poi.x, poi.y, poi2.x, poi2.y)
                            If Not res1.Objec Is Nothing Then
                                If res1.Objec = "" Then
                                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(1843))
                                Else
                                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, res1.Objec.ToString)
                                End If
                            Else
                                CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(1843))
                            End If
                        Next
                    Next
                End If

                ' Drawing-object block: a blank row with a range call across columns 1 to 5, the
                ' same key header as the pathCache block, then two label rows styled as whole
                ' rows.
                If line2.Count > 0 Then
                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, "")
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 5))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)

                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5900))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, txt)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg17)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)
                    rng = CallByName(xlWkb, SolutionStream.BatchBuildCommand(5961), CallType.Get, CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3))
                    CallByName(rng, SolutionStream.BatchBuildCommand(5972), CallType.Method, Type.Missing)

                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5624))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6138))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5696))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(6173))
                    ' Only column 4 of this label row gets the property (entry 5865) set to True.
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(5865), CallType.Let, True)
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)

                    x = x + 1
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5882))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5885))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5888))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, SolutionStream.BatchBuildCommand(5891))
                    CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(5817), CallType.Get, x), SolutionStream.BatchBuildCommand(5826), CallType.Let, bg18)

                    ' One row per matched object, numbered from 1 within the block. Each field is
                    ' written only if the list is long enough, so Count > 21 guarantees that index
                    ' 21 exists.
                    For j As Integer = 0 To line2.Count - 1
                        Dim u As List(Of Object) = line2(j).Objec
                        x = x + 1
                        CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 1), SolutionStream.BatchBuildCommand(3404), CallType.Let, (j + 1).ToString)
                        If u.Count > 21 Then
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 2), SolutionStream.BatchBuildCommand(3404), CallType.Let, u(21))
                        End If
                        If u.Count > 12 Then
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 3), SolutionStream.BatchBuildCommand(3404), CallType.Let, u(12))
                        End If

                        If u.Count > 22 Then
                            ' Field 22 is written with every occurrence of MenuSettings.userData
                            ' replaced by a fixed text (entry 6325).
                            CallByName(CallByName(xlWkb, SolutionStream.BatchBuildCommand(3393), CallType.Get, x, 4), SolutionStream.BatchBuildCommand(3404), CallType.Let, u(22).ToString.Replace(MenuSettings.userData, SolutionStream.BatchBuildCommand(6325)))
                        End If
                    Next
                End If
            Next

            ' Restores the application property that was cleared before writing began; this line
            ' runs only when every row completed without an error.
            CallByName(xlApp, SolutionStream.BatchBuildCommand(3244), CallType.Let, True)

' Reached after a normal finish and also after any COM error.
NoExcel:
            ' The two branches distinguish failing to obtain the application at all from a failure
            ' while writing. On a normal finish no error is pending, so no message is shown.
            If xlApp Is Nothing Then
                MsgBox(SolutionStream.BatchBuildCommand(5451), MsgBoxStyle.Critical, SolutionStream.BatchBuildCommand(3723))
            ElseIf Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical, SolutionStream.BatchBuildCommand(3723))
                ' Restores the property on the error path, since the line above NoExcel was
                ' skipped by the jump.
                RestoreScreenUpdating(xlApp)
            End If

            ' Clean up everything we declared
            xlApp = Nothing
            xlWkb = Nothing
        Else
            ' Shown modally; the sub returns after the dialog closes without exporting anything.
            Dim frm As New frmRegistration
            frm.ShowDialog()
        End If
    End Sub

#End Region

End Module
End Namespace
