' Runs a dialog for cutting a selected parcel polyline along its own vertices. The parcel is
' chosen with CommandButton2, which copies its vertices into Parcel.AllPoints (each point's Type
' holds its index), fills the two area boxes and enables the other buttons. Button1 then fills
' ContourPoints with vertex indices picked in the drawing, Button2 shows temporary area labels,
' and CommandButton5 closes with OK once at least two indices exist. The handlers share Parcel,
' ContourPoints and the preview id list. The Updating flag stops the area and count boxes from
' re-triggering each other.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports CyroLia.c

Namespace DaldaTor
Partial Public Class frmContourParcelCut
    ''' <summary>
    ''' Filled by FileHelper.UncheckAspect during parcel selection; only item 0 is used, as the
    ''' parcel polyline's id.
    ''' </summary>
    Dim ZZZZ2 As New List(Of ObjectId)
    ''' <summary>
    ''' Ids returned by PackageDesigner.BatchBuildCommand for the preview. They are handed to
    ''' FuncForGroup.RemoveObjects and cleared before each new selection, before each preview, and
    ''' on OK or Cancel.
    ''' </summary>
    Dim ZZZZonlydimslines0 As New List(Of ObjectId)
    ''' <summary>
    ''' Replaced with a new Parcel on every selection, so old vertices and the old Objec never carry
    ''' over to the next parcel.
    ''' </summary>
    Friend Parcel As New Parcel
    ''' <summary>
    ''' Indices into Parcel.AllPoints, not coordinates. CommandButton5 and Button2 both refuse to
    ''' run with fewer than two.
    ''' </summary>
    Friend ContourPoints As New List(Of Integer)
    ''' <summary>
    ''' Re-entry guard. While it is True, Intervals_TextChanged ignores the TextChanged events
    ''' raised by its own writes to TextBox1 and txtXmlArea.
    ''' </summary>
    Dim Updating As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmContourParcelCut_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' DialogResult is set before cleanup and Close, so the caller sees Cancel even though Close
    ''' follows.
    ''' </summary>
    Private Sub CommandButton4_Click(sender As Object, e As EventArgs) Handles CommandButton4.Click

        Me.DialogResult = DialogResult.Cancel

        Call FuncForGroup.RemoveObjects(ZZZZonlydimslines0, Nothing)
        ZZZZonlydimslines0.Clear()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Selects the parcel and prepares every later step. The old preview ids are released first so
    ''' they cannot outlive the parcel they were built for.
    ''' </summary>
    Private Sub CommandButton2_Click(sender As Object, e As EventArgs) Handles CommandButton2.Click

        Call FuncForGroup.RemoveObjects(ZZZZonlydimslines0, Nothing)
        ZZZZonlydimslines0.Clear()

        ' The disposable from DeviceEditor.BatchBuildCommand(Me) spans the whole selection, and
        ' Me.Show is called only after the block ends.
        Using DLG = DeviceEditor.BatchBuildCommand(Me)
            ZZZZ2.Clear()
            ContourPoints.Clear()

            ' All five buttons are disabled before selecting. On an empty selection the sub exits
            ' with Parcel reset and the buttons still off, without reaching Me.Show, so nothing
            ' can run against a missing parcel.
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False

            Call FileHelper.UncheckAspect(ZZZZ2)

            If ZZZZ2.Count = 0 Then
                Parcel = New Parcel
                Exit Sub
            End If

            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True

            ' speccode and IsGroup are computed from NetworkToken.cq(0) but nothing below reads
            ' them.
            Dim speccode As String = NetworkToken.cq(0)

            Dim IsGroup As Boolean = FuncForGroup.IsGroup(speccode)

            NetworkToken.ProcessPending()

            Dim points1 As List(Of MyPoint3d) = MenuSettings.BatchBuildCommand(ZZZZ2.Item(0), "", False, 0)

            ' Each point's Type becomes its list index, so later code can map reordered point
            ' lists back to vertex positions. The read, change and write-back stores the change in
            ' the list item itself, not in a loop copy.
            For i As Integer = 0 To points1.Count - 1
                Dim tempAB = points1.Item(i)
                tempAB.Type = i
                points1.Item(i) = tempAB
            Next

            Parcel = New Parcel

            Parcel.AllPoints = points1

            Dim i2 As Integer = 0
            For Each tempAB As MyPoint3d In Parcel.AllPoints
                tempAB.Type = i2
                i2 += 1
            Next

            ' Item 20 of the returned list is used as the stored area when the list has more than
            ' 20 items; otherwise the box shows "0.00".
            Dim codeseg As List(Of Object) = StreamSet.BatchBuildCommand("ActiveForm_acitivityname", ZZZZ2.Item(0), Nothing, Nothing)

            If codeseg.Count > 20 Then
                txtCurArea1.Text = codeseg.Item(20).ToString
            Else
                txtCurArea1.Text = "0.00"
            End If

            Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database
            Dim acCurEd As Editor = acDoc.Editor

            ' Read-only access to the polyline's computed Area. The transaction is disposed
            ' without a commit because nothing is changed.
            Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()
                Dim pline As Polyline = trans.GetObject(ZZZZ2.Item(0), OpenMode.ForRead)

                txtCurArea2.Text = pline.Area.ToString()

            End Using

            ' The stored area is preferred unless it is empty or exactly "0.00"; in that case the
            ' geometric area box is chosen.
            If txtCurArea1.Text <> "" And txtCurArea1.Text <> "0.00" Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True

            End If

            ' Called with TextBox1 as sender so the count branch runs, recomputing the per-part
            ' area from the new total instead of recomputing the count.
            Intervals_TextChanged(TextBox1, New EventArgs())

            ' Objec is set last. UnhighlightParcel, the pickers and Button2 all open the parcel
            ' through this id.
            Parcel.Objec = ZZZZ2.Item(0)

        End Using

        Call Me.Show()

    End Sub

    ''' <summary>
    ''' Asks for a direction angle in the drawing and shows it in degrees; the editor returns
    ''' radians, so a result of π/2 is shown as 90.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim wd As Integer

        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        wd = -1

        Using DLG = DeviceEditor.BatchBuildCommand(Me)
            Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim pPtOpts As PromptAngleOptions = New PromptAngleOptions(MenuSettings.userData + (vbLf + "Specify Direction"))
                pPtOpts.UseDashedLine = True
                Dim pPtRes As PromptDoubleResult = acCurEd.GetAngle(pPtOpts)

                If pPtRes.Status = PromptStatus.OK Then
                    Dim PP34 As Double = pPtRes.Value
                    txtAngleParall.Text = (PP34 * 180 / Math.PI).ToString
                End If

            End Using

        End Using

        Call Me.Show()

    End Sub

    ''' <summary>
    ''' Replaces any earlier pick. A result with fewer than two indices is cleared, so
    ''' CommandButton5 and Button2 see no partial cut.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ContourPoints.Clear()

        Call PickContourPoints()

        If ContourPoints.Count < 2 Then
            Label2.Text = "No Cut Points"
            ContourPoints.Clear()
        Else
            Label2.Text = "Cut Points = " + ContourPoints.Count.ToString
        End If

        Call Me.Show()

    End Sub

    ''' <summary>
    ''' Removes the highlight PickContourPoints and PickCutPoints place on the parcel; the entity is
    ''' opened for write and the change committed in its own transaction.
    ''' </summary>
    Private Sub UnhighlightParcel()

        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

            Dim line As Entity = trans.GetObject(If(Parcel.Objec Is Nothing, Nothing, Parcel.Objec), OpenMode.ForWrite)

            line.Unhighlight()

            trans.Commit()

        End Using

    End Sub

    ''' <summary>
    ''' Erases the entity with the given id and commits at once; PickCutPoints uses it to drop its
    ''' temporary trace polyline.
    ''' </summary>
    Private Sub EraseEntity(userid As ObjectId)

        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

            Dim line As Entity = trans.GetObject(userid, OpenMode.ForWrite)

            line.Erase()

            trans.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Prompts for one start vertex on the parcel, then lets DeviceToken choose how far along the
    ''' boundary the cut runs. It stores the visited vertex indices in ContourPoints. Returns the
    ''' last matched index, or -1 if no point matched.
    ''' </summary>
    Private Function PickContourPoints() As Integer

        Dim factor As Integer

        Dim speccode As ObjectId
        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        factor = -1

        Using DLG = DeviceEditor.BatchBuildCommand(Me)

            Dim pPtRes As PromptPointResult
            Dim PP80 As Point3d

            Dim Dashed As Double
            Dim ju632536 As Double
            Dim ju65426 As Double
            Dim pPtOpts As PromptPointOptions
            Dim ju As Double
            Dim lineback As Double

            ' MyPoints collects the minimum X and Y and minext the maximum X and Y of the parcel
            ' vertices; the first vertex seeds both, later vertices widen them.
            Dim MyPoints(2), minext(2) As Double
            MyPoints(0) = 0
            MyPoints(1) = 0
            MyPoints(2) = 0
            minext(0) = 0
            minext(1) = 0
            minext(2) = 0
            For i5523 As Integer = 0 To Parcel.AllPoints.Count - 1

                ju = Parcel.AllPoints(i5523).x
                lineback = Parcel.AllPoints(i5523).y

                BitmapList.UncheckAspect(MyPoints, minext, ju, lineback)

                If i5523 = 0 Then

                    MyPoints(0) = ju
                    minext(0) = ju

                    MyPoints(1) = lineback
                    minext(1) = lineback

                Else

                    If ju < MyPoints(0) Then MyPoints(0) = ju

                    If lineback < MyPoints(1) Then MyPoints(1) = lineback

                    If ju > minext(0) Then minext(0) = ju

                    If lineback > minext(1) Then minext(1) = lineback

                End If

            Next

            ' The box is padded by 1% of its size on each side, then by a further twentieth of the
            ' padded size when passed to DeviceEditor.BatchBuildCommand as top, bottom, right,
            ' left. Example: X from 0 to 100 pads to -1..101 (span 102), then to -6.1..106.1.
            ju = (minext(0) - MyPoints(0)) / 100
            lineback = (minext(1) - MyPoints(1)) / 100

            minext(0) = minext(0) + ju
            minext(1) = minext(1) + lineback

            MyPoints(0) = MyPoints(0) - ju
            MyPoints(1) = MyPoints(1) - lineback

            ju632536 = Math.Abs(minext(1) - MyPoints(1)) / 20
            ju65426 = Math.Abs(minext(0) - MyPoints(0)) / 20

            DeviceEditor.BatchBuildCommand(minext(1) + ju632536, MyPoints(1) - ju632536, minext(0) + ju65426, MyPoints(0) - ju65426)

            Dashed = 0.5
            Dim Max As Double
            Dim Center As Double

            ' Dashed grows with the padded width: width 102 gives Center 0.51 and Dashed 0.1 +
            ' 0.255 = 0.355. It is passed as the third DeviceToken argument.
            Max = minext(0) - MyPoints(0)
            Center = Max / 200
            Dashed = 0.1 + Center * 0.5

            Dim w1 As DialogResult = MessageBox.Show("Please select description Text Insertion Point", "Description Insertion", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The parcel is highlighted and committed before prompting, so it stays visible while
            ' points are picked.
            Using ttrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim line As Entity = ttrans.GetObject(If(Parcel.Objec Is Nothing, speccode, Parcel.Objec), OpenMode.ForWrite)
                line.Highlight()

                ttrans.Commit()
            End Using

            ' Each pass asks for one point. Enter or any other non-OK result ends the whole
            ' selection.
            While True

                pPtOpts = New PromptPointOptions(MenuSettings.userData + (vbLf + "Specify Contour Point (#") + (ContourPoints.Count + 1).ToString + ") ,[Enter Exit]")
                pPtOpts.AllowNone = True
                pPtRes = acCurEd.GetPoint(pPtOpts)

                If pPtRes.Status = PromptStatus.OK Then

                    PP80 = pPtRes.Value

                    Dim mypoint1 As MyPoint3d = New MyPoint3d

                    mypoint1.x = PP80.X
                    mypoint1.y = PP80.Y

                    ' IndexPoint matches the picked X and Y against the parcel vertices; a result
                    ' of -1 is treated as a point off the polygon.
                    factor = NetworkToken.cf.IndexPoint(Parcel.AllPoints, mypoint1)

                    Dim NextPoint As Boolean = True

                    ' Answering anything but Yes ends the selection; Yes sets NextPoint to False
                    ' and the loop prompts again.
                    If factor = -1 Then

                        Dim w34 As DialogResult = MessageBox.Show("Point is not on the Parcel Polygon, continue" & MenuSettings.userData + " ?", "Wrong Point Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If w34 <> DialogResult.Yes Then Exit While

                        NextPoint = False

                    Else
                        If NextPoint = False Then Exit While

                        ' Rotates the vertices so the picked one comes first: with five vertices
                        ' and index 2 picked, the order is 2,3,4,0,1.
                        Dim templistx As List(Of MyPoint3d) = New List(Of MyPoint3d)
                        For i2 As Integer = factor To Parcel.AllPoints.Count - 1
                            templistx.Add(Parcel.AllPoints(i2))
                        Next

                        For i2 As Integer = 0 To factor - 1
                            templistx.Add(Parcel.AllPoints(i2))
                        Next

                        Dim workpoint2 As MyPoint3d
                        workpoint2 = templistx(templistx.Count - 1)

                        Dim Area As Double

                        ' The sign of the value computed from the vertex before, at and after the
                        ' picked one fixes the walking direction; a negative value reverses the
                        ' list.
                        Area = ViewStack.BatchBuildCommand(workpoint2.x, templistx(templistx.Count - 1).y, templistx.Item(0).x, templistx.Item(0).y, templistx.Item(1).x, templistx.Item(1).y)

                        ' The first vertex is appended before any reversal, so the list starts and
                        ' ends at the picked vertex in either direction, e.g. 2,3,4,0,1,2 or
                        ' 2,1,0,4,3,2.
                        templistx.Add(templistx.Item(0))

                        If Area < 0 Then templistx.Reverse()

                        Dim poly As Polyline = New Polyline()

                        Dim VS33 As DeviceToken

                        Dim dialog3334 As PromptStatus

                        ' Each pass reverses the list before building DeviceToken, so the first
                        ' pass flips the direction chosen above. A None result clears
                        ' ContourPoints and tries the opposite direction, alternating for as long
                        ' as None is returned.
                        While True
                            templistx.Reverse()

                            VS33 = New DeviceToken(poly, templistx, Dashed)

                            dialog3334 = VS33.BatchBuildCommand()

                            If dialog3334 = PromptStatus.None Then
                                ContourPoints.Clear()
                                Continue While
                            End If
                            Exit While
                        End While

                        ' On OK, eg of -1 asks for a new start point. eg equal to the vertex count
                        ' takes every index 0..n-1. Any other eg takes the Type of the first eg+1
                        ' points of the walked list: eg 2 on 2,1,0,4,3,2 gives 2,1,0. Any other
                        ' status clears ContourPoints and stops.
                        If dialog3334 = PromptStatus.OK Then

                            If VS33.eg = -1 Then

                                Continue While
                            Else
                                If VS33.eg = Parcel.AllPoints.Count Then
                                    For i As Integer = 0 To Parcel.AllPoints.Count - 1

                                        ContourPoints.Add(i)

                                    Next
                                    Exit While
                                End If

                                For i As Integer = 0 To VS33.eg

                                    ContourPoints.Add(templistx.Item(i).Type)

                                Next

                                Exit While

                            End If

                        Else
                            ContourPoints.Clear()
                            Exit While
                        End If

                    End If
                Else

                    Exit While

                End If
            End While

            ' Runs inside the Using block on every exit from the loop, so the highlight never
            ' outlasts the picking.
            Call UnhighlightParcel()

        End Using

        Application.DocumentManager.MdiActiveDocument.Editor.UpdateScreen()

        Return factor

    End Function

    ''' <summary>
    ''' Builds the cut from consecutive boundary vertices picked one by one, tracing them in a
    ''' temporary polyline. The bounding box and its padding are computed the same way as in
    ''' PickContourPoints.
    ''' </summary>
    Private Function PickCutPoints() As Integer

        Dim factor As Integer
        Dim speccode As ObjectId
        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        factor = -1

        Using DLG = DeviceEditor.BatchBuildCommand(Me)

            Dim pPtRes As PromptPointResult
            Dim PP80 As Point3d

            Dim ju632536 As Double
            Dim ju65426 As Double
            Dim pPtOpts As PromptPointOptions
            Dim ju As Double
            Dim lineback As Double

            Dim MyPoints(2), minext(2) As Double
            MyPoints(0) = 0
            MyPoints(1) = 0
            MyPoints(2) = 0
            minext(0) = 0
            minext(1) = 0
            minext(2) = 0
            For i As Integer = 0 To Parcel.AllPoints.Count - 1

                ju = Parcel.AllPoints(i).x
                lineback = Parcel.AllPoints(i).y

                BitmapList.UncheckAspect(MyPoints, minext, ju, lineback)

                If i = 0 Then

                    MyPoints(0) = ju
                    minext(0) = ju
                    MyPoints(1) = lineback
                    minext(1) = lineback
                Else
                    If ju < MyPoints(0) Then MyPoints(0) = ju
                    If lineback < MyPoints(1) Then MyPoints(1) = lineback
                    If ju > minext(0) Then minext(0) = ju
                    If lineback > minext(1) Then minext(1) = lineback

                End If
            Next

            ju = (minext(0) - MyPoints(0)) / 100
            lineback = (minext(1) - MyPoints(1)) / 100

            minext(0) = minext(0) + ju
            minext(1) = minext(1) + lineback

            MyPoints(0) = MyPoints(0) - ju
            MyPoints(1) = MyPoints(1) - lineback

            ju632536 = Math.Abs(minext(1) - MyPoints(1)) / 20
            ju65426 = Math.Abs(minext(0) - MyPoints(0)) / 20

            DeviceEditor.BatchBuildCommand(minext(1) + ju632536, MyPoints(1) - ju632536, minext(0) + ju65426, MyPoints(0) - ju65426)

            ' Temporary trace line, colour index 2, added to model space in the same transaction
            ' that highlights the parcel, so it has an ObjectId before the first pick; it is
            ' erased at the end.
            Dim pline As Polyline = New Polyline()
            pline.ColorIndex = 2

            Dim w1 As DialogResult = MessageBox.Show("Please Select Arc Start Point", "Description Insertion", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim acBlkTbl As BlockTable = DirectCast(trans.GetObject(acCurDb.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim acBlkTblRec As BlockTableRecord = DirectCast(trans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                Dim objectid26724 As ObjectId = acBlkTblRec.AppendEntity(pline)
                trans.AddNewlyCreatedDBObject(pline, True)

                Dim line As Entity = trans.GetObject(If(Parcel.Objec Is Nothing, speccode, Parcel.Objec), OpenMode.ForWrite)
                line.Highlight()

                trans.Commit()
            End Using

            Dim templistx As List(Of Integer) = New List(Of Integer)
            pPtOpts = New PromptPointOptions(vbLf + "Specify Contour Point (#" + (ContourPoints.Count + 1).ToString + ") ,[Enter Exit]")
            pPtOpts.AllowNone = True
            pPtRes = acCurEd.GetPoint(pPtOpts)

            ' Stays False until the first pick that matches a vertex. That first pick is accepted
            ' without the adjacency test, since there is nothing to compare with.
            Dim finecyclewindow As Boolean = False

            While pPtRes.Status = PromptStatus.OK
                PP80 = pPtRes.Value
                Dim mypoint1 As New MyPoint3d

                mypoint1.x = PP80.X
                mypoint1.y = PP80.Y

                factor = NetworkToken.cf.IndexPoint(Parcel.AllPoints, mypoint1)

                Dim NextPoint As Boolean = True

                If factor = -1 Then

                    Dim w34 As DialogResult = MessageBox.Show("Point is not on the Parcel Polygon, continue" & MenuSettings.userData + " ?", "Wrong Point Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If w34 <> DialogResult.Yes Then Exit While

                    NextPoint = False

                ElseIf finecyclewindow = True Then

                    ' A vertex already in templistx is refused. Answering anything but Yes to the
                    ' message ends the selection; Yes keeps prompting.
                    If templistx.Contains(factor) Then

                        Dim w88 As DialogResult = MessageBox.Show("Point is already in Parcel, exit polyline cut point selection" & MenuSettings.userData + " ?", "Wrong Point Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If w88 <> DialogResult.Yes Then Exit While
                        NextPoint = False

                    Else

                        ' The two empty branches accept the wrap between the last and first
                        ' vertex. With five vertices, a last pick of 4 followed by 0 is accepted,
                        ' while 4 followed by 2 fails the difference-of-one test.
                        If templistx.Item(templistx.Count - 1) = 0 And factor = Parcel.AllPoints.Count - 1 Then

                        ElseIf templistx.Item(templistx.Count - 1) = Parcel.AllPoints.Count - 1 And factor = 0 Then

                        ElseIf Math.Abs(templistx.Item(templistx.Count - 1) - factor) <> 1 Then

                            Dim w88 As DialogResult = MessageBox.Show("Point is not adjacent to the last selected one, exit polyline cut point selection" & MenuSettings.userData + " ?", "Wrong Point Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                            If w88 <> DialogResult.Yes Then Exit While

                            NextPoint = False
                        End If

                    End If
                Else
                    finecyclewindow = True
                End If

                ' An accepted pick adds two coincident vertices of width 5 to the trace line, then
                ' DeviceToken works on that line with the full vertex list and 0.6. Both steps
                ' commit in their own transactions.
                If NextPoint = True Then

                    Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()
                        Dim line As Polyline = trans.GetObject(pline.ObjectId, OpenMode.ForWrite)

                        line.AddVertexAt(line.NumberOfVertices, New Point2d(PP80.X, PP80.Y), 0, 5, 5)
                        line.AddVertexAt(line.NumberOfVertices, New Point2d(PP80.X, PP80.Y), 0, 5, 5)
                        trans.Commit()

                    End Using

                    Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()
                        Dim line As Polyline = trans.GetObject(pline.ObjectId, OpenMode.ForWrite)
                        Dim VS33 As New DeviceToken(line, Parcel.AllPoints, 0.6)

                        Dim dialog3334 As PromptStatus = VS33.BatchBuildCommand()
                        trans.Commit()

                    End Using

                    ' The index is recorded in both lists: templistx drives the adjacency and
                    ' duplicate tests, and ContourPoints keeps the result.
                    templistx.Add(factor)
                    ContourPoints.Add(factor)

                    ' Later prompts show a rubber band from the last accepted point.
                    pPtOpts.BasePoint = pPtRes.Value
                    pPtOpts.UseBasePoint = True

                End If

                templistx = templistx.Distinct().ToList()

                ' Selection stops by itself once every vertex has been picked.
                If templistx.Count = Parcel.AllPoints.Count Then Exit While

                pPtOpts.Message = vbLf + "Specify Contour Point (#" + (ContourPoints.Count + 1).ToString + ") ,[Enter Exit]"
                pPtRes = acCurEd.GetPoint(pPtOpts)
            End While

            ' The highlight is removed and the trace line erased whichever way the loop ended.
            Call UnhighlightParcel()
            Call EraseEntity(pline.ObjectId)

        End Using

        Application.DocumentManager.MdiActiveDocument.Editor.UpdateScreen()
        Return factor

    End Function

    ''' <summary>
    ''' OK path: needs at least two indices, releases the preview ids, then closes with
    ''' DialogResult.OK for the caller to read ContourPoints and Parcel.
    ''' </summary>
    Private Sub CommandButton5_Click(sender As Object, e As EventArgs) Handles CommandButton5.Click

        If ContourPoints.Count < 2 Then
            Call MessageBox.Show("Please select at least 2 points")
            Exit Sub
        End If

        Call FuncForGroup.RemoveObjects(ZZZZonlydimslines0, Nothing)
        ZZZZonlydimslines0.Clear()

        Me.DialogResult = DialogResult.OK

        Call Me.Close()

    End Sub

    ''' <summary>
    ''' Only digits, '.', ',' and backspace reach the area and angle boxes; every other key is
    ''' swallowed by setting Handled.
    ''' </summary>
    Private Sub DecimalBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngleParall.KeyPress, txtXmlArea.KeyPress, txtDistance.KeyPress, txtAngle2.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = ","c Or e.KeyChar = Char.ConvertFromUtf32(Keys.Back) Then e.Handled = False
    End Sub

    ''' <summary>
    ''' The count box accepts only digits and backspace, so it always holds a whole, non-negative
    ''' number or nothing.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Char.ConvertFromUtf32(Keys.Back) Then e.Handled = False
    End Sub

    ''' <summary>
    ''' Keeps the part area and the part count consistent with the total chosen by the radio
    ''' buttons.
    ''' </summary>
    Private Sub Intervals_TextChanged(sender As Object, e As EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged

        If Updating = False Then
            Updating = True

            ' Stays -1 when the chosen area text fails the ViewStack check, and any total that is
            ' not above zero skips both updates.
            Dim totalArea As Double = -1

            If rbtCurArea1.Checked = True Then

                If ViewStack.BatchBuildCommand(txtCurArea1.Text) = True Then

                    totalArea = Convert.ToDouble(NetworkToken.ChangeMethod(txtCurArea1.Text))

                End If
            Else

                If ViewStack.BatchBuildCommand(txtCurArea2.Text) = True Then

                    totalArea = Convert.ToDouble(NetworkToken.ChangeMethod(txtCurArea2.Text))

                End If

            End If

            If totalArea > 0 Then
                If sender Is txtXmlArea Then
                    If ViewStack.BatchBuildCommand(txtXmlArea.Text) = True Then
                        ' The count is the number of whole parts that fit, taken on the values as
                        ' typed: a total of 1000 and a part of 250.4 give 3. A part of 0 leaves
                        ' the count as it is.
                        Dim partArea As Double = NetworkToken.ExitDialog(txtXmlArea.Text)
                        If partArea <> 0 Then
                            Dim BU As Long = Math.Floor(totalArea / partArea)
                            TextBox1.Text = BU.ToString
                        End If
                    End If
                ElseIf CheckBox1.Checked = False Then
                    If ViewStack.BatchBuildCommand(TextBox1.Text) = True Then
                        Dim BU As Double = totalArea / NetworkToken.ExitDialog(TextBox1.Text)
                        txtXmlArea.Text = BU.ToString
                    End If
                End If
            End If
            Updating = False
        End If
    End Sub

    ''' <summary>
    ''' Divides whichever area box changed, only while CheckBox1 is unchecked. Updating stops the
    ''' write to txtXmlArea from recalculating the count.
    ''' </summary>
    Private Sub CurArea_TextChanged(sender As Object, e As EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged

        ' Both area boxes share this handler, so the sender is the box whose text just changed.
        Dim GG As TextBox = sender

        If CheckBox1.Checked = False AndAlso ViewStack.BatchBuildCommand(GG.Text) = True Then
            If ViewStack.BatchBuildCommand(TextBox1.Text) = True Then
                Updating = True
                ' Divides the changed box's own text, not the total picked by the radio buttons as
                ' Intervals_TextChanged does.
                Dim BU As Double = NetworkToken.ExitDialog(GG.Text) / NetworkToken.ExitDialog(TextBox1.Text)
                txtXmlArea.Text = BU.ToString
                Updating = False
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
    End Sub

    ''' <summary>
    ''' Shows temporary area labels for each polyline returned by PackageDesigner.BatchBuildCommand,
    ''' waits for one prompt, then releases the labels.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        If ContourPoints.Count < 2 Then
            Dim w34 As DialogResult = MessageBox.Show("Please select at least 2 points")
            Exit Sub

        End If

        Dim AA As ObjectId

        ' AA is never assigned, so this call and the later ones receive the default ObjectId.
        Call FuncForGroup.RemoveObjects(ZZZZonlydimslines0, AA)
        ZZZZonlydimslines0.Clear()

        ZZZZonlydimslines0 = PackageDesigner.BatchBuildCommand(Me)

        Dim PP55 As Extents3d

        Dim idP14 As System.Windows.Rect = FileHelper.BatchBuildCommand()

        Dim zzzzonlydimslines As New List(Of ObjectId)

        Dim textheight As Double

        Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

            Try

                Dim pline As Polyline = trans.GetObject(If(Parcel.Objec Is Nothing, AA, Parcel.Objec), OpenMode.ForRead)
                ' Label height is 1% of the parcel's vertical extent: a parcel 500 units tall
                ' gives text height 5.
                textheight = (pline.GeometricExtents.MaxPoint.Y - pline.GeometricExtents.MinPoint.Y) / 100

                For j As Integer = 0 To ZZZZonlydimslines0.Count - 1

                    Dim Pline1 As Polyline = trans.GetObject(ZZZZonlydimslines0(j), OpenMode.ForRead)
                    PP55 = Pline1.GeometricExtents

                    Dim acBlkTbl As BlockTable = DirectCast(trans.GetObject(acCurDb.BlockTableId, OpenMode.ForRead), BlockTable)
                    Dim acBlkTblRec As BlockTableRecord = DirectCast(trans.GetObject(acBlkTbl(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)

                    Dim newline22 As New MText

                    newline22.SetDatabaseDefaults()

                    ' Each label is centred on its polyline's extents: extents from (0,0) to
                    ' (200,100) give (100,50), with MiddleCenter attachment.
                    newline22.Location = New Point3d(((PP55.MaxPoint.X - PP55.MinPoint.X) / 2 + PP55.MinPoint.X), (((PP55.MaxPoint.Y - PP55.MinPoint.Y) / 2) + PP55.MinPoint.Y), 0)

                    newline22.TextHeight = textheight
                    ' The area is shown with thousands grouping and two decimals.
                    newline22.Contents = "AREA:" + Pline1.Area.ToString("###,###,##0.00 sq.ft.")
                    newline22.BackgroundFill = False
                    newline22.Attachment = AttachmentPoint.MiddleCenter

                    Dim objectidxc As ObjectId = acBlkTblRec.AppendEntity(newline22)
                    trans.AddNewlyCreatedDBObject(newline22, True)

                    zzzzonlydimslines.Add(newline22.ObjectId)

                Next

            Catch ex As System.Exception
            End Try

            trans.Commit()
        End Using

        ' The labels stay on screen while this prompt waits; whatever is entered, they are then
        ' passed to RemoveObjects.
        Using DLG = DeviceEditor.BatchBuildCommand(Me)

            Dim pPtOpts As PromptPointOptions = New PromptPointOptions(MenuSettings.userData + (vbLf + "Description Ending Point, [Exit Rotate Change]"))
            pPtOpts.AllowNone = True
            pPtOpts.AllowArbitraryInput = True

            Dim per3434 As PromptPointResult = acCurEd.GetPoint(pPtOpts)

        End Using

        Call FuncForGroup.RemoveObjects(zzzzonlydimslines, AA)

        Application.DocumentManager.MdiActiveDocument.Editor.UpdateScreen()
        Call Me.Show()

    End Sub

    ''' <summary>
    ''' Same as Button3 but fills txtAngle2; the radians result is converted to degrees the same
    ''' way.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim wd As Integer
        Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        Dim acCurEd As Editor = acDoc.Editor

        wd = -1

        Using DLG = DeviceEditor.BatchBuildCommand(Me)
            Using trans As Transaction = acCurDb.TransactionManager.StartTransaction()

                Dim pPtOpts As PromptAngleOptions = New PromptAngleOptions(vbLf + "Specify Direction" + MenuSettings.userData)
                pPtOpts.UseDashedLine = True
                Dim pPtRes As PromptDoubleResult = acCurEd.GetAngle(pPtOpts)

                If pPtRes.Status = PromptStatus.OK Then
                    Dim PP34 As Double = pPtRes.Value
                    txtAngle2.Text = (PP34 * 180 / Math.PI).ToString
                End If

            End Using

        End Using

        Call Me.Show()

    End Sub

    ''' <summary>
    ''' A jig that draws a polyline following the cursor; each accepted point is kept in MyPointCol
    ''' and the newest sampled point in Pt2.
    ''' </summary>
    Private Class PolylineJig

        Inherits EntityJig

        Private MyPointCol As Point3dCollection = New Point3dCollection()
        Private Pt2 As Point3d

        Public Sub New()

            ' The polyline starts with one vertex of width 5 at the origin; Update moves it to the
            ' first accepted point once there is one.
            MyBase.New(New Polyline())
            Dim pline As Polyline = Entity
            pline.SetDatabaseDefaults()
            pline.ColorIndex = 2
            pline.AddVertexAt(0, New Point2d(0, 0), 0, 5, 5)

        End Sub

        ''' <summary>
        ''' Pins vertex 0 to the first accepted point and moves the last vertex to the cursor, so
        ''' the segment being drawn always follows Pt2.
        ''' </summary>
        Protected Overrides Function Update() As Boolean

            Dim pline As Polyline = Entity
            If MyPointCol.Count > 0 Then pline.SetPointAt(0, New Point2d(MyPointCol.Item(0).X, MyPointCol.Item(0).Y))
            pline.SetPointAt(pline.NumberOfVertices - 1, New Point2d(Pt2.X, Pt2.Y))
            Return True

        End Function

        ''' <summary>
        ''' Stores the current cursor point and appends a placeholder vertex at the origin that the
        ''' next Update moves to the cursor.
        ''' </summary>
        Public Sub AddVertex()

            Dim ptColIndex As Integer = MyPointCol.Add(Pt2)
            Dim pline As Polyline = Entity
            pline.AddVertexAt(pline.NumberOfVertices, New Point2d(0, 0), 0, 5, 5)

        End Sub

        ''' <summary>
        ''' Removes the vertex at index MyPointCol.Count, the one after the last stored point,
        ''' without changing MyPointCol.
        ''' </summary>
        Public Sub BackVertex()

            Dim pline As Polyline = Entity
            pline.RemoveVertexAt(MyPointCol.Count)

        End Sub

        Public Function PolyPreview() As Entity

            Return Entity

        End Function

        ''' <summary>
        ''' The first prompt has no base point; later prompts use the last accepted point as base,
        ''' for a rubber band.
        ''' </summary>
        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus

            Dim jigOpts As JigPromptPointOptions = New JigPromptPointOptions()
            jigOpts.UserInputControls = (UserInputControls.Accept3dCoordinates Or UserInputControls.NoZDirectionOrtho Or UserInputControls.NoZeroResponseAccepted)
            If MyPointCol.Count = 0 Then
                jigOpts.Message = vbLf & "Specify location for line: "
            ElseIf MyPointCol.Count > 0 Then
                jigOpts.BasePoint = MyPointCol.Item(MyPointCol.Count - 1)
                jigOpts.UseBasePoint = True
                jigOpts.Message = vbLf & "Specify next point: "
            Else
                Return SamplerStatus.Cancel
            End If
            Dim jigRes As PromptPointResult = prompts.AcquirePoint(jigOpts)
            ' An unchanged point returns NoChange before the status is checked, so the preview is
            ' not redrawn; otherwise OK stores the point and any other status cancels.
            If Pt2 = jigRes.Value Then
                Return SamplerStatus.NoChange
            Else
                If jigRes.Status = PromptStatus.OK Then
                    Pt2 = jigRes.Value
                    Return SamplerStatus.OK
                Else
                    Return SamplerStatus.Cancel
                End If
            End If

        End Function

    End Class

End Class
End Namespace
