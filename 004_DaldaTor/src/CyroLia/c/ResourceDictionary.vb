' Collects parcel geometry from selected drawing objects and pairs each vertex with a nearby point
' block to pick up that block's attribute values. The assembled tables go to the Excel or CSV
' writers behind NetworkToken.ck, to DeploymentAttribute, or to FileHelper for placement in the
' drawing. Each public command runs in the same order: a registration or settings check, a modal
' selection form, sorting of the selected ids by keys read through StreamSet, building Parcel1
' point lists against the blocks of a named group, and then the export. ConnectionDictionary holds
' the shared progress display and its UserExited flag, which the loops poll so a cancel can stop a
' command before anything is written. Most routines share the name BatchBuildCommand and are told
' apart only by their parameter lists.
Imports System.Reflection
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports DaldaTor

Namespace CyroLia.c
Module ResourceDictionary

#Region "Быстрая выгрузка в Excel"
    ''' <summary>
    ''' For each parcel, takes a name value and a cadastre value from the first of its objects whose
    ''' data list has a nonzero item 20, then asks for an insertion point. It lays the parcel's
    ''' segment end points out as a four-row text table and passes that table to
    ''' FileHelper.BatchBuildCommand.
    ''' </summary>
    Friend Sub BatchBuildCommand(ByVal userData As ParcelCad())
        ' ConditionDesigner.UncheckAspect runs before the error handler is installed, so an
        ' exception there reaches the caller instead of being skipped.
        userData = ConditionDesigner.UncheckAspect(userData)
        On Error Resume Next

        ' dist and numbertoch start at 1 and 3. If the text in NetworkToken.cq(80) or
        ' NetworkToken.cq(81) does not convert, Resume Next skips the assignment and the default
        ' stays.
        Dim dist As Double = 1
        dist = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(NetworkToken.cq(80))))
        Dim bloknumb As Boolean = NetworkToken.cq(82)
        Dim numbertoch As Integer = 3
        numbertoch = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(NetworkToken.cq(81))))

        For Each p As ParcelCad In userData
            Dim numbtochName As String = ""
            Dim curCadNumb As String = ""

            For Each obj As Object In p.CurObjectId

                If TypeOf (obj) Is ObjectId Then
                    Dim inpolydat As New List(Of Integer)
                    Dim syncObjectList As New List(Of Object)

                    StreamSet.UncheckAspect(CType(obj, ObjectId), inpolydat, syncObjectList)

                    ' Only the first object whose list has at least 21 items and a nonzero item 20
                    ' supplies numbtochName and curCadNumb; the loop stops there, so later objects
                    ' of the parcel are not read.
                    If syncObjectList.Count > 20 AndAlso syncObjectList(20) <> 0 Then
                        numbtochName = syncObjectList(20).ToString
                        curCadNumb = CStr(syncObjectList(21))
                        ' Both Left calls cut the original item 21 at a marker, and the second
                        ' result replaces the first. When the second marker is missing, InStr
                        ' returns 0, Left gets a length of -1 and throws, and Resume Next skips
                        ' that assignment. curCadNumb then keeps the cut at the first marker, or
                        ' the whole item if that marker was missing too.
                        curCadNumb = Left(syncObjectList(21), InStr(syncObjectList(21), SolutionStream.BatchBuildCommand(3101)) - 1)
                        curCadNumb = Left(syncObjectList(21), InStr(syncObjectList(21), SolutionStream.BatchBuildCommand(5897)) - 1)
                        Exit For
                    End If
                End If
            Next

            ' The active document is read again for each parcel, and the point prompt goes through
            ' its editor.
            Dim acadDoc As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = acadDoc.Database

            'запрос точки вставки в DWG
            Dim pt_res As PromptPointResult = acadDoc.Editor.GetPoint(SolutionStream.BatchBuildCommand(15737))
            ' Cancelling the prompt returns from the whole method, so parcels after this one get
            ' no table.
            If pt_res.Status <> PromptStatus.OK Then Return

            Dim txts(,) As String = Nothing
            ' ReDim Preserve on an array that is still Nothing simply allocates it, with four rows
            ' and two columns. Points run along the second dimension because Preserve can only
            ' resize the last one.
            ReDim Preserve txts(3, 1) '0-формулы, 1- текст |  2 - Х, 3 - У
            Dim tsegments As TSegment() = p.Segments
            Dim imin, imax As Integer
            imin = 0
            imax = UBound(tsegments)

            Dim k As Integer
            k = 0
            ' k is the column just before the columns written for segment i. A segment accepted by
            ' ConditionDesigner.BatchBuildCommand(tsegments, i) moves k by 3, except the first,
            ' which leaves a blank column. Any other segment moves k by 1, so its begin point
            ' lands in the column the previous end point used. With two accepted segments k is 0
            ' then 3: columns 1–2 and 4–5 are filled and column 3 is empty. With two rejected ones
            ' k is 1 then 2, and column 3 is written twice.
            For i As Integer = imin To imax
                If ConditionDesigner.BatchBuildCommand(tsegments, i) Then 'если у всех точек одна отметка
                    If i <> 0 Then k += 3
                Else
                    k += 1 'если разные, то +1
                End If

                ' And does not short-circuit, so both tests are always evaluated. When both pass,
                ' the begin and end points each get a column; otherwise only the begin point is
                ' written. k grows by at least 1 per segment, so the new upper bound is never
                ' below the previous one and Preserve never drops a filled column.
                If ConditionDesigner.UncheckAspect(tsegments, i) And ConditionDesigner.BatchBuildCommand(tsegments(i).EndPoint) = False Then
                    ReDim Preserve txts(3, k + 2)

                    ' Row 0 holds a fixed marker string only for points of iType 1 and is empty
                    ' for the others.
                    txts(0, k + 1) = If(tsegments(i).BeginPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")

                    'tSegments(i).BeginPoint.iType = 0 - обычная точка
                    'tSegments(i).BeginPoint.iType = 1 - примечание
                    txts(1, k + 1) = If(tsegments(i).BeginPoint.iType = 1, Right(tsegments(i).BeginPoint.sIdNum, Len(tsegments(i).BeginPoint.sIdNum) - 1), tsegments(i).BeginPoint.sIdNum)
                    ' Row 1, just above, drops the first character of sIdNum for iType 1. If
                    ' sIdNum is empty, Right receives -1 and throws, and the cell stays unset. Row
                    ' 2 is filled from y and row 3 from x, each formatted by
                    ' ConditionDesigner.BatchBuildCommand with NetworkToken.cq and bloknumb.
                    txts(2, k + 1) = ConditionDesigner.BatchBuildCommand(tsegments(i).BeginPoint.y, NetworkToken.cq, bloknumb)
                    txts(3, k + 1) = ConditionDesigner.BatchBuildCommand(tsegments(i).BeginPoint.x, NetworkToken.cq, bloknumb)

                    ' A single point is recognised only by exact equality of both coordinates; in
                    ' that case the end column stays Nothing.
                    If tsegments(i).BeginPoint.x = tsegments(i).EndPoint.x And tsegments(i).BeginPoint.y = tsegments(i).EndPoint.y Then
                        '1 точка - не смащиваем
                    Else
                        txts(0, k + 2) = If(tsegments(i).EndPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")

                        'tSegments(i).BeginPoint.iType = 0 - обычная точка
                        'tSegments(i).BeginPoint.iType = 1 - примечание
                        txts(1, k + 2) = If(tsegments(i).EndPoint.iType = 1, Right(tsegments(i).EndPoint.sIdNum, Len(tsegments(i).EndPoint.sIdNum) - 1), tsegments(i).EndPoint.sIdNum)

                        txts(2, k + 2) = ConditionDesigner.BatchBuildCommand(tsegments(i).EndPoint.y, NetworkToken.cq, bloknumb)
                        txts(3, k + 2) = ConditionDesigner.BatchBuildCommand(tsegments(i).EndPoint.x, NetworkToken.cq, bloknumb)
                    End If
                Else
                    ' Single-point case: the array is sized to k+1 and only the begin point is
                    ' written.
                    ReDim Preserve txts(3, k + 1) 'если только одна точка

                    txts(0, k + 1) = If(tsegments(i).BeginPoint.iType = 1, SolutionStream.BatchBuildCommand(3104), "")

                    txts(1, k + 1) = If(tsegments(i).BeginPoint.iType = 1, Right(tsegments(i).BeginPoint.sIdNum, Len(tsegments(i).BeginPoint.sIdNum) - 1), tsegments(i).BeginPoint.sIdNum)
                    txts(2, k + 1) = ConditionDesigner.BatchBuildCommand(tsegments(i).BeginPoint.y, NetworkToken.cq, bloknumb)
                    txts(3, k + 1) = ConditionDesigner.BatchBuildCommand(tsegments(i).BeginPoint.x, NetworkToken.cq, bloknumb)
                End If
            Next

            Dim txtpnt As Point3d
            txtpnt = pt_res.Value

            Dim imax1 As Integer
            imax1 = UBound(txts, 2)

            Dim dwgname1 As String = SolutionStream.BatchBuildCommand(15784)

            ' NetworkToken.cq(79) picks the name suffix. A False value uses the cadastre value cut
            ' from item 21; otherwise the parcel's own CadNumb is used.
            If Not Convert.ToBoolean(NetworkToken.cq(79)) Then
                dwgname1 = dwgname1 + curCadNumb
            Else
                dwgname1 = dwgname1 + p.CadNumb
            End If

            ' FileHelper receives the table, the picked point, dist, the title, the name value and
            ' numbertoch. Under Resume Next, a failure there moves on to the next parcel.
            FileHelper.BatchBuildCommand(txts, txtpnt, dist, dwgname1, numbtochName, numbertoch)

        Next p

    End Sub
#End Region

#Region " Набор команд, выполняющих добавление точек в таблицы Excel или CSV "

    'экспорт в таблицу
    Sub BatchBuildCommand(ByVal userData As Integer, Optional ByVal pathDisposed As Boolean = False)
        ' Builds point and segment tables for the selected objects and writes them out. userData
        ' is a mode number tested throughout: 6 and 10 allow the inclusion checkbox, 3 prefixes
        ' reasonSet, 4 loads line data, 5 checks coordinates for zero, and 6 fills MyPoly records.
        ' pathDisposed True hides the checkbox and sends MyPoly to the drawing routine instead of
        ' the Excel or CSV writer.
        Dim progressCount As Long
        Dim namesDisposed As Integer
        Dim bVal, lVal As Double
        Dim iPnt, fontCount As Integer
        Dim x0, y0 As Double

        ' The settings are checked twice. The first check offers the settings dialog; after ProcessPending()
        ' the check repeats, and the command stops if settings are still missing.
        If MenuSettings.BatchBuildCommand() = False Then

            If MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(10626) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339)), SolutionStream.BatchBuildCommand(9280), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Application.ShowModalDialog(New frmParameter)
            Else
                Exit Sub
            End If

        End If

        NetworkToken.ProcessPending()

        If MenuSettings.BatchBuildCommand() = False Then Exit Sub

        Dim message As String
        Dim tsegments As TSegment() = Nothing
        Dim pointArr As TPoint() = Nothing
        Dim listID As New List(Of ObjectId)
        Dim iprm(2) As Integer
        Dim mas(2)
        Dim txts(,) As String = Nothing
        Dim idAvailable As String = ""
        Dim reasonSet As String = ""
        Dim syncObjectList As String = ""
        Dim fontMap As String = ""
        Dim generatorDisposed As String = ""
        Dim syncObjectCollection As String = ""
        Dim MySegmType As Boolean
        Dim MyPoly As ParcelCad() = Nothing
        ' While this handler is active, any error jumps to L0 and ends the command with no
        ' message. After the later On Error Resume Next, errors are skipped instead, so the
        ' remaining steps keep running with whatever values were already set.
        On Error GoTo L0
        Dim fmSel As New frmSelObjTable
        ' The inclusion checkbox is visible only in modes 6 and 10 without pathDisposed, and
        ' MySegmType below follows the same rule. A hidden checkbox therefore never turns merging
        ' on.
        If userData <> 6 And userData <> 10 Then fmSel.chkSearch.Visible = False

        If pathDisposed = True Then fmSel.chkSearch.Visible = False

        Application.ShowModalDialog(fmSel)

        listID = fmSel.sset
        If userData <> 6 And userData <> 10 Then
            MySegmType = False
        Else
            'составная
            MySegmType = fmSel.chkSearch.Checked
        End If

        If pathDisposed = True Then MySegmType = False

        fmSel.Close()
        ' An empty selection ends the command before any group or block is read.
        If listID.Count = 0 Then Exit Sub

        Dim FirstSelect As New List(Of ObjectId)
        Dim pointBlock As New List(Of MyPoint3d)
        Dim PointLine As New List(Of MyPoint3d)
        Dim podlType As Integer = 0

        ' Only the first selected object decides podlType: 1 if it is in group
        ' NetworkToken.cq(58), 2 if it is in group NetworkToken.cq(57), and 0 otherwise. The
        ' second scan runs last, so an object in both groups gets 2.
        Dim PoliG As ObjectId = listID(0)
        Dim ThisBgroupName As String
        ThisBgroupName = NetworkToken.cq(58)
        FuncForGroup.IsGroup(ThisBgroupName)
        FirstSelect = FuncForGroup.GetGroupSSet(ThisBgroupName)

        Dim iPodl As Integer
        For iPodl = 0 To FirstSelect.Count - 1 'Подложка
            If PoliG = FirstSelect.Item(iPodl) Then
                podlType = 1
                Exit For
            End If
        Next

        ThisBgroupName = NetworkToken.cq(57)
        FuncForGroup.IsGroup(ThisBgroupName)
        FirstSelect = FuncForGroup.GetGroupSSet(ThisBgroupName)
        For iPodl = 0 To FirstSelect.Count - 1 ' Проверка второй подложки
            If PoliG = FirstSelect.Item(iPodl) Then
                podlType = 2
                Exit For
            End If
        Next iPodl

        Dim mdiActiveDoc As Document
        Dim db As Database
        mdiActiveDoc = Application.DocumentManager.MdiActiveDocument
        db = mdiActiveDoc.Database

        ThisBgroupName = NetworkToken.cq(0)
        FuncForGroup.IsGroup(ThisBgroupName)
        On Error Resume Next
        ' pointBlock holds the points of group NetworkToken.cq(0); each vertex later looks up its
        ' attributes in this list.
        pointBlock = DatabaseQueue.BatchBuildCommand(ThisBgroupName, False)

        Dim segmCount As Long = 0
        Dim parcelsCount As Integer = 0

        ' Sorting happens before the Parcel1 lists are built, so listParcelPodl(i) and txts column
        ' i describe the same object as listID(i). The loop below relies on this index match.
        listID = BatchBuildCommand(listID)

        Dim listParcelIncl As New List(Of Parcel1)
        Dim listParcelPodl As New List(Of Parcel1)
        ' Inclusion parcels come from group NetworkToken.cq(52) and are built only when merging is
        ' on.
        If MySegmType = True Then
            'делаем включение
            listParcelIncl = FunctionResolver.BatchBuildCommand(FuncForGroup.GetGroupSSet(CStr(NetworkToken.cq(52))), pointBlock)
        End If

        listParcelPodl = FunctionResolver.BatchBuildCommand(listID, pointBlock)

        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15855) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, progressCount)

        Dim isLine As Boolean
        Dim ptCount As Integer
        Dim curParcel As Parcel1

        For iPodl = 0 To listID.Count - 1
            ' A True result makes the object a closed ring whose last segment wraps to the first
            ' point (typeLn 1); False makes an open chain (typeLn 0).
            isLine = MenuSettings.BatchBuildCommand(listID(iPodl))
            ' txts gains one column per object and keeps 25 rows. The helper fills rows 0–7 and
            ' 19–24, and rows 8 and 9 are filled just below.
            ReDim Preserve txts(24, iPodl)
            BatchBuildCommand(listID(iPodl), txts, iPodl)
            ' When row 7 contains the marker, PoliG is this object, and only point blocks whose
            ' ParentObject is this object match its vertices. Otherwise PoliG is ObjectId.Null and
            ' only blocks with a null parent match.
            If txts(7, iPodl).ToString.Contains(SolutionStream.BatchBuildCommand(598)) Then
                PoliG = listID(iPodl)
            Else
                PoliG = ObjectId.Null
            End If

            Using myTrans As Transaction = db.TransactionManager.StartTransaction()
                Dim ent As Entity = myTrans.GetObject(listID(iPodl), OpenMode.ForRead)
                ' Rows 8 and 9 are read late-bound, by property name, from a circle or polyline.
                ' When DeviceEditor.ec is 17 and DeviceEditor.ed is 0, row 9 is the difference of
                ' two by-name calls, each given another by-name property as its argument;
                ' otherwise it is a single property. Other entity types leave rows 8 and 9 unset.
                If TypeOf ent Is Circle Then
                    Dim objCircle As Object = ent
                    txts(8, iPodl) = CallByName(objCircle, SolutionStream.BatchBuildCommand(9838), CallType.Get)
                    If DeviceEditor.ec = 17 And DeviceEditor.ed = 0 Then
                        txts(9, iPodl) = CallByName(objCircle, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(objCircle, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(objCircle, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(objCircle, SolutionStream.BatchBuildCommand(9909), CallType.Get))
                    Else
                        txts(9, iPodl) = CallByName(objCircle, SolutionStream.BatchBuildCommand(9930), CallType.Get)
                    End If
                ElseIf TypeOf ent Is Polyline Then
                    Dim objPoly As Object = ent
                    txts(8, iPodl) = CallByName(objPoly, SolutionStream.BatchBuildCommand(9838), CallType.Get)
                    If DeviceEditor.ec = 17 And DeviceEditor.ed = 0 Then
                        txts(9, iPodl) = CallByName(objPoly, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(objPoly, SolutionStream.BatchBuildCommand(9892), CallType.Get)) - CallByName(objPoly, SolutionStream.BatchBuildCommand(9847), CallType.Get, CallByName(objPoly, SolutionStream.BatchBuildCommand(9909), CallType.Get))
                    Else
                        txts(9, iPodl) = CallByName(objPoly, SolutionStream.BatchBuildCommand(1145), CallType.Get)
                    End If
                End If
                ' Commit ends a transaction in which everything was opened for read only.
                myTrans.Commit()
            End Using

            curParcel = listParcelPodl(iPodl)

            If isLine Then
                Dim allPoints As New List(Of MyPoint3d)
                allPoints = curParcel.AllPoints
                ' Merging inserts the inclusion points into the point list. Each inclusion point
                ' is flagged and looked up among the parcel's points. Points not found (-1) are
                ' buffered and inserted just before the next point that is found, and found points
                ' are not added again. Example: points A,B,C,D with inclusion points P,Q,B,R give
                ' A,P,Q,B,R,C,D. P and Q go in at index 1, shift becomes 2 and lastIndex 3, and R
                ' is inserted after index 3 once the loop ends.
                If MySegmType Then
                    Dim listIncl As New List(Of Parcel1)
                    listIncl.AddRange(FunctionResolver.BatchBuildCommand(listParcelIncl, curParcel))
                    Dim inclPoints As List(Of MyPoint3d) = FunctionResolver.BatchBuildCommand(listIncl)
                    Dim indexList As New List(Of KeyValuePair(Of Integer, Integer))
                    For iPnt = 0 To inclPoints.Count - 1
                        Dim posIndex As Integer = CInt(FunctionResolver.BatchBuildCommand(curParcel.AllPoints, inclPoints(iPnt)))
                        Dim inclPnt As MyPoint3d = inclPoints(iPnt)
                        inclPnt.dictForUpdate = True
                        inclPoints(iPnt) = inclPnt
                        indexList.Add(New KeyValuePair(Of Integer, Integer)(iPnt, posIndex))
                    Next
                    Dim lastIndex As Integer = 0
                    Dim bufPoints As New List(Of MyPoint3d)
                    Dim shift As Integer = 0
                    For iPnt = 0 To indexList.Count - 1
                        If indexList(iPnt).Value = -1 Then
                            bufPoints.Add(inclPoints(iPnt))
                        Else
                            ' shift counts the points already inserted, so a position found in the
                            ' unmodified list is moved past them.
                            allPoints.InsertRange(indexList(iPnt).Value + shift, bufPoints)
                            shift += bufPoints.Count
                            lastIndex = indexList(iPnt).Value + shift
                            bufPoints.Clear()
                        End If
                    Next
                    ' Leftover points go right after the last found point, or at the end if that
                    ' index lies past the list.
                    If bufPoints.Count > 0 Then
                        If allPoints.Count >= lastIndex + 1 Then
                            allPoints.InsertRange(lastIndex + 1, bufPoints)
                        Else
                            allPoints.InsertRange(allPoints.Count, bufPoints)
                        End If
                    End If
                End If

                ' A cancel in the progress window ends the command with nothing exported.
                If ConnectionDictionary.UserExited = True Then Exit Sub

                ptCount = 0
                For iPnt = 0 To allPoints.Count - 1
                    ' pointArr is shared by all objects. On the first point, resizing to one
                    ' element drops the previous object's extra entries, and each later point
                    ' grows the array by one.
                    ReDim Preserve pointArr(ptCount)
                    Dim pnt As MyPoint3d = allPoints(iPnt)
                    ' The helper returns its values through ByRef arguments that are not reset
                    ' between points, so any value it does not assign keeps what the previous
                    ' point left. bVal and lVal are Double here while the matching parameters are
                    ' String, so they pass through a converted temporary and are converted back on
                    ' return.
                    BatchBuildCommand(pointBlock, PoliG, pnt.x, pnt.y, x0, y0, bVal, lVal, idAvailable, reasonSet, fontCount, syncObjectList, fontMap, generatorDisposed, namesDisposed, syncObjectCollection)
                    ' In mode 3, a point whose namesDisposed is 3 and whose fontMap is non-empty
                    ' gets fontMap and a separator put in front of reasonSet.
                    If namesDisposed = 3 And fontMap <> "" And userData = 3 Then
                        reasonSet = fontMap & SolutionStream.BatchBuildCommand(15894) & reasonSet
                    End If

                    pointArr(ptCount).x = pnt.x
                    pointArr(ptCount).y = pnt.y
                    ' Inclusion points carry the flag set during merging. Their own coordinates go
                    ' into x0 and y0, and x and y become -100, so the lengths and directions
                    ' computed below use -100 for them.
                    If pnt.dictForUpdate Is Nothing Then
                        pointArr(ptCount).x0 = x0
                        pointArr(ptCount).y0 = y0
                    Else
                        pointArr(ptCount).x0 = pnt.x
                        pointArr(ptCount).y0 = pnt.y
                        pointArr(ptCount).x = -100
                        pointArr(ptCount).y = -100
                    End If
                    pointArr(ptCount).R = syncObjectCollection
                    pointArr(ptCount).b = bVal
                    pointArr(ptCount).l = lVal
                    pointArr(ptCount).s = reasonSet
                    pointArr(ptCount).iType = fontCount
                    pointArr(ptCount).sMark = syncObjectList
                    pointArr(ptCount).sIdNum = idAvailable
                    pointArr(ptCount).sOrderNum = CStr(ptCount)
                    pointArr(ptCount).Geopoint_Opred = fontMap
                    pointArr(ptCount).Formula = generatorDisposed

                    ' The turning angle at each vertex uses its two neighbours and wraps around
                    ' the ring. The first point pairs the last with the second, and the last pairs
                    ' the one before it with the first. A one-point ring has no index 1, and
                    ' Resume Next leaves angleP unset.
                    If iPnt = 0 Then
                        pointArr(ptCount).angleP = NetworkToken.cj.PovAngle(allPoints(allPoints.Count - 1).x, allPoints(allPoints.Count - 1).y, pnt.x, pnt.y, allPoints(1).x, allPoints(1).y)
                    ElseIf iPnt = allPoints.Count - 1 Then
                        pointArr(ptCount).angleP = NetworkToken.cj.PovAngle(allPoints(iPnt - 1).x, allPoints(iPnt - 1).y, pnt.x, pnt.y, allPoints(0).x, allPoints(0).y)
                    Else
                        pointArr(ptCount).angleP = NetworkToken.cj.PovAngle(allPoints(iPnt - 1).x, allPoints(iPnt - 1).y, pnt.x, pnt.y, allPoints(iPnt + 1).x, allPoints(iPnt + 1).y)
                    End If

                    ptCount += 1
                    ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15855) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, progressCount, iPnt)
                    If ConnectionDictionary.UserExited = True Then Exit Sub
                Next

                ' MyPoly gets an entry for every object, but CadNumb, Segments and CurObjectId are
                ' filled only in mode 6.
                ReDim Preserve MyPoly(parcelsCount)
                If userData = 6 Then
                    If txts(7, iPodl).Contains(SolutionStream.BatchBuildCommand(8752)) Then
                        ' If row 7 contains the marker, CadNumb is the
                        ' NetworkToken.cf.GetNumbTable result minus 1, placed between two fixed
                        ' strings. Otherwise it is a fixed prefix followed by row 7.
                        MyPoly(MyPoly.Length - 1).CadNumb = SolutionStream.BatchBuildCommand(15899) & (NetworkToken.cf.GetNumbTable(txts(7, iPodl), SolutionStream.BatchBuildCommand(8752)) - 1).ToString & SolutionStream.BatchBuildCommand(9256)
                    Else
                        MyPoly(MyPoly.Length - 1).CadNumb = SolutionStream.BatchBuildCommand(3768) & txts(7, iPodl)
                    End If
                End If
                parcelsCount += 1
                If userData = 6 Then
                    ' A ring of n points has n segments, indices 0 to ptCount-1.
                    ReDim Preserve MyPoly(MyPoly.Length - 1).Segments(ptCount - 1)
                    MyPoly(MyPoly.Length - 1).CurObjectId = listID(iPodl)
                End If

                ' The segments of all objects are appended to one tsegments array through
                ' segmCount, and sIncludNum records each segment's object index. The last segment
                ' of a ring runs from the last point back to the first. Length is the Euclidean
                ' distance, so from (0,0) to (3,4) it is 5.
                For iPnt = 0 To ptCount - 1
                    ReDim Preserve tsegments(segmCount)
                    tsegments(segmCount).typeLn = 1
                    If iPnt = ptCount - 1 Then
                        tsegments(segmCount).BeginPoint = pointArr(iPnt)
                        tsegments(segmCount).EndPoint = pointArr(0)
                        tsegments(segmCount).sIncludNum = iPodl
                        tsegments(segmCount).angleD = NetworkToken.cj.DirAngle(pointArr(iPnt).x, pointArr(iPnt).y, pointArr(0).x, pointArr(0).y)
                        tsegments(segmCount).dlina = Math.Sqrt((pointArr(iPnt).y - pointArr(0).y) ^ 2 + (pointArr(iPnt).x - pointArr(0).x) ^ 2)
                    Else
                        tsegments(segmCount).BeginPoint = pointArr(iPnt)
                        tsegments(segmCount).EndPoint = pointArr(iPnt + 1)
                        tsegments(segmCount).sIncludNum = iPodl
                        tsegments(segmCount).angleD = NetworkToken.cj.DirAngle(pointArr(iPnt).x, pointArr(iPnt).y, pointArr(iPnt + 1).x, pointArr(iPnt + 1).y)
                        tsegments(segmCount).dlina = Math.Sqrt((pointArr(iPnt).y - pointArr(iPnt + 1).y) ^ 2 + (pointArr(iPnt).x - pointArr(iPnt + 1).x) ^ 2)
                    End If
                    If userData = 6 Then
                        MyPoly(UBound(MyPoly)).Segments(iPnt) = tsegments(segmCount)
                    End If
                    segmCount += 1
                Next
            Else
                ' Open chain: the same merge and point lookup as the ring, but without
                ' wrap-around.
                Dim allPoints As New List(Of MyPoint3d)
                allPoints = curParcel.AllPoints
                If MySegmType Then
                    Dim listIncl As New List(Of Parcel1)
                    listIncl.AddRange(FunctionResolver.BatchBuildCommand(listParcelIncl, curParcel))
                    Dim inclPoints As List(Of MyPoint3d) = FunctionResolver.BatchBuildCommand(listIncl)
                    Dim indexList As New List(Of KeyValuePair(Of Integer, Integer))
                    For iPnt = 0 To inclPoints.Count - 1
                        Dim posIndex As Integer = CInt(FunctionResolver.BatchBuildCommand(curParcel.AllPoints, inclPoints(iPnt)))
                        Dim inclPnt As MyPoint3d = inclPoints(iPnt)
                        inclPnt.dictForUpdate = True
                        inclPoints(iPnt) = inclPnt
                        indexList.Add(New KeyValuePair(Of Integer, Integer)(iPnt, posIndex))
                    Next
                    Dim lastIndex As Integer = 0
                    Dim bufPoints As New List(Of MyPoint3d)
                    Dim shift As Integer = 0
                    For iPnt = 0 To indexList.Count - 1
                        If indexList(iPnt).Value = -1 Then
                            bufPoints.Add(inclPoints(iPnt))
                        Else
                            allPoints.InsertRange(indexList(iPnt).Value + shift, bufPoints)
                            shift += bufPoints.Count
                            lastIndex = indexList(iPnt).Value + shift
                            bufPoints.Clear()
                        End If
                    Next
                    If bufPoints.Count > 0 Then
                        If allPoints.Count >= lastIndex + 1 Then
                            allPoints.InsertRange(lastIndex + 1, bufPoints)
                        Else
                            allPoints.InsertRange(allPoints.Count, bufPoints)
                        End If
                    End If
                End If

                If ConnectionDictionary.UserExited = True Then Exit Sub

                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15855) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, progressCount, iPnt)
                ptCount = 0
                For iPnt = 0 To allPoints.Count - 1
                    ReDim Preserve pointArr(ptCount)
                    Dim pnt As MyPoint3d = allPoints(iPnt)
                    BatchBuildCommand(pointBlock, PoliG, pnt.x, pnt.y, x0, y0, bVal, lVal, idAvailable, reasonSet, fontCount, syncObjectList, fontMap, generatorDisposed, namesDisposed, syncObjectCollection)
                    If namesDisposed = 3 And fontMap <> "" And userData = 3 Then
                        reasonSet = fontMap & SolutionStream.BatchBuildCommand(15894) & reasonSet
                    End If

                    pointArr(ptCount).x = pnt.x
                    pointArr(ptCount).y = pnt.y
                    If pnt.dictForUpdate Is Nothing Then
                        pointArr(ptCount).x0 = x0
                        pointArr(ptCount).y0 = y0
                    Else
                        pointArr(ptCount).x0 = pnt.x
                        pointArr(ptCount).y0 = pnt.y
                        pointArr(ptCount).x = -100
                        pointArr(ptCount).y = -100
                    End If
                    pointArr(ptCount).R = syncObjectCollection
                    pointArr(ptCount).b = bVal
                    pointArr(ptCount).l = lVal
                    pointArr(ptCount).s = reasonSet
                    pointArr(ptCount).iType = fontCount
                    pointArr(ptCount).sMark = syncObjectList
                    pointArr(ptCount).sIdNum = idAvailable
                    pointArr(ptCount).sOrderNum = CStr(ptCount)
                    pointArr(ptCount).Geopoint_Opred = fontMap
                    pointArr(ptCount).Formula = generatorDisposed

                    ' Only interior points get a turning angle; this loop assigns none to the two
                    ' ends of an open chain.
                    If iPnt <> 0 And iPnt <> allPoints.Count - 1 Then
                        pointArr(ptCount).angleP = NetworkToken.cj.PovAngle(Convert.ToDouble(allPoints(iPnt - 1).x), Convert.ToDouble(allPoints(iPnt - 1).y), Convert.ToDouble(allPoints(iPnt).x), Convert.ToDouble(allPoints(iPnt).y), Convert.ToDouble(allPoints(iPnt + 1).x), Convert.ToDouble(allPoints(iPnt + 1).y))
                    End If

                    ptCount += 1
                    ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(15855) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, progressCount, iPnt)
                    If ConnectionDictionary.UserExited = True Then Exit Sub
                Next

                ReDim Preserve MyPoly(parcelsCount)
                parcelsCount += 1
                If userData = 6 Then
                    If txts(7, iPodl).Contains(SolutionStream.BatchBuildCommand(8752)) Then
                        MyPoly(MyPoly.Length - 1).CadNumb = SolutionStream.BatchBuildCommand(15899) & NetworkToken.cf.GetNumbTable(txts(7, iPodl), SolutionStream.BatchBuildCommand(8752)) - 1 & SolutionStream.BatchBuildCommand(9256)
                    Else
                        MyPoly(MyPoly.Length - 1).CadNumb = SolutionStream.BatchBuildCommand(3768) & txts(7, iPodl)
                    End If
                End If
                If userData = 6 Then
                    ' An open chain of n points has n-1 segments. A single point gives an upper
                    ' bound of -1, which is an empty array.
                    ReDim Preserve MyPoly(UBound(MyPoly)).Segments(ptCount - 2)
                    MyPoly(MyPoly.Length - 1).CurObjectId = listID(iPodl)
                End If

                For iPnt = 0 To ptCount - 2
                    ReDim Preserve tsegments(segmCount)
                    tsegments(segmCount).typeLn = 0
                    tsegments(segmCount).BeginPoint = pointArr(iPnt)
                    tsegments(segmCount).EndPoint = pointArr(iPnt + 1)
                    tsegments(segmCount).sIncludNum = iPodl
                    tsegments(segmCount).angleD = NetworkToken.cj.DirAngle(pointArr(iPnt).x, pointArr(iPnt).y, pointArr(iPnt + 1).x, pointArr(iPnt + 1).y)
                    tsegments(segmCount).dlina = Math.Sqrt((pointArr(iPnt).y - pointArr(iPnt + 1).y) ^ 2 + (pointArr(iPnt).x - pointArr(iPnt + 1).x) ^ 2)
                    If userData = 6 Then
                        MyPoly(UBound(MyPoly)).Segments(iPnt) = tsegments(segmCount)
                    End If
                    segmCount += 1
                Next
            End If

        Next iPodl

        ' Closes the progress window opened before the object loop.
        ConnectionDictionary.BatchBuildCommand()
        Dim isZero As Boolean
        isZero = False
        ' Mode 5 needs b and l on every segment's begin and end point, and the first zero
        ' triggers the prompt. Answering Yes runs the setup routine and drops the export;
        ' answering No exports anyway.
        If userData = 5 Then
            For iPnt = 0 To UBound(tsegments)
                If tsegments(iPnt).BeginPoint.b = 0 Or tsegments(iPnt).BeginPoint.l = 0 Or tsegments(iPnt).EndPoint.b = 0 Or tsegments(iPnt).EndPoint.l = 0 Then
                    isZero = True
                    Exit For
                End If
            Next
            If isZero Then
                If MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(15912) & MenuSettings.userData & SolutionStream.BatchBuildCommand(15979) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16052) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16111)), SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    GroupOptions.DisableAspect()
                    Exit Sub
                End If
            End If
        End If

        'Вывод в Excel или CSV
        MenuSettings.BatchBuildCommand()
        ' Only mode 4 loads line data; every other mode passes an empty list.
        Dim mPodiako As New List(Of MyLine)

        If userData = 4 Then
            mPodiako = MenuSettings.ChangeMethod(mPodiako, True)
        End If

        ' MyPoly records carry data only in mode 6, so the drawing routine receives filled records
        ' only then.
        If pathDisposed = True Then
            BatchBuildCommand(MyPoly)
        Else
            ' A nonzero NetworkToken.cq(42) selects the Excel writer and zero the CSV writer; only
            ' the CSV call also receives MyPoly.
            If Convert.ToInt32(NetworkToken.cq(42)) <> 0 Then
                NetworkToken.ck.TblExcel(tsegments, userData, txts, NetworkToken.cq, mPodiako, podlType)
            Else
                NetworkToken.ck.TblCSV(tsegments, userData, txts, NetworkToken.cq, MyPoly, mPodiako, podlType)
            End If
        End If

        ' The closing message reports the number of selected objects, not the number of points.
        message = SolutionStream.BatchBuildCommand(10847) & listID.Count
        MessageBox.Show(message, SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Exit Sub
' Errors raised while On Error GoTo L0 is active land here and end the command silently.
L0:
    End Sub
    'набор команд, выполняющих добавление точек в таблицы Excel или CSV
#End Region

#Region "Процедуры, которые не видны пользователю"
    ''' <summary>
    ''' Copies an object's data items into column syncObjectSet of pathDisposed. Items 0–7 and 19–24
    ''' are copied only when StreamSet reports exactly 26 entries in inpolydat, and rows 8–18 are
    ''' then left as they were. Any other count blanks all 25 rows of the column.
    ''' </summary>
    Private Sub BatchBuildCommand(ByVal userData As ObjectId, ByRef pathDisposed As String(,), ByRef syncObjectSet As Integer)
        Dim inpolydat As New List(Of Integer)

        Dim syncObjectList As New List(Of Object)
        StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData, inpolydat, syncObjectList)

        If inpolydat.Count - 1 = 25 Then
            pathDisposed(0, syncObjectSet) = syncObjectList(0)
            pathDisposed(1, syncObjectSet) = syncObjectList(1)
            pathDisposed(2, syncObjectSet) = syncObjectList(2)
            pathDisposed(3, syncObjectSet) = syncObjectList(3)
            pathDisposed(4, syncObjectSet) = syncObjectList(4)
            pathDisposed(5, syncObjectSet) = syncObjectList(5)
            pathDisposed(6, syncObjectSet) = syncObjectList(6)
            pathDisposed(7, syncObjectSet) = syncObjectList(7)
            pathDisposed(19, syncObjectSet) = syncObjectList(19)
            pathDisposed(20, syncObjectSet) = syncObjectList(20)
            pathDisposed(21, syncObjectSet) = syncObjectList(21) 'Кадастровый номер
            pathDisposed(22, syncObjectSet) = syncObjectList(22)
            pathDisposed(23, syncObjectSet) = syncObjectList(23)
            pathDisposed(24, syncObjectSet) = syncObjectList(24)
        Else
            For i As Integer = 0 To 24
                pathDisposed(i, syncObjectSet) = ""
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Orders the ids in place and also returns the same list. Ids whose normalised item 7 contains
    ''' no letter are keyed by that number plus a padded value from item 25, then sorted by key. The
    ''' rest are ordered by UncheckAspect and placed first. There is no error handler here, so a
    ''' short data list or a non-numeric field throws to the caller.
    ''' </summary>
    Friend Function BatchBuildCommand(ByRef userData As List(Of ObjectId)) As List(Of ObjectId)
        Dim inpolydat As New List(Of Integer)
        Dim syncObjectList As New List(Of Object)

        Dim nmObjID As New List(Of ObjectId)
        Dim mObjID As New List(Of ObjectId)
        Dim mlNumb As New List(Of String)

        For i As Integer = 0 To userData.Count - 1
            Dim strMass() As String
            Dim strList As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData(i), inpolydat, syncObjectList)
            ' Item 25 is split on a separator; parts 5 and 6 are used below.
            strMass = syncObjectList(25).ToString.Split(New String() {SolutionStream.BatchBuildCommand(1142)}, StringSplitOptions.None)
            Dim strCadNumb As String = DiskScope.GetSortKey(CStr(syncObjectList(7)))

            'Если вместо кадастрового номера записан текст, то этот участок ни с чем не объединяется
            For Each Ch As Char In strCadNumb
                If Char.IsLetter(Ch) Then
                    strCadNumb = ""
                    Exit For
                End If
            Next

            Dim tMn As String = ""
            ' Padding makes string order follow numeric order: unpadded, "10" sorts before "9",
            ' but padded to 20 digits the value ending in 0009 sorts first. Part 6 is padded to 20
            ' digits; when it is -1, part 5 is padded to 10 digits instead.
            Dim y1 As Integer = Convert.ToInt32(strMass(6))
            If y1 <> -1 Then
                tMn = Convert.ToString(y1).PadLeft(20, "0"c)
            Else
                Dim y2 As Integer = Convert.ToInt32(strMass(5))
                tMn = Convert.ToString(y2).PadLeft(10, "0"c)
            End If

            If strCadNumb <> "" Then
                mlNumb.Add(strCadNumb & SolutionStream.BatchBuildCommand(1142) & tMn)
                nmObjID.Add(userData(i))
            Else
                mObjID.Add(userData(i))
            End If
        Next

        ' Both lists are filled in the same branch, so their counts match. Array.Sort then sorts
        ' the keys and moves the ids along with them.
        If mlNumb.Count = nmObjID.Count Then
            Dim numbers As String()
            Dim objids As ObjectId()
            numbers = mlNumb.ToArray
            objids = nmObjID.ToArray
            Array.Sort(numbers, objids)
            nmObjID = objids.ToList
        End If
        ' Ids without a number come first in the result and numbered ones after.
        mObjID = UncheckAspect(mObjID)
        userData.Clear()
        userData.AddRange(mObjID)
        userData.AddRange(nmObjID)
        Return userData
    End Function

    ''' <summary>
    ''' Orders ids by a numeric key taken from item 7. The parts are the number after the first of
    ''' four markers found, an optional second number after another marker, and a third part. The
    ''' key is secDd2 times 1,000,000 plus secDd3 times 1,000 plus sumLastTb, so parts 2, 5 and 7
    ''' give 2,005,007. If every key is 0, the list keeps its original order.
    ''' </summary>
    Private Function UncheckAspect(ByRef userData As List(Of ObjectId)) As List(Of ObjectId)
        Dim ol As List(Of ObjectId)
        Dim inpolydat As New List(Of Integer)
        Dim syncObjectList As New List(Of Object)
        Dim sortList(userData.Count - 1) As Double

        Dim rTo As New List(Of ObjectId)
        Dim blStr As Boolean = False
        Dim firstStr As String = ""

        For i As Long = 0 To userData.Count - 1
            Dim strList As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData(i), inpolydat, syncObjectList)

            ' firstStr is cleared per object, so an object whose text has none of the four markers
            ' gets an empty marker.
            firstStr = ""
            If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(8752)) = True Then
                firstStr = SolutionStream.BatchBuildCommand(8752)
            ElseIf syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(8768)) = True Then
                firstStr = SolutionStream.BatchBuildCommand(8768)
            ElseIf syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(8761)) = True Then
                firstStr = SolutionStream.BatchBuildCommand(8761)
            ElseIf syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(8777)) = True Then
                firstStr = SolutionStream.BatchBuildCommand(8777)
            End If

            Dim fDd1 As String

            ' fDd1 is item 7 forced to start with a fixed prefix, or the prefix alone when item 7
            ' is empty.
            If syncObjectList(7).ToString = "" Then
                fDd1 = SolutionStream.BatchBuildCommand(3768)
            Else
                If Left(syncObjectList(7).ToString, 1) <> SolutionStream.BatchBuildCommand(3768) Then
                    fDd1 = SolutionStream.BatchBuildCommand(3768) & syncObjectList(7).ToString
                Else
                    fDd1 = syncObjectList(7).ToString
                End If
            End If

            Dim findCh As Integer
            ' Only the text before the last separator is searched; with no separator, the whole
            ' string is used.
            findCh = fDd1.LastIndexOf(SolutionStream.BatchBuildCommand(3101))
            If findCh = -1 Then
                findCh = fDd1.Length
            End If

            Dim preBuf As String = fDd1.Substring(0, findCh)
            Dim secDd2 As String = (NetworkToken.cf.GetNumbTable(preBuf, firstStr) - 1).ToString

            Dim secDd3 As String = SolutionStream.BatchBuildCommand(1158)

            If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(5897)) = True Then
                firstStr = firstStr & secDd2 & SolutionStream.BatchBuildCommand(5897)

                findCh = fDd1.LastIndexOf(SolutionStream.BatchBuildCommand(3101))
                If findCh = -1 Then
                    findCh = fDd1.Length
                End If

                preBuf = fDd1.Substring(0, findCh)
                secDd3 = (NetworkToken.cf.GetNumbTable(preBuf, firstStr) - 1).ToString
            End If

            Dim parseStr As String

            If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(5897)) = True Then
                parseStr = firstStr & secDd3 & SolutionStream.BatchBuildCommand(8791)
            Else
                parseStr = firstStr & secDd2 & SolutionStream.BatchBuildCommand(3101)
            End If

            Dim sumLastTb As Double
            If fDd1.Contains(parseStr) = True Then
                sumLastTb = CDbl((NetworkToken.cf.GetNumbTable(fDd1, parseStr) - 1).ToString)
            Else
                sumLastTb = 0
            End If

            ' Convert.ToInt32 throws on a non-numeric part, and with no handler here the error
            ' reaches the caller.
            sortList(i) = Convert.ToInt32(secDd2) * 1000000 + Convert.ToInt32(secDd3) * 1000 + sumLastTb
            If sortList(i) <> 0 Then
                blStr = True
            End If
        Next i

        ' ol is a new list copied from userData. The exchange sort reorders ol and sortList
        ' together, and userData is then cleared and refilled from ol.
        ol = New List(Of ObjectId)(userData)
        If blStr = True Then
            userData.Clear()
            Dim iz As Long = 0
            ' Exchange sort: each position ia is compared with every later position and swapped
            ' when larger, so n ids take n(n-1)/2 comparisons. Equal keys can change their
            ' relative order.
            For ia As Long = iz To sortList.Length - 1 - 1
                For ib As Long = ia + 1 To sortList.Length - 1
                    If sortList(ia) > sortList(ib) Then
                        Dim trueMean As Double = sortList(ia)
                        Dim trueObjId As ObjectId = ol(ia)
                        sortList(ia) = sortList(ib)
                        ol(ia) = ol(ib)
                        sortList(ib) = trueMean
                        ol(ib) = trueObjId
                    End If
                Next ib
            Next ia
            userData.AddRange(ol)
        End If
        ' Assigning to the function name sets the return value, which is userData whether or not
        ' it was sorted.
        UncheckAspect = userData
    End Function
#End Region

#Region " Набор команд, выполняющих добавление точек в таблицы Excel или CSV "
    'набор команд, выполняющий отбор точек и вставку их на слой 
    Public Sub BatchBuildCommand(ByVal userData As ObjectId, _
                                      ByRef pathDisposed As List(Of Double), _
                                      ByRef syncObjectSet As Long, _
                                      ByVal pathCache As List(Of MyPoint3d), _
                                      ByVal idPosition As Parcel1, _
                                      ByVal categoryCount As List(Of Parcel1))
        ' Appends the object's vertices to the flat list pathDisposed, x then y, after MenuHelper
        ' has reworked a copy of them. Vertices that NetworkToken.cf.PointInList reports as
        ' already present are skipped, and syncObjectSet is set to the last index: three new
        ' vertices in an empty list give 5. First, DiskScope.FindPointByOrigin runs for each
        ' parcel point against the points FunctionResolver gathers from categoryCount for
        ' idPosition.
        Dim index As Integer
        Dim blPoint As String
        Dim tPointList As New List(Of MyPoint3d)
        Dim myVar(1) As Double
        Dim numSplit, maxSplit, iSplit, numAddSplit As Integer
        On Error Resume Next
        blPoint = NetworkToken.cq(0)

        FuncForGroup.IsGroup(blPoint)

        Dim listParcelPodl As New List(Of Parcel1)
        listParcelPodl.AddRange(FunctionResolver.BatchBuildCommand(categoryCount, idPosition))
        Dim bufListPoints As List(Of MyPoint3d) = FunctionResolver.BatchBuildCommand(listParcelPodl)
        For i = 0 To idPosition.AllPoints.Count - 1
            DiskScope.FindPointByOrigin(bufListPoints, idPosition.AllPoints(i))
        Next

        tPointList = MenuSettings.BatchBuildCommand(userData, "", False, 0)

        numAddSplit = 2
        maxSplit = tPointList.Count - 1
        numSplit = 0
        index = 0

        Dim tTextLine As List(Of MyPoint3d) = New List(Of MyPoint3d)(tPointList)

        MenuHelper.BatchBuildCommand(tTextLine, userData)

        For iSplit = 0 To tTextLine.Count - 1
            If NetworkToken.cf.PointInList(pathDisposed, tTextLine.Item(iSplit)) = False Then
                pathDisposed.Add(tTextLine.Item(iSplit).x)
                pathDisposed.Add(tTextLine.Item(iSplit).y)
            End If
        Next iSplit

        syncObjectSet = pathDisposed.Count - 1

    End Sub

    ''' <summary>
    ''' Flattens an object's vertices into x, y pairs and keeps only pairs not already present. An
    ''' empty vertex list leaves both outputs unchanged.
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As ObjectId, _
                                           ByRef pathDisposed As Object(), _
                                           ByRef syncObjectSet As Long)

        Dim numDd2 As Double
        Dim boDd3 As Boolean

        Dim listSegment As New List(Of MyPoint3d)
        listSegment = MenuSettings.BatchBuildCommand(userData, "", False, 0)

        Dim onDd As Integer = 2
        Dim addOnDd As Integer = listSegment.Count
        If addOnDd = 0 Then Exit Sub
        Dim plusDd As Integer = addOnDd * 2 - 1
        Dim arraySegment(plusDd) As Double
        Dim dpDd1 As Integer = 0
        Dim posDd As Integer = 0

        For i = 0 To addOnDd - 1
            arraySegment(2 * i) = listSegment(i).x
            arraySegment(2 * i + 1) = listSegment(i).y
        Next

        numDd2 = 1 / (10 ^ 5)
        ' ReDim without Preserve replaces the caller's array, so its earlier contents are lost;
        ' the first pair is copied in and syncObjectSet points at its y. Each pair, the first
        ' included, is compared with every kept pair by applying a static Math method, called by
        ' name, to the x and y differences, with a tolerance of 0.00001. A pair within tolerance
        ' on both axes is dropped; any other is appended. Three distinct pairs end with six values
        ' and syncObjectSet 5.
        ReDim pathDisposed(1)

        For dpDd1 = 0 To 1
            pathDisposed(dpDd1) = arraySegment(dpDd1)
        Next

        syncObjectSet = 1

        For i As Integer = 0 To arraySegment.Length - 1 Step 2
            boDd3 = True

            For j As Integer = 0 To pathDisposed.Length - 1 Step 2
                If GetType(Math).InvokeMember(SolutionStream.BatchBuildCommand(290), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {arraySegment(i) - pathDisposed(j)}) <= numDd2 _
                   And GetType(Math).InvokeMember(SolutionStream.BatchBuildCommand(290), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {arraySegment(i + 1) - pathDisposed(j + 1)}) <= numDd2 Then
                    boDd3 = False
                    Exit For
                End If
            Next j
            If boDd3 Then
                ReDim Preserve pathDisposed(syncObjectSet + 2)
                pathDisposed(syncObjectSet + 1) = arraySegment(i)
                pathDisposed(syncObjectSet + 2) = arraySegment(i + 1)
                syncObjectSet = syncObjectSet + 2
            End If
        Next i
    End Sub


    'выборка текст подлоджки и проверка, есть ли там данные
    Private Sub BatchBuildCommand(ByVal userData As List(Of MyPoint3d), _
                                       ByVal pathDisposed As ObjectId, _
                                       ByRef syncObjectSet As Double, _
                                       ByRef pathCache As Double, _
                                       ByRef idPosition As Double, _
                                       ByRef categoryCount As Double, _
                                       ByRef variableSet As String, _
                                       ByRef managerHandle As String, _
                                       ByRef idAvailable As String, _
                                       ByRef reasonSet As String, _
                                       ByRef fontCount As Integer, _
                                       ByRef syncObjectList As String, _
                                       ByRef fontMap As String, _
                                       ByRef generatorDisposed As String, _
                                       ByRef namesDisposed As Integer, _
                                       ByRef syncObjectCollection As String)
        ' Finds the point block for one vertex and reads its attributes into the ByRef outputs. A
        ' block matches when both coordinates are within 0.001 of syncObjectSet and pathCache and
        ' its ParentObject text equals that of pathDisposed; the first match wins. On a match, two
        ' attributes are overwritten with the block's insertion X and Y and the others are copied
        ' out. Without a match, idAvailable gets a fixed string, variableSet and managerHandle get
        ' 0, and MenuHelper.BatchBuildCommand receives the coordinates.
        Dim idc(2) As Double
        On Error Resume Next
        MenuSettings.BatchBuildCommand()

        Dim iDl As Integer
        Dim pnt As New MyPoint3d
        Dim isFindPoint As Boolean = False
        For iDl = 0 To userData.Count - 1
            pnt = userData(iDl)
            If Math.Abs(pnt.x - syncObjectSet) <= 0.001 _
            And Math.Abs(pnt.y - pathCache) <= 0.001 _
            And pnt.ParentObject.ToString = pathDisposed.ToString Then
                isFindPoint = True
                Exit For
            End If
        Next

        If isFindPoint = True Then

            Dim mdiActiveDoc As Document
            Dim db As Database
            mdiActiveDoc = Application.DocumentManager.MdiActiveDocument
            db = mdiActiveDoc.Database

            Using myTrans As Transaction = db.TransactionManager.StartTransaction
                Dim r As BlockReference = CType(myTrans.GetObject(pnt.Objec, OpenMode.ForRead), BlockReference)

                ' For a circle, syncObjectCollection is a static Math method, called by name,
                ' applied to a by-name property with argument 2. Any other entity gets a fixed
                ' string, and a null pathDisposed leaves the value unchanged.
                If pathDisposed <> ObjectId.Null Then
                    Dim arg As Object = myTrans.GetObject(pathDisposed, OpenMode.ForRead)

                    If TypeOf (arg) Is Circle Then
                        syncObjectCollection = GetType(Math).InvokeMember(SolutionStream.BatchBuildCommand(16215), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {CallByName(arg, SolutionStream.BatchBuildCommand(16226), CallType.Get), 2}).ToString
                    Else
                        syncObjectCollection = SolutionStream.BatchBuildCommand(1843)
                    End If
                End If

                Dim coll As AttributeCollection = r.AttributeCollection
                For Each id As ObjectId In coll
                    Dim i1 As ObjectId = id
                    ' Attributes are opened for write because two of them are rewritten, and the
                    ' commit stores that change in the drawing.
                    Dim attref As AttributeReference = myTrans.GetObject(i1, OpenMode.ForWrite)
                    If attref.Tag = SolutionStream.BatchBuildCommand(9485) Then
                        attref.TextString = r.Position.Coordinate(0).ToString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(9488) Then
                        attref.TextString = r.Position.Coordinate(1).ToString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(13891) Then
                        idAvailable = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(13919) Then
                        ' Empty text counts as 0 for these two numeric values; any other text
                        ' passes through NetworkToken.ChangeMethod before conversion.
                        idPosition = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(If(attref.TextString = "", 0, attref.TextString))))
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(13924) Then
                        categoryCount = Convert.ToDouble(NetworkToken.ChangeMethod(CStr(If(attref.TextString = "", 0, attref.TextString))))
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(16239) Then
                        variableSet = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(16242) Then
                        managerHandle = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(14726) Then
                        reasonSet = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(14359) Then
                        ' Convert.ToInt32 throws on empty or non-numeric text; Resume Next then
                        ' leaves fontCount, or namesDisposed below, as it was.
                        fontCount = Convert.ToInt32(attref.TextString)
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(14717) Then
                        syncObjectList = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(14729) Then
                        fontMap = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(14758) Then
                        generatorDisposed = attref.TextString
                    ElseIf attref.Tag = SolutionStream.BatchBuildCommand(13894) Then
                        namesDisposed = Convert.ToInt32(attref.TextString)
                    End If
                Next

                myTrans.Commit()
            End Using
        End If

        If isFindPoint = False Then
            idAvailable = SolutionStream.BatchBuildCommand(1158)
            variableSet = 0
            managerHandle = 0
            idc(0) = syncObjectSet
            idc(1) = pathCache
            MenuHelper.BatchBuildCommand(idc, 6, SolutionStream.BatchBuildCommand(12879))
        End If
    End Sub

    ''' <summary>
    ''' For each selected object, builds a ParcelCad from its own points and the parcels of four
    ''' groups, then walks its segments. Consecutive segments with equal Variant9 form runs, and
    ''' each run is passed to NetworkToken.cj.addStringOneSegm with a text made from Variant6 values
    ''' next to the run. The collected inpolyss then goes to TblAbutExcel or TblAbutCSV.
    ''' </summary>
    Public Sub BatchBuildCommand()
        Dim iDl1 As Long
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If

        Dim mas(7)
        Dim resultStr As String = ""
        Dim inpolyss(,) As String = Nothing
        Dim dist As Double = 0.00001
        On Error GoTo L0

        Dim fmSel As New frmSelObjTable
        fmSel.chkSearch.Visible = False
        Application.ShowModalDialog(fmSel)

        Dim ListID1 As New List(Of ObjectId)
        ListID1 = fmSel.sset
        Dim thisBgroup As String
        thisBgroup = fmSel.ThisBgroupName
        Dim mvr As String = fmSel.ThisBgroupName

        ' blGroupFirst is True when the form reports group NetworkToken.cq(25). It decides whether
        ' parcels carrying the object's own number are removed from each object's list.
        Dim blGroupFirst As Boolean = (mvr = NetworkToken.cq(25))
        fmSel.Close()

        If ListID1.Count = 0 Then Exit Sub

        MenuSettings.BatchBuildCommand()

        ListID1 = BatchBuildCommand(ListID1)

        Dim mpoints As New List(Of MyPoint3d)
        mpoints = DatabaseQueue.BatchBuildCommand(NetworkToken.cq(0), False)
        NetworkToken.FreeSymbol()

        Dim listparcel As New List(Of Parcel1)
        listparcel = BatchBuildCommand(ListID1, mpoints)

        Dim poss As Double
        Dim prevouz As String
        Dim nextouz As String
        Dim nextXY As String
        poss = 0.01
        nextouz = ""
        nextXY = ""

        Dim listParcelpodl As New List(Of Parcel1)
        ' The four group lists accumulate into one list: group objects outside the selection get
        ' their points, and selected ones get a placeholder. A cancelled group routine returns
        ' Nothing, which replaces the accumulated list.
        listParcelpodl = BatchBuildCommand(NetworkToken.cq(52), listParcelpodl, ListID1)
        listParcelpodl = BatchBuildCommand(NetworkToken.cq(77), listParcelpodl, ListID1)
        listParcelpodl = BatchBuildCommand(NetworkToken.cq(25), listParcelpodl, ListID1)
        listParcelpodl = BatchBuildCommand(NetworkToken.cq(58), listParcelpodl, ListID1)

        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16245) & iDl1 + 1 & SolutionStream.BatchBuildCommand(12393) & ListID1.Count, 0, 1)

        For iDl1 = 0 To ListID1.Count - 1
            Dim tSegm0() As TSegment1 = Nothing
            Dim tSegm1() As TSegment1 = Nothing
            Dim mrParcSg0 As Parcel1 = Nothing
            Dim mrParcSg1 As Parcel1 = Nothing
            Dim pnt0 As MyPoint3d = Nothing
            Dim pnt1 As MyPoint3d = Nothing
            Dim mrObj As ParcelCad = Nothing
            Dim BufParcel As New List(Of Parcel1)(listParcelpodl)
            ' Each object works on a fresh copy of the group parcels. The list routine adds the
            ' other selected objects to it and may remove matching ones.
            BufParcel = BatchBuildCommand(BufParcel, ListID1, iDl1, blGroupFirst)

            On Error Resume Next
            ' If an object has no parcels to compare, a message is shown and the whole command
            ' ends; nothing is written for any object.
            If BufParcel.Count = 0 Then MessageBox.Show(SolutionStream.BatchBuildCommand(16300)) : Exit Sub
            Dim tParc(0) As ParcelCad

            ' ComponentType.BatchBuildCommand fills the single-element tParc from the object's own
            ' parcel and the copied list.
            ComponentType.BatchBuildCommand(tParc, listparcel(iDl1), BufParcel)

            ' Clears any error left from earlier steps before the three NetworkToken.cj calls,
            ' which run in this fixed order.
            Err.Clear()
            NetworkToken.cj.modifyParcCad(tParc, 0)
            NetworkToken.cj.modifyParcCad1(tParc)
            NetworkToken.cj.modifyParcCad(tParc, 1)
            Dim bzave As Boolean = False

            On Error Resume Next
            ' An empty MySegments array has an upper bound of -1, so the object adds nothing and
            ' bzave stays False.
            If UBound(tParc(0).MySegments) <> -1 Then
                Dim blOneSegm As Boolean = True
                For i = 0 To UBound(tParc(0).MySegments) Step 1
                    If tParc(0).MySegments(0).Variant9 <> tParc(0).MySegments(i).Variant9 Then
                        blOneSegm = False
                        Exit For
                    End If
                Next i

                ' A single segment is passed with flag 2 and its own Variant6. Several segments
                ' sharing one Variant9 form one run, passed with flag 1 and the first segment's
                ' Variant6 repeated around a separator. When that Variant9 is the special value,
                ' Variant3 to Variant5 are cleared first.
                If UBound(tParc(0).MySegments) = 0 Or blOneSegm = True Then 'если одна точка или сегменты одной тяжести
                    bzave = True
                    If UBound(tParc(0).MySegments) = 0 Then
                        NetworkToken.cj.addStringOneSegm(inpolyss, tParc(0).MySegments(0), tParc(0).CadNumb, 2, tParc(0).MySegments(0).Variant6)
                    Else
                        If tParc(0).MySegments(0).Variant9 = SolutionStream.BatchBuildCommand(1120) Then
                            tParc(0).MySegments(0).Variant3 = ""
                            tParc(0).MySegments(0).Variant4 = ""
                            tParc(0).MySegments(0).Variant5 = ""
                        End If
                        NetworkToken.cj.addStringOneSegm(inpolyss, tParc(0).MySegments(0), tParc(0).CadNumb, 1, tParc(0).MySegments(0).Variant6 + SolutionStream.BatchBuildCommand(1135) + tParc(0).MySegments(0).Variant6)
                    End If
                Else
                    ' Each segment is paired with the next one, and the last with the first. An
                    ' equal Variant9 extends the run in tSegm0; at the last index the first
                    ' segment is added too and the run closes. A different Variant9 closes the
                    ' run, and tSegm1 records the two segments at the change.
                    For iSg As Integer = 0 To UBound(tParc(0).MySegments) Step 1
                        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16245) & iDl1 + 1 & SolutionStream.BatchBuildCommand(12393) & ListID1.Count, 0, UBound(tParc(0).MySegments), iSg)
                        If ConnectionDictionary.UserExited = True Then Exit Sub

                        Dim bfNext As Boolean
                        Dim iNext As Boolean = False
                        Dim sg0 As TSegment1 = Nothing
                        Dim sg1 As TSegment1 = Nothing
                        If iSg = UBound(tParc(0).MySegments) Then
                            sg0 = tParc(0).MySegments(iSg)
                            sg1 = tParc(0).MySegments(0)
                        Else
                            sg0 = tParc(0).MySegments(iSg)
                            sg1 = tParc(0).MySegments(iSg + 1)
                        End If

                        If sg0.Variant9 = sg1.Variant9 Then
                            NetworkToken.cj.addSegmToList(tSegm0, sg0)
                            If iSg = UBound(tParc(0).MySegments) Then
                                NetworkToken.cj.addSegmToList(tSegm0, sg1)
                                iNext = True
                            End If
                        Else
                            NetworkToken.cj.addSegmToList(tSegm0, sg0)
                            NetworkToken.cj.addSegmToList(tSegm1, sg0)
                            NetworkToken.cj.addSegmToList(tSegm1, sg1)
                            iNext = True
                        End If

                        bfNext = False
                        If iNext = True Then
                            Dim qwer As Long
                            Dim ewer As Integer

                            ' For a run of two or more segments, Variant7 of its first and last
                            ' segments serves as an index into MySegments. With the special
                            ' Variant9, the texts come from the segments just before and just
                            ' after the run, wrapping around; otherwise they come from the run's
                            ' own end segments. With five segments and a special run from 0 to 2,
                            ' prevouz comes from segment 4 and nextouz from segment 3.
                            If UBound(tSegm0) > 0 Then
                                sg0 = tSegm0(0)
                                sg1 = tSegm0(UBound(tSegm0))
                                qwer = sg0.Variant7
                                ewer = sg1.Variant7
                                If sg0.Variant9 = SolutionStream.BatchBuildCommand(1120) Then 'сегмент земли
                                    If qwer - 1 > -1 Then
                                        prevouz = tParc(0).MySegments(qwer - 1).Variant6
                                    Else
                                        prevouz = tParc(0).MySegments(UBound(tParc(0).MySegments)).Variant6
                                    End If
                                Else
                                    prevouz = sg0.Variant6
                                End If

                                If sg0.Variant9 = SolutionStream.BatchBuildCommand(1120) Then 'сегмент земли
                                    If ewer + 1 <= UBound(tParc(0).MySegments) Then
                                        nextouz = tParc(0).MySegments(ewer + 1).Variant6
                                    Else
                                        nextouz = tParc(0).MySegments(0).Variant6
                                    End If
                                Else
                                    nextouz = sg1.Variant6
                                End If
                            Else 'одна точка
                                If sg0.Variant9 = SolutionStream.BatchBuildCommand(1120) Then 'сегмент земли
                                    If iSg - 1 > -1 Then
                                        prevouz = tParc(0).MySegments(iSg - 1).Variant6
                                    Else
                                        prevouz = tParc(0).MySegments(UBound(tParc(0).MySegments)).Variant6
                                    End If
                                Else
                                    prevouz = sg0.Variant6
                                End If
                                If sg0.Variant9 = SolutionStream.BatchBuildCommand(1120) Then 'сегмент земли
                                    If iSg + 1 <= UBound(tParc(0).MySegments) Then
                                        nextouz = tParc(0).MySegments(iSg + 1).Variant6
                                    Else
                                        nextouz = tParc(0).MySegments(0).Variant6
                                    End If
                                End If
                            End If

                            ' When both segments at the change are not special and differ in both
                            ' Variant6 and Variant7, a second call follows. It has Variant3 to
                            ' Variant5 cleared and the two Variant6 values joined as its text.
                            If tSegm1(0).Variant9 <> SolutionStream.BatchBuildCommand(1120) And tSegm1(1).Variant9 <> SolutionStream.BatchBuildCommand(1120) Then
                                If tSegm1(0).Variant6 <> tSegm1(1).Variant6 And tSegm1(0).Variant7 <> tSegm1(1).Variant7 Then
                                    nextXY = tSegm1(0).Variant6 + SolutionStream.BatchBuildCommand(1135) + tSegm1(1).Variant6
                                End If
                            End If

                            ' prevouz and nextouz are joined with the separator when both are
                            ' present.
                            If nextouz <> "" Then
                                prevouz = prevouz & SolutionStream.BatchBuildCommand(1135) & nextouz
                            End If

                            NetworkToken.cj.addStringOneSegm(inpolyss, sg0, tParc(0).CadNumb, 1, prevouz)
                            If nextXY <> "" Then
                                sg0.Variant4 = ""
                                sg0.Variant3 = ""
                                sg0.Variant5 = ""
                                NetworkToken.cj.addStringOneSegm(inpolyss, sg0, tParc(0).CadNumb, 1, nextXY)
                            End If
                            ' All texts and both run buffers are reset, so the next run starts
                            ' empty.
                            prevouz = ""
                            nextouz = ""
                            nextXY = ""
                            bzave = True
                            tSegm0 = Nothing
                            tSegm1 = Nothing
                            bfNext = True
                        End If


                        ' Reached only on the last segment when the kinds differ and no run was
                        ' closed in this pass; the last segment is then passed alone with its own
                        ' Variant6.
                        If (iSg = UBound(tParc(0).MySegments) And sg0.Variant9 <> sg1.Variant9) And bfNext = False Then
                            'выставли и неповторяющиеся позиции
                            sg0 = tParc(0).MySegments(iSg - 1)
                            sg1 = tParc(0).MySegments(iSg)

                            NetworkToken.cj.addStringOneSegm(inpolyss, sg1, tParc(0).CadNumb, 1, sg1.Variant6)

                            prevouz = ""
                            bzave = True
                        End If

                    Next iSg

                End If
            End If

            Dim bfDd1 As String = ""

            ' After an object that produced output, inpolyss gains one more column of seven empty
            ' rows, which separates it from the next object.
            If bzave = True Then
                On Error Resume Next
                If UBound(inpolyss, 2) = -1 Then
                    ReDim inpolyss(6, 1)
                Else
                    ReDim Preserve inpolyss(6, UBound(inpolyss, 2) + 1)
                End If
            End If
            BufParcel.Clear()

        Next iDl1

        ConnectionDictionary.BatchBuildCommand()

        Dim messageStr As String
        If Convert.ToInt32(NetworkToken.cq(42)) <> 0 Then
            NetworkToken.ck.TblAbutExcel(inpolyss, NetworkToken.cq)
        Else
            NetworkToken.ck.TblAbutCSV(inpolyss, NetworkToken.cq)
        End If

        ' After the loop, iDl1 equals ListID1.Count, so the message reports how many objects were
        ' processed.
        messageStr = SolutionStream.BatchBuildCommand(10847) & iDl1
        MessageBox.Show(messageStr & resultStr, SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Exit Sub
L0:

    End Sub

    'Преверка номера участка с Excel или CSV
    Private Function BatchBuildCommand(ByVal userData As String) As Boolean
        ' After DiskScope.GetSheetPrefix, a number is accepted only if it splits at ':' into
        ' exactly four non-empty parts. Empty parts are dropped, so "a::b:c:d" passes and "a:b:c"
        ' fails.
        Dim pb As String = DiskScope.GetSheetPrefix(userData)
        Dim list() As String = pb.Split(":".ToCharArray, StringSplitOptions.RemoveEmptyEntries)

        If list.Length = 4 Then Return True
        Return False
    End Function

    'Сделать список
    Public Function BatchBuildCommand(ByRef userData As List(Of Parcel1), ByVal pathDisposed As List(Of ObjectId), ByVal syncObjectSet As Integer, ByVal pathCache As Boolean) As List(Of Parcel1)
        ' Returns userData extended with one Parcel1 per selected object other than index
        ' syncObjectSet. When pathCache is True and the current object's item 7 passes the
        ' four-part check, two steps follow: parcels with that number in Objec(1) are first
        ' removed from userData, and selected objects carrying that number are skipped. userData
        ' is ByRef, so the caller's list is changed as well as returned.
        Dim syncObjectList As New List(Of Object)
        Dim inpolydat As New List(Of Integer)
        Dim firstStr As String = ""

        If pathCache = True Then
            Dim str As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), pathDisposed(syncObjectSet), inpolydat, syncObjectList)
            If syncObjectList.Count > 7 Then
                If BatchBuildCommand(CStr(syncObjectList(7))) Then
                    firstStr = CStr(syncObjectList(7))
                    For iDi0 As Integer = 0 To userData.Count - 1
                        If userData(iDi0).AllPoints IsNot Nothing Then
                            If BatchBuildCommand(CStr(userData(iDi0).Objec(1))) Then
                                If firstStr = userData(iDi0).Objec(1) Then
                                    ' The For limit is fixed when the loop starts, so after
                                    ' removals the explicit check against Count-1 ends the loop.
                                    ' Stepping back by one keeps the element that slid into the
                                    ' freed slot from being skipped.
                                    userData.RemoveAt(iDi0)
                                    iDi0 -= 1
                                End If
                            End If
                        End If
                        If iDi0 = userData.Count - 1 Then Exit For

                    Next iDi0
                End If
            End If

        End If

        For iPodl = 0 To pathDisposed.Count - 1
            If iPodl <> syncObjectSet Then

                Dim mrParcSg0 As New Parcel1
                syncObjectList = New List(Of Object)
                inpolydat = New List(Of Integer)
                Dim bufP0, bufP1 As New List(Of MyPoint3d)

                Dim bfString As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), pathDisposed(iPodl), inpolydat, syncObjectList)

                Dim Podl_V As ObjectId
                If syncObjectList.Count > 7 Then
                    If firstStr <> "" And syncObjectList(7).ToString = firstStr Then Continue For
                    ' A selected object whose item 7 contains the marker becomes the parent of its
                    ' points, and others get a null parent. This is the same rule used when point
                    ' blocks are looked up.
                    If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(598)) Then Podl_V = pathDisposed(iPodl) Else Podl_V = ObjectId.Null
                Else
                    Podl_V = ObjectId.Null
                End If

                bufP1 = MenuSettings.BatchBuildCommand(pathDisposed(iPodl), "", False, 0)

                Dim uIZ As Long = bufP1.Count - 1
                bufP0.Clear()
                For iDz As Long = 0 To uIZ
                    Dim buf As New MyPoint3d
                    buf = Nothing
                    buf.x = bufP1(iDz).x
                    buf.y = bufP1(iDz).y
                    buf.Z = 0
                    buf.ParentObject = Podl_V
                    ' Repeated vertices are dropped before MenuHelper reworks the list and the
                    ' order is reversed.
                    If NetworkToken.cf.IndexPoint(bufP0, buf) = -1 Then
                        bufP0.Add(buf)
                    End If
                Next iDz

                MenuHelper.BatchBuildCommand(bufP0, pathDisposed(iPodl))

                bufP0.Reverse()
                mrParcSg0.AllPoints = bufP0
                Dim bufForNothing(2) As String

                If syncObjectList.Count = 0 Then
                    bufForNothing(0) = ""
                    bufForNothing(1) = ""
                    bufForNothing(2) = ""
                ElseIf syncObjectList.Count > 2 Then
                    ' Objec stores items 6, 21 and 3, with Nothing turned into an empty string.
                    bufForNothing(0) = If(syncObjectList(6) Is Nothing, "", CStr(syncObjectList(6)))
                    bufForNothing(1) = If(syncObjectList(21) Is Nothing, "", CStr(syncObjectList(21)))
                    bufForNothing(2) = If(syncObjectList(3) Is Nothing, "", CStr(syncObjectList(3)))
                Else
                    bufForNothing(0) = ""
                    bufForNothing(1) = ""
                    bufForNothing(2) = ""
                End If

                mrParcSg0.Objec = bufForNothing

                ReDim bufForNothing(0)
                userData.Add(mrParcSg0)

            End If

        Next
        Return userData
    End Function

    ''' <summary>
    ''' Builds one Parcel1 per id, in the same order as userData, which callers rely on when
    ''' matching by index. Each vertex is replaced by the point in pathDisposed that
    ''' NetworkToken.cf.IndexPointWithParent returns for it. Objec holds the 1-based position, item
    ''' 7 and item 12.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As List(Of ObjectId), ByVal pathDisposed As List(Of MyPoint3d)) As List(Of Parcel1)
        Dim iKl As Long
        Dim listParc As New List(Of Parcel1)

        For iPodl As Long = 0 To userData.Count - 1
            Dim syncObjectList As New List(Of Object)
            Dim mrParcSg0 As New Parcel1
            Dim bufP0 As New List(Of MyPoint3d)
            Dim bufP1 As New List(Of MyPoint3d)
            Dim inpolydat As New List(Of Integer)
            Dim aabb(2) As String

            StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), userData(iPodl), inpolydat, syncObjectList)
            Dim Podl_V As ObjectId
            If syncObjectList.Count > 7 Then
                If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(598)) Then
                    Podl_V = userData(iPodl)
                Else
                    Podl_V = ObjectId.Null
                End If
            Else
                Podl_V = ObjectId.Null
            End If

            bufP1 = MenuSettings.BatchBuildCommand(userData(iPodl), "", False, 0)

            Dim uIZ As Long = bufP1.Count - 1
            bufP0.Clear()

            For iz As Long = 0 To uIZ
                Dim Pnt0 As New MyPoint3d
                iKl += 1
                Pnt0.x = bufP1(iz).x
                Pnt0.y = bufP1(iz).y
                Pnt0.Z = 0
                Pnt0.ParentObject = Podl_V

                ' A vertex that is already taken is not added again. When the lookup gives -1,
                ' reading pathDisposed(-1) throws and the empty Catch drops that vertex, so the
                ' parcel keeps only vertices that have a point.
                Dim mu As Long = NetworkToken.cf.IndexPointWithParent(bufP0, Pnt0)
                If mu = -1 Then
                    Try
                        mu = NetworkToken.cf.IndexPointWithParent(pathDisposed, Pnt0)
                        bufP0.Add(pathDisposed(mu))
                    Catch ex As Exception
                    End Try
                End If
            Next iz

            bufP0 = New List(Of MyPoint3d)(bufP0)
            MenuHelper.BatchBuildCommand(bufP0, userData(iPodl))
            mrParcSg0.AllPoints = bufP0

            If syncObjectList.Count > 2 Then
                aabb(0) = (iPodl + 1).ToString
                aabb(1) = CStr(syncObjectList(7))
                aabb(2) = CStr(syncObjectList(12))
            Else
                aabb(0) = ""
                aabb(1) = ""
                aabb(2) = ""
            End If

            mrParcSg0.Objec = aabb
            listParc.Add(mrParcSg0)
        Next iPodl

        Return listParc
    End Function

    ''' <summary>
    ''' Appends a Parcel1 to a copy of pathDisposed for each object in the group named by userData,
    ''' skipping objects whose item 17 is 1. Objects already in syncObjectSet get a placeholder with
    ''' a one-element Objec and no points. The progress window is used only for groups of more than
    ''' five objects, and a cancel there returns Nothing.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As Object, _
                                        ByVal pathDisposed As List(Of Parcel1), _
                                        ByVal syncObjectSet As List(Of ObjectId)) As List(Of Parcel1)
        Dim exitGroup As Boolean = FuncForGroup.IsGroup(userData.ToString)
        Dim listID As New List(Of ObjectId)
        listID = FuncForGroup.GetGroupSSet(userData.ToString)

        Dim iPodl As Long
        Dim iKp As Long
        Dim iKl As Long
        Dim listSecondType As New List(Of Parcel1)

        If pathDisposed.Count <> 0 Then
            ' The constructor copies the list, so the caller's pathDisposed is not extended.
            listSecondType = New List(Of Parcel1)(pathDisposed)
        End If

        If listID.Count > 5 Then
            If ConnectionDictionary.UserExited = True Then Return Nothing
            ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16245) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, listID.Count)
        End If

        For iPodl = 0 To listID.Count - 1
            If listID.Count > 5 Then
                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16245) & iPodl + 1 & SolutionStream.BatchBuildCommand(12393) & listID.Count, 0, listID.Count, iPodl)
                If ConnectionDictionary.UserExited = True Then Return Nothing
            End If

            Dim mrParcSg0 As New Parcel1
            Dim syncObjectList As New List(Of Object)
            Dim inpolydat As New List(Of Integer)
            Dim bufP0, bufP1 As New List(Of MyPoint3d)

            StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), listID(iPodl), inpolydat, syncObjectList)
            Dim Podl_V As ObjectId

            If syncObjectList.Count > 7 Then

                If syncObjectList(17) = 1 Then
                    Continue For
                Else
                    If syncObjectList(7).ToString.Contains(SolutionStream.BatchBuildCommand(598)) Then
                        Podl_V = listID(iPodl)
                    Else : Podl_V = ObjectId.Null
                    End If
                End If
            Else : Podl_V = ObjectId.Null

            End If

            iKp += 1
            If syncObjectSet.Contains(listID(iPodl)) = False Then
                bufP1 = MenuSettings.BatchBuildCommand(listID(iPodl), "", False, 0)


                Dim uIZ As Long = bufP1.Count - 1

                bufP0.Clear()

                Dim Pnt0 As MyPoint3d

                For iz As Long = 0 To uIZ
                    Pnt0 = New MyPoint3d

                    iKl += 1

                    Pnt0.x = bufP1(iz).x
                    Pnt0.y = bufP1(iz).y
                    Pnt0.Z = 0
                    Pnt0.ParentObject = Podl_V

                    ' Duplicates here are found by NetworkToken.cf.IndexPoint, the same lookup the
                    ' list routine above uses, not the parent-aware one.
                    If NetworkToken.cf.IndexPoint(bufP0, Pnt0) = -1 Then
                        bufP0.Add(Pnt0)
                    End If


                Next iz
                MenuHelper.BatchBuildCommand(bufP0, listID(iPodl))
                bufP0.Reverse()
                mrParcSg0.AllPoints = bufP0
                Dim aabb(2) As String

                If syncObjectList.Count = 0 Then

                    aabb(0) = ""
                    aabb(1) = ""
                    aabb(2) = ""
                ElseIf syncObjectList.Count > 2 Then
                    aabb(0) = If(syncObjectList(6) Is Nothing, "", CStr(syncObjectList(6)))
                    aabb(1) = If(syncObjectList(21) Is Nothing, "", CStr(syncObjectList(21)))
                    aabb(2) = If(syncObjectList(3) Is Nothing, "", CStr(syncObjectList(3)))
                Else
                    aabb(0) = ""
                    aabb(1) = ""
                    aabb(2) = ""
                End If

                mrParcSg0.Objec = aabb
            Else
                Dim aabb(0) As String

                mrParcSg0.Objec = aabb
            End If

            listSecondType.Add(mrParcSg0)

        Next iPodl
        ConnectionDictionary.BatchBuildCommand()
        Return listSecondType

    End Function
