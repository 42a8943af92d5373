' Imports point files chosen by the user into the active drawing as markers and outlines. The
' parameterless command checks the settings, asks for files and options, then, for each file,
' calls the reader overload to fill a TPoint array and passes it to the outline builder. The
' builder splits the rows into outlines and calls the marker function once per accepted row. A
' marker count and two extent arrays are threaded through these calls by reference. They set the
' final zoom and the closing message.
Imports System.IO
Imports System.Text
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Colors
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports DaldaTor

Namespace CyroLia.c

Module StubProvider
    ''' <summary>
    ''' The dialog is module-level, so it keeps its state between runs; its properties are set again
    ''' on each run, and its FileNames drive the per-file loop.
    ''' </summary>
    Dim userData As New OpenFileDialog
    Sub BatchBuildCommand()

        Dim syncObject2d(2) As Double

        ' Marker count over all files: the marker function increments it through ByRef parameters,
        ' and the final message shows it.
        Dim idPosition As Long
        ' These are extent arrays filled by BitmapList.UncheckAspect. Arrays are references, so
        ' changes made in the builder are seen here even though they are passed ByVal.
        Dim s2dCache(2) As Double
        Dim t2dCache(2) As Double
        Dim pathCache() As TPoint
        Dim pathDisposed As Long

        Dim syncObjectSet As String = ""

        ' Any runtime error jumps to E100, which keeps the error description, makes the same
        ' closing call as the normal path and then shows it.
        On Error GoTo E100

        Dim optionset As Boolean = False

        ' When the settings check fails, the user may open the parameter dialog; any answer other
        ' than Yes ends the command.
        If MenuSettings.BatchBuildCommand() = False Then
            Dim DrillDataDialogResult As New DialogResult
            DrillDataDialogResult = MessageBox.Show(SolutionStream.BatchBuildCommand(10294) & MenuSettings.userData & SolutionStream.BatchBuildCommand(10339), SolutionStream.BatchBuildCommand(10400), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If DrillDataDialogResult = DialogResult.Yes Then
                HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
            Else
                Exit Sub
            End If
        End If

        ' The check runs again after the parameter dialog, so closing that dialog without valid
        ' settings still ends the command.
        If MenuSettings.BatchBuildCommand() = False Then
            Exit Sub
        End If

        Dim Resources As String = ""

        userData.Filter = SolutionStream.BatchBuildCommand(10461)
        userData.FilterIndex = 1
        userData.RestoreDirectory = True
        userData.Title = SolutionStream.BatchBuildCommand(10510)
        userData.Multiselect = True

        ' Nothing is drawn unless the file dialog returns OK; Multiselect allows several files in
        ' one run.
        If userData.ShowDialog = Windows.Forms.DialogResult.OK Then

            DatabaseQueue.BatchBuildCommand(True)

            Dim Ess As New SolutionList

            HostMgd.ApplicationServices.Application.ShowModalDialog(Ess)

            ' The options dialog's vt value is the category string passed to both the reader and
            ' the builder. An empty value ends the command before any file is read.
            Resources = Ess.vt

            If Resources = "" Then
                Exit Sub
            End If

            ' Both extent arrays start at zero for each run; the builder only adds to them.
            s2dCache = New Double() {0, 0, 0}
            t2dCache = New Double() {0, 0, 0}
            For Each fileName As String In userData.FileNames
                ' The outputs are reset so results from the previous file cannot leak in. Setting
                ' a Long to Nothing gives 0.
                pathCache = Nothing
                pathDisposed = Nothing
                BatchBuildCommand(pathDisposed, pathCache, Resources, fileName)
                ' A file that yields no array or zero rows ends the whole command. Later files are
                ' skipped, and the zoom, redraw and final message do not run.
                If (pathCache Is Nothing Or pathDisposed = 0) Then
                    Exit Sub
                End If

                If ConnectionDictionary.UserExited = True Then Exit Sub
                ' Receives 0 and this file's row count. The parameterless overload is called at
                ' the end of both the normal and the error path.
                ConnectionDictionary.BatchBuildCommand(SolutionStream.BatchBuildCommand(10547), 0, pathDisposed)
                ' The caller's t2dCache goes into the builder's parameter named s2dCache and the
                ' reverse, so UncheckAspect receives them in that swapped order.
                BatchBuildCommand(pathCache, idPosition, Resources, t2dCache, s2dCache, Ess)

            Next fileName

            NetworkToken.yf()


            ' Zooms to the options rectangle when the third selection (index 2) is chosen and a
            ' rectangle exists. Otherwise it zooms to the extents collected from the drawn
            ' outlines, with index 1 in the Top/Bottom slots and index 0 in the Right/Left slots.
            If Ess.SelectPackage.SelectedIndex = 2 And Ess.vu <> Nothing Then
                DeviceEditor.BatchBuildCommand(Ess.vu.Top, Ess.vu.Bottom, Ess.vu.Right, Ess.vu.Left)
            Else
                DeviceEditor.BatchBuildCommand(s2dCache(1), t2dCache(1), s2dCache(0), t2dCache(0))
            End If

            '描図
            NetworkToken.BatchBuildForm()

            ConnectionDictionary.BatchBuildCommand()

            Dim CallRecordString As String = SolutionStream.BatchBuildCommand(10570) + idPosition.ToString

            System.Windows.Forms.MessageBox.Show(CallRecordString, SolutionStream.BatchBuildCommand(10400), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Keeps the normal path from falling into the error handler below.
        Exit Sub

E100:
        Dim errorText As String = Err.Description
        ConnectionDictionary.BatchBuildCommand()
        System.Windows.Forms.MessageBox.Show(errorText, SolutionStream.BatchBuildCommand(10400), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Detects the file layout from the first line only, then hands the path and layout code to
    ''' PntFromFile, which fills the row count and the point array by reference. An empty path
    ''' leaves both outputs untouched, so the caller stops.
    ''' </summary>
    Sub BatchBuildCommand(ByRef userData As Long, ByRef pathDisposed() As DaldaTor.TPoint, ByRef syncObjectSet As String, ByVal pathCache As String)

        Dim lo As Integer = 0

        If pathCache.Length > 0 Then

            Dim objFileStream As New StreamReader(pathCache, System.Text.Encoding.Default)

            Using objFileStream
                Dim strLine As String = ""
                Dim i As Int32 = 0
                Dim objPosition
                Do
                    strLine = objFileStream.ReadLine
                    If strLine Is Nothing Then Exit Do
                    ' Layout code: 0 by default; 1 when the line has more than seven fields and
                    ' fields 5 and 6 are non-empty; 2 when it has exactly twelve such fields. For
                    ' example, twelve fields set 1 and then 2; seven fields stay 0. An empty file
                    ' also stays 0.
                    objPosition = Split(strLine, SolutionStream.BatchBuildCommand(1142))
                    If i = 0 Then

                        If UBound(objPosition) > 6 Then
                            If objPosition(6) <> "" And objPosition(5) <> "" Then
                                lo = 1
                            End If
                        End If

                        If UBound(objPosition) = 11 Then
                            If objPosition(6) <> "" And objPosition(5) <> "" Then
                                lo = 2
                            End If
                        End If

                        i = 1
                        ' The loop always stops after the first line; the rest of the file is read
                        ' by PntFromFile.
                        Exit Do
                    End If
                Loop

            End Using

            NetworkToken.ck.PntFromFile(userData, pathDisposed, pathCache, lo)
        End If

    End Sub

    ''' <summary>
    ''' Groups rows into outlines. An outline ends at a row that repeats its first point, at a blank
    ''' row (x and y zero, empty id), or at the last row. For example, A,B,C,A gives the outline
    ''' A,B,C; A,B,C ending the file gives A,B,C closed by the last row; a blank row between A,B,C
    ''' and D,E,F gives two outlines.
    ''' </summary>
    Private Sub BatchBuildCommand(ByVal pathCache() As TPoint, ByRef pathDisposed As Long, ByVal syncObjectSet As String, ByVal s2dCache() As Double, ByVal t2dCache() As Double, ByVal managerHandle As SolutionList)

        Dim userData As New ObjectId
        Dim pathDatabase As New Parcel
        Dim pathCache1 As New TPoint
        Dim hasGroup As New List(Of Integer)
        Dim SegmentDictionary As New List(Of Object)

        Dim idArray As New List(Of ObjectId)
        Dim groupIdArray As New List(Of ObjectId)

        Dim pointList As New List(Of MyPoint3d)
        Dim livenessSet As String
        Dim variableSet As String
        Dim IsGroup As Boolean

        Dim idPosition As MyPoint3d

        livenessSet = CStr(NetworkToken.cq(0))

        IsGroup = FuncForGroup.IsGroup(livenessSet)

        ' Point list passed by reference to every marker call; each drawn marker's position and id
        ' are appended to it.
        pointList = DatabaseQueue.BatchBuildCommand(livenessSet, False)

        variableSet = syncObjectSet
        IsGroup = FuncForGroup.IsGroup(variableSet)

        ' Drawing mode for outlines: 2, 3 or 0 when the category matches one of three specific
        ' values, otherwise the value stored in cq(49).
        Dim st As Integer = CInt(NetworkToken.cq(49))

        If variableSet = NetworkToken.cq(58) Then
            st = 2
        ElseIf variableSet = NetworkToken.cq(57) Then
            st = 3
        ElseIf variableSet = NetworkToken.cq(52) Then
            st = 0
        End If

        If variableSet = NetworkToken.cq(25) Or variableSet = NetworkToken.cq(57) Or variableSet = NetworkToken.cq(52) Or variableSet = NetworkToken.cq(58) Or variableSet = NetworkToken.cq(71) Then
            FuncForGroup.GroupSelectable(syncObjectSet, False)
        End If

        ' Markers are drawn only when this option is checked; outlines are built either way.
        Dim resultSet As Boolean = managerHandle.ConnectPackage.Checked
        Dim textSet As String = NetworkToken.cq(18).ToString
        AssemblyQueue.BatchBuildCommand(textSet)
        Dim segmentSet As Boolean = False
        Dim numPosition As Integer = 0
        Dim subKey As Boolean = False

        For pathCache1Count As Long = 0 To pathCache.Length - 1
            pathCache1 = pathCache(pathCache1Count)

            idPosition = New MyPoint3d
            idPosition.x = pathCache1.x
            idPosition.y = pathCache1.y

            Dim connection As Boolean = True

            ' A rectangle decides per row: rows outside it get no marker but stay in the outline.
            ' subKey becomes true once any row is inside, or always when there is no rectangle,
            ' and only then is the outline drawn.
            If managerHandle.vu <> Nothing Then
                If managerHandle.vu.Contains(New System.Windows.Point(idPosition.x, idPosition.y)) = False Then
                    connection = False
                Else
                    subKey = True
                End If
            Else
                subKey = True
            End If

            If numPosition = 0 Then
                segmentSet = False

                ' Blank rows before an outline starts are skipped. A blank row after points falls
                ' to the closing branch.
                If pathCache1.x = 0 And pathCache1.y = 0 And pathCache1.sIdNum = "" Then
                    Continue For
                End If

                If pathCache1.Formula = SolutionStream.BatchBuildCommand(1167) Then
                    segmentSet = True
                End If

                pathDatabase.AllPoints.Add(idPosition)

                If connection = True And resultSet = True Then
                    userData = BatchBuildCommand(pathCache1.sIdNum, pathCache1.x, pathCache1.y, pathCache1.s, pointList, pathCache1.sMark, pathDisposed, syncObjectSet, CStr(pathCache1.b), CStr(pathCache1.l), managerHandle.OrderFunction.Checked)
                    idArray.Add(userData)
                End If

                ' Only the first row of an outline is counted here, so a single row at the end of
                ' the data starts an outline that is never closed.
                numPosition += 1
            ElseIf Not (pathCache1.x = pathDatabase.Point(0).x And pathCache1.y = pathDatabase.Point(0).y) And Not (pathCache1.x = 0 And pathCache1.y = 0 And pathCache1.sIdNum = "") And Not (pathCache1Count = pathCache.Length - 1) Then
                If pathCache1.Formula = SolutionStream.BatchBuildCommand(1167) Then
                    segmentSet = True
                End If
                pathDatabase.AllPoints.Add(idPosition)
                If connection = True And resultSet = True Then
                    userData = BatchBuildCommand(pathCache1.sIdNum, pathCache1.x, pathCache1.y, pathCache1.s, pointList, pathCache1.sMark, pathDisposed, syncObjectSet, CStr(pathCache1.b), CStr(pathCache1.l), managerHandle.OrderFunction.Checked)
                    idArray.Add(userData)
                End If

                numPosition += 1
            Else
                If pathCache1Count = pathCache.Length - 1 Then
                    ' The last row is added to the outline unless it repeats the first point.
                    If pathCache1.x <> pathDatabase.Point(0).x Or pathCache1.y <> pathDatabase.Point(0).y Then
                        pathDatabase.AllPoints.Add(idPosition)

                        If connection = True And resultSet = True Then
                            userData = BatchBuildCommand(pathCache1.sIdNum, pathCache1.x, pathCache1.y, pathCache1.s, pointList, pathCache1.sMark, pathDisposed, syncObjectSet, CStr(pathCache1.b), CStr(pathCache1.l), managerHandle.OrderFunction.Checked)
                            idArray.Add(userData)
                        End If

                    End If

                End If

                Dim pathForSelect As Boolean = True
                ' True only when the outline is closed by repeating its first point, unless cq(59)
                ' forces it. The value is passed as the last argument of the outline call.
                If pathCache1.x = pathDatabase.Point(0).x And pathCache1.y = pathDatabase.Point(0).y Then
                    pathForSelect = True
                Else
                    pathForSelect = False
                End If

                If NetworkToken.cq(59) = True Then
                    pathForSelect = True
                End If

                Dim actionData As Integer
                ' If any row of this outline matched the marker formula, mode 0 and the cq(52)
                ' group are used instead of the category's own.
                If segmentSet = True Then
                    actionData = 0
                Else
                    actionData = st
                End If

                ' Extents grow from every outline point only when no rectangle was given,
                ' including outlines that are not drawn.
                If managerHandle.vu = Nothing Then
                    For Each pathDisposed1 As MyPoint3d In pathDatabase.AllPoints
                        BitmapList.UncheckAspect(s2dCache, t2dCache, pathDisposed1.x, pathDisposed1.y)
                    Next
                End If

                If subKey = True Then
                    Dim groupId As ObjectId = MenuSettings.UncheckAspect(pathDatabase.AllPoints, textSet, actionData, pathForSelect)

                    If segmentSet = True Then
                        FuncForGroup.AddObjsToGrp(CStr(NetworkToken.cq(52)), Nothing, groupId)
                    Else
                        FuncForGroup.AddObjsToGrp(variableSet, Nothing, groupId)
                    End If

                    StreamSet.UncheckAspect(groupId, hasGroup, SegmentDictionary)
                    StreamSet.BatchBuildCommand(groupId, hasGroup, SegmentDictionary)

                    ' Writes the outline's id text into one tagged attribute of each of this
                    ' outline's markers. This runs only for the cq(58) category, the only case
                    ' where the marker function returns real ids.
                    If idArray.Count <> 0 Then
                        If variableSet = NetworkToken.cq(58) Then '横
                            Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
                            Dim db As Database = doc.Database '读取当前数据库

                            Using tr As Transaction = db.TransactionManager.StartTransaction
                                '修改块属性
                                For xyX As Integer = 0 To idArray.Count - 1
                                    Dim blockRef As BlockReference = CType(tr.GetObject(idArray(xyX), OpenMode.ForRead), BlockReference)
                                    Dim atc As AttributeCollection = blockRef.AttributeCollection '获取属性集合

                                    ' 遍历所有属性集合
                                    For Each id As ObjectId In atc
                                        Dim attRef As AttributeReference = CType(tr.GetObject(id, OpenMode.ForWrite), AttributeReference)
                                        If attRef.Tag = SolutionStream.BatchBuildCommand(10601) Then
                                            attRef.TextString = groupId.ToString
                                            Exit For
                                        End If
                                    Next
                                Next

                                tr.Commit()
                            End Using
                        End If
                    End If

                    ' The lists are reused and refilled with pairs coded like DXF extended data,
                    ' 1001 (application name) and 1070 (16-bit integer, here 0).
                    hasGroup.Clear()
                    SegmentDictionary.Clear()
                    hasGroup.Add(1001)
                    SegmentDictionary.Add(SolutionStream.BatchBuildCommand(9551))
                    hasGroup.Add(1070)
                    SegmentDictionary.Add(0)

                    StreamSet.BatchBuildCommand(groupId, hasGroup, SegmentDictionary)

                    groupIdArray.Add(groupId)
                End If
                subKey = False
                ' This resets state for the next parcel, idArray included, so the attribute loop
                ' sees only this parcel's markers.
                pathDatabase.AllPoints.Clear()
                idArray.Clear()
                numPosition = 0
                segmentSet = False
            End If
        Next


        ' Outlines from one file are gathered into an anonymous group only when there are at least
        ' two.
        If groupIdArray.Count > 1 Then
            FuncForGroup.CreateAnonymousGroup(groupIdArray)
        End If

    End Sub

    ''' <summary>
    ''' Draws one marker. A created marker is appended to the shared point list with its position
    ''' and id, and the ByRef counter is incremented.
    ''' </summary>
    Private Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As Double, ByVal syncObjectSet As Double, ByVal pathCache As String, ByRef idPosition As List(Of MyPoint3d), ByVal categoryCount As String, ByRef variableSet As Long, ByVal managerHandle As String, ByVal idAvailable As String, ByVal reasonSet As String, ByVal fontCount As Boolean) As ObjectId

        '绘制
        Dim userData1 As ObjectId = BitmapList.BatchBuildCommand(userData, pathDisposed, syncObjectSet, 0, 0, pathCache, idPosition, categoryCount, managerHandle, idAvailable, reasonSet, fontCount, "", -1, "", "")

        ' A Null id means nothing was drawn, so neither the list nor the count changes.
        If userData1 <> ObjectId.Null Then

            Dim syncCache As New MyPoint3d
            syncCache.x = pathDisposed
            syncCache.y = syncObjectSet
            syncCache.Objec = userData1
            idPosition.Add(syncCache)

            variableSet += 1
        End If

        ' The id is returned only for the cq(58) category; otherwise it is Null, even when a
        ' marker was drawn.
        If managerHandle = NetworkToken.cq(58) Then
            Return userData1
        Else
            Return ObjectId.Null
        End If


    End Function


End Module
End Namespace