#End Region


#Region "Таблицы. Excel или CSV"

#Region "Набор команд, выполняющих добавление точек в таблицы Excel или CSV"

    ''' <summary>
    ''' Exports the data items of the selected objects to the table writers. Each object's items
    ''' fill one column of inpolyss, with text substitutions for CSV or Excel, and one extra row
    ''' repeats row 9. If any object had fewer than 22 items, the user can open
    ''' GroupOptions.BatchBuildForm instead. The table then passes through
    ''' NetworkToken.cf.StructedByCadNumb before TblExtExcel or TblExtCSV is called.
    ''' </summary>
    Public Sub UncheckAspect()
        Dim notFullData As Boolean
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If

        Dim iDl As Long
        Dim ssout As New List(Of ObjectId)
        Dim iprm(3) As Integer
        Dim vprm(3)
        Dim oblist As New List(Of Integer)
        Dim wpp2 As New List(Of Object)
        Dim wpp(23)
        Dim inpolyss(,) As String = Nothing

        ' Any error in this command jumps to L0 and ends it without a message.
        On Error GoTo L0
        Dim fmSel As New frmSelObjProperty

        fmSel.Text = SolutionStream.BatchBuildCommand(16160)
        fmSel.IsClosedFind = True 'при выборке замкнутых объектов ставим в TRUE
        fmSel.IsUnClosedFind = True 'не замкнутых объектов ставим в TRUE

        fmSel.IsCircle = True

        '(тут можно и не замкнутые и всяко-разно выбирать)
        Application.ShowModalDialog(fmSel)
        ssout = fmSel.sset

        fmSel.Close()

        If ssout.Count = 0 Then Exit Sub
        ' Вывод в Excel или CSV

        ssout = BatchBuildCommand(ssout)

        Dim q As Integer = 0

        If ConnectionDictionary.UserExited = True Then Exit Sub

        ' The progress range runs from 0 to the last index of the sorted selection.
        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16369), 0, ssout.Count - 1)
        Dim isCsv As Boolean = Convert.ToInt32(NetworkToken.cq(42)) = 0

        For iDl = 0 To ssout.Count - 1
            StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), ssout(iDl), oblist, wpp2)

            If wpp2.Count < 22 Then notFullData = True

            ' Preserve can resize only the last dimension, so each object after the first must
            ' give as many items as the first. A different count raises an error that ends the
            ' command at L0. There is one more row than items, for the copy of row 9.
            ReDim Preserve inpolyss(wpp2.Count, iDl)
            For i As Long = 0 To oblist.Count - 1
                inpolyss(i, iDl) = CStr(wpp2(i))
                ' For CSV, the MenuSettings.userData text and a separator are each replaced by
                ' fixed strings. For Excel, only the MenuSettings.userData text is replaced, with
                ' a different string.
                If isCsv Then
                    inpolyss(i, iDl) = inpolyss(i, iDl).Replace(CStr(MenuSettings.userData), SolutionStream.BatchBuildCommand(4436))
                    inpolyss(i, iDl) = inpolyss(i, iDl).Replace(SolutionStream.BatchBuildCommand(1142), SolutionStream.BatchBuildCommand(8275))
                Else
                    inpolyss(i, iDl) = inpolyss(i, iDl).Replace(CStr(MenuSettings.userData), SolutionStream.BatchBuildCommand(6325))
                End If
            Next i
            inpolyss(wpp2.Count, iDl) = inpolyss(9, iDl)

            ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16369), 0, ssout.Count - 1, iDl)
            If ConnectionDictionary.UserExited = True Then Exit Sub

        Next iDl
        ConnectionDictionary.BatchBuildCommand()

        ' Answering Yes opens the setup form and drops the export; answering No exports the
        ' incomplete data.
        If notFullData = True Then

            Dim Mesw As DialogResult = MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(16422) & MenuSettings.userData & SolutionStream.BatchBuildCommand(15979) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16475) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16522)), SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If Mesw = Windows.Forms.DialogResult.Yes Then
                GroupOptions.BatchBuildForm()
                Exit Sub
            End If

        End If

        MenuSettings.BatchBuildCommand()
        NetworkToken.cf.StructedByCadNumb(inpolyss)

        If Convert.ToInt32(NetworkToken.cq(42)) <> 0 Then
            NetworkToken.ck.TblExtExcel(inpolyss, NetworkToken.cq)
        Else
            NetworkToken.ck.TblExtCSV(inpolyss, NetworkToken.cq)
        End If

        ' iDl equals ssout.Count after the loop, so the message reports the object count.
        Dim mes As String = SolutionStream.BatchBuildCommand(10847) & iDl
        MessageBox.Show(mes, SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
L0:

    End Sub

    'вывод в Excel или CSV
    Public Sub ChangeMethod()
        ' Same selection, sorting and item table as UncheckAspect, but without the text
        ' substitutions. It also builds Parcel1 lists from the point blocks of group
        ' NetworkToken.cq(0) and loads line data. Everything goes to DeploymentAttribute:
        ' BatchBuildCommand for Excel and UncheckAspect for CSV.
        Dim notFullData As Boolean
        If Not NetworkToken.cf.IsRegist() Then
            Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            Exit Sub
        End If

        Dim mPodiako As List(Of MyLine)
        Dim iDl As Long

        Dim ssout As New List(Of ObjectId)
        Dim iprm(3) As Integer
        Dim vprm(3)
        Dim oblist As New List(Of Integer)
        Dim wpp2 As New List(Of Object)
        Dim wpp(23)
        Dim inpolyss(,) As String = Nothing

        On Error GoTo L0
        Dim fmSel As New frmSelObjProperty


        fmSel.Text = SolutionStream.BatchBuildCommand(16160)
        fmSel.IsClosedFind = True 'при выборке замкнутых объектов ставим в TRUE
        fmSel.IsUnClosedFind = True 'не замкнутых объектов ставим в TRUE

        fmSel.IsCircle = True

        '(тут можно и не замкнутые и всяко-разно выбирать)

        Application.ShowModalDialog(fmSel)
        ssout = fmSel.sset

        fmSel.Close()

        If ssout.Count = 0 Then Exit Sub
        ' Вывод в Excel или CSV

        ssout = BatchBuildCommand(ssout)

        Dim g As Integer = 0

        If ConnectionDictionary.UserExited = True Then Exit Sub

        ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16369), 0, ssout.Count - 1)


        Dim br As String = NetworkToken.cq(0)
        FuncForGroup.IsGroup(br)
        ' From here on, errors are skipped instead of ending at L0, so a resize that fails because
        ' an object's item count differs no longer stops the loop.
        On Error Resume Next
        Dim listPodl As New List(Of MyPoint3d)
        listPodl = DatabaseQueue.BatchBuildCommand(br, False)

        Dim listParcSgm As New List(Of Parcel1)
        ' listParcSgm is built from the sorted ssout, one parcel per id in the same order.
        listParcSgm = BatchBuildCommand(ssout, listPodl)

        For iDl = 0 To ssout.Count - 1
            StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(5611), ssout(iDl), oblist, wpp2)
            If wpp2.Count < 22 Then notFullData = True

            ReDim Preserve inpolyss(wpp2.Count, iDl)
            For i As Long = 0 To oblist.Count - 1
                inpolyss(i, iDl) = CStr(wpp2(i))
            Next i

            ' The extra last row repeats row 9 of the same column.
            inpolyss(wpp2.Count, iDl) = inpolyss(9, iDl)
            ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(16369), 0, ssout.Count - 1, iDl)
            If ConnectionDictionary.UserExited = True Then Exit Sub
        Next iDl

        ConnectionDictionary.BatchBuildCommand()
        If notFullData = True Then

            Dim Mesw As DialogResult = MessageBox.Show(CStr(SolutionStream.BatchBuildCommand(16422) & MenuSettings.userData & SolutionStream.BatchBuildCommand(15979) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16475) & MenuSettings.userData & SolutionStream.BatchBuildCommand(16522)), SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If Mesw = Windows.Forms.DialogResult.Yes Then
                GroupOptions.BatchBuildForm()
                Exit Sub
            End If

        End If
        MenuSettings.BatchBuildCommand()

        NetworkToken.cf.StructedByCadNumb(inpolyss)

        mPodiako = New List(Of MyLine)
        mPodiako = MenuSettings.ChangeMethod(mPodiako, True)

        If Convert.ToInt32(NetworkToken.cq(42)) <> 0 Then 'ExcelOut
            DeploymentAttribute.BatchBuildCommand(inpolyss, NetworkToken.cq, mPodiako, listParcSgm)
        Else
            DeploymentAttribute.UncheckAspect(inpolyss, NetworkToken.cq, mPodiako, listParcSgm)
        End If

        Dim mes As String = SolutionStream.BatchBuildCommand(10847) & iDl

        MessageBox.Show(mes, SolutionStream.BatchBuildCommand(16160), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
L0:
    End Sub
#End Region

#End Region

End Module
End Namespace
