' Lets the user split a selected closed polyline parcel. CommandButton2 loads the parcel's
' vertices into tmp_mpolygon, tagging each point's Type with its position, and fills two
' total-area boxes: one from a list returned by c.StreamSet and one from the polyline's own Area.
' Button1 then runs GetGeoAndDragIt, where the user clicks a start vertex and the eg value from
' c.DeviceToken decides how many entries of the rotated vertex ring are copied, through their
' Type, into indexes. The total area, part count (TextBox1) and part area (txtXmlArea) boxes
' recompute one another through TextChanged handlers guarded by toggleEvents. Button2 labels the
' polylines returned by c.NetworkLayout with their areas until the user answers a prompt, and
' CommandButton5 closes with OK only when indexes holds at least two positions.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports CyroLia

Namespace DaldaTor
Public Class frmContourParcelUpdate

    ''' <summary>
    ''' Cleared and handed to c.FileHelper.UncheckAspect in CommandButton2_Click. An empty list
    ''' afterward means nothing was picked, and only item 0 is ever read as the parcel.
    ''' </summary>
    Private parcels_Ids As New List(Of ObjectId)
    ''' <summary>
    ''' Ids returned by c.NetworkLayout in Button2_Click. Each path that starts a new selection,
    ''' rebuilds, cancels or accepts first passes them to FuncForGroup.RemoveObjects and clears the
    ''' list, so each build replaces the ids of the previous one.
    ''' </summary>
    Private new_parcels_ids As New List(Of ObjectId)

    ''' <summary>
    ''' Working copy of the selected parcel: AllPoints holds its vertices with Type set to each
    ''' one's position, and Objec holds its ObjectId. GetGeoAndDragIt, GetGeo, UnhighlightParcel and
    ''' Button2_Click all read it, so they rely on CommandButton2_Click having stored a parcel
    ''' first. An empty selection replaces it with a new Parcel.
    ''' </summary>
    Friend tmp_mpolygon As New Parcel
    ''' <summary>
    ''' Vertex positions in AllPoints picked for the split, in the order produced by GetGeoAndDragIt
    ''' or GetGeo. Fewer than two entries counts as no valid pick: Button1_Click clears the list,
    ''' and Button2_Click and CommandButton5_Click refuse to continue.
    ''' </summary>
    Friend indexes As New List(Of Integer)
    ''' <summary>
    ''' Re-entry guard for the text boxes. While it is true, PartitionText_TextChanged returns at
    ''' once, so writing TextBox1 or txtXmlArea from code does not set off a second recomputation of
    ''' the other box.
    ''' </summary>
    Private toggleEvents As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmContourParcelUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        ' DialogResult is set before Close so the caller sees Cancel. The built ids are passed to
        ' FuncForGroup.RemoveObjects and dropped from the list first.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        FuncForGroup.RemoveObjects(new_parcels_ids, Nothing)
        new_parcels_ids.Clear()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the parcel to divide and rebuilds all state derived from it. Earlier ids and picked
    ''' positions are cleared first because they refer to the old parcel's vertex numbering.
    ''' </summary>
    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        FuncForGroup.RemoveObjects(new_parcels_ids, Nothing)
        new_parcels_ids.Clear()
        Using c.DeviceEditor.BatchBuildCommand(Me)
            parcels_Ids.Clear()
            indexes.Clear()
            'disable the buttons until a parcel is selected
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
            Me.CommandButton5.Enabled = False
            Me.Button2.Enabled = False

            c.FileHelper.UncheckAspect(parcels_Ids)
            ' With no selection the buttons stay disabled and tmp_mpolygon is reset, so later
            ' handlers never work on the previous parcel's points. Exit Sub still disposes the
            ' Using block.
            If parcels_Ids.Count = 0 Then
                tmp_mpolygon = New Parcel
                Exit Sub
            End If
            Me.Button3.Enabled = True
            Me.Button1.Enabled = True
            Me.CommandButton5.Enabled = True
            Me.Button2.Enabled = True

            Dim currentLayer As String = c.NetworkToken.cq(0)
            Dim is_groupLayer As Boolean = FuncForGroup.IsGroup(currentLayer)
            c.NetworkToken.ProcessPending()

            ' The vertex list comes from c.MenuSettings.BatchBuildCommand for the first selected
            ' id. Only that one parcel is processed, even if more ids were returned.
            Dim tmp_points As List(Of MyPoint3d) = c.MenuSettings.BatchBuildCommand(parcels_Ids.Item(0), "", False, 0)

            'tranform the num_type
            For index As Integer = 0 To tmp_points.Count - 1
                ' Reading the item, changing it and writing it back keeps the new Type in the list
                ' whether MyPoint3d is a structure or a class. Type becomes the vertex position;
                ' for example, the fourth vertex gets 3. GetGeoAndDragIt later rotates the list
                ' and reads Type to recover the original positions.
                Dim tmp As MyPoint3d = tmp_points.Item(index)
                tmp.Type = index
                tmp_points.Item(index) = tmp
            Next

            tmp_mpolygon = New Parcel
            tmp_mpolygon.AllPoints = tmp_points
            Dim index2 As Integer = 0
            For Each tmpPoint As MyPoint3d In tmp_mpolygon.AllPoints
                tmpPoint.Type = index2
                index2 += 1
            Next

            ' Entry 20 of the list returned by c.StreamSet is shown only when the list has more
            ' than 20 items, so that index exists. Otherwise the box gets the fallback text from
            ' lookup 1158, which the radio check below uses to tell a real value from the
            ' fallback.
            Dim info As List(Of Object) = c.StreamSet.BatchBuildCommand(c.SolutionStream.BatchBuildCommand(5611), parcels_Ids.Item(0), Nothing, Nothing)
            If info.Count > 20 Then
                Me.txtCurArea1.Text = info.Item(20).ToString
            Else
                Me.txtCurArea1.Text = c.SolutionStream.BatchBuildCommand(1158)
            End If
            Dim acDoc As HostMgd.ApplicationServices.Document
            acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

            ' Get the current database and start a transaction
            Dim acCurDb As Teigha.DatabaseServices.Database
            acCurDb = acDoc.Database
            Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor

            ' Start a transaction
            Using tr As Teigha.DatabaseServices.Transaction = _
               acCurDb.TransactionManager.StartTransaction()
                Dim polyline2 As Teigha.DatabaseServices.Polyline
                ' The first id is cast to Polyline, and its Area fills txtCurArea2. The
                ' transaction is only read from and is disposed without Commit.
                polyline2 = tr.GetObject(parcels_Ids(0), OpenMode.ForRead)
                Me.txtCurArea2.Text = polyline2.Area.ToString
            End Using

            ' txtCurArea1 becomes the total-area source when it holds anything other than empty or
            ' the fallback text. Otherwise the polyline's own area in txtCurArea2 is used.
            ' PartitionText_TextChanged reads whichever radio button is checked.
            If Me.txtCurArea1.Text <> "" And Me.txtCurArea1.Text <> c.SolutionStream.BatchBuildCommand(1158) Then
                Me.rbtCurArea1.Checked = True
            Else
                Me.rbtCurArea2.Checked = True
            End If

            ' Passing TextBox1 as sender takes the part-count branch, so txtXmlArea is
            ' recalculated from the newly chosen total area and the current part count.
            Me.PartitionText_TextChanged(TextBox1, New EventArgs)
            ' Objec is set last. UnhighlightParcel, GetGeoAndDragIt, GetGeo and Button2_Click open
            ' the parcel through this id.
            tmp_mpolygon.Objec = parcels_Ids.Item(0)

        End Using
        Me.Show()

    End Sub

    ''' <summary>
    ''' Asks for an angle in the drawing editor and writes it to txtAngle in degrees. A cancelled or
    ''' empty answer leaves the box unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Get the current document and database, and start a transaction
        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database
        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor

        Dim pAngOpts As PromptAngleOptions

        Dim iActiveAngle As Integer = -1

        Using c.DeviceEditor.BatchBuildCommand(Me)

            ' Start a transaction
            Using Tr As Teigha.DatabaseServices.Transaction = _
               acCurDb.TransactionManager.StartTransaction()

                ' Request an angle from the user
                pAngOpts = New PromptAngleOptions(c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(28113))
                ' Use a dashed line for the angle
                pAngOpts.UseDashedLine = True
                Dim pAngRes As PromptDoubleResult
                pAngRes = ed.GetAngle(pAngOpts)

                ' Check if an angle has been entered
                If pAngRes.Status = PromptStatus.OK Then
                    Dim newAngle As Double = pAngRes.Value
                    ' GetAngle returns radians, so the value is scaled by 180/PI; an answer of
                    ' PI/2 is shown as 90.
                    Me.txtAngle.Text = (newAngle * 180 / Math.PI).ToString
                End If

            End Using

        End Using

        Me.Show()
    End Sub

    ''' <summary>
    ''' Runs the drag pick and reports the outcome in Label2. The return value of GetGeoAndDragIt is
    ''' not used, only what it leaves in indexes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        indexes.Clear()
        GetGeoAndDragIt()
        ' One or zero positions cannot bound a part, so the list is emptied and the lookup message
        ' is shown. Otherwise the label shows the lookup text followed by the count, for example 4
        ' for four picked vertices.
        If indexes.Count < 2 Then
            Me.Label2.Text = c.SolutionStream.BatchBuildCommand(27545)
            indexes.Clear()
        Else
            Me.Label2.Text = c.SolutionStream.BatchBuildCommand(28142) + indexes.Count.ToString
        End If

        Me.Show()

    End Sub

    ''' <summary>
    ''' Undoes the Highlight applied before point picking. It needs tmp_mpolygon.Objec to name an
    ''' existing entity, since GetObject opens it for write.
    ''' </summary>
    Private Sub UnhighlightParcel()
        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database
        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor

        Using tr As Teigha.DatabaseServices.Transaction = _
   acCurDb.TransactionManager.StartTransaction()

            Dim curve As Teigha.DatabaseServices.Entity = tr.GetObject(tmp_mpolygon.Objec, OpenMode.ForWrite)
            curve.Unhighlight()
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Erases one entity in its own committed transaction. GetGeo uses it to remove its temporary
    ''' polyline when picking ends.
    ''' </summary>
    Private Sub EraseObject(ByVal objectToErase As Teigha.DatabaseServices.ObjectId)
        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database
        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor

        Using tr As Teigha.DatabaseServices.Transaction = _
   acCurDb.TransactionManager.StartTransaction()

            Dim curve As Teigha.DatabaseServices.Entity = tr.GetObject(objectToErase, OpenMode.ForWrite)
            curve.Erase()
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user click a start vertex of the parcel and hands the rotated vertex ring to
    ''' c.DeviceToken, then turns that object's eg result into original vertex positions in indexes.
    ''' The view is framed around the padded parcel bounds, and the parcel stays highlighted until
    ''' the label end_get, which every exit from the pick loop reaches. Returns the value IndexPoint
    ''' gave for the last click, or -1 when there was none.
    ''' </summary>
    Private Function GetGeoAndDragIt() As Integer
        Dim iActiveAngle As Integer = -1
        ' Get the current document and database
        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database

        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor
        Dim GeoPointOpts As PromptPointOptions

        Using c.DeviceEditor.BatchBuildCommand(Me)

            Dim pointX As Double
            Dim pointY As Double
            Dim incametx As Double
            Dim findF As Double

            Dim minGeo(2) As Double
            Dim maxGeo(2) As Double
            minGeo(0) = 0
            minGeo(1) = 0
            minGeo(2) = 0
            maxGeo(0) = 0
            maxGeo(1) = 0
            maxGeo(2) = 0

            'get the extents of the parcel
            For i As Integer = 0 To tmp_mpolygon.AllPoints.Count - 1
                ' Scans the vertices for their x and y bounds. The first point seeds both minimum
                ' and maximum so the initial zeros never take part, and the third array element
                ' stays 0.
                pointX = tmp_mpolygon.AllPoints.Item(i).x
                pointY = tmp_mpolygon.AllPoints.Item(i).y
                c.BitmapList.UncheckAspect(minGeo, maxGeo, pointX, pointY)
                If i = 0 Then
                    minGeo(0) = pointX
                    maxGeo(0) = pointX
                    minGeo(1) = pointY
                    maxGeo(1) = pointY
                Else
                    If pointX < minGeo(0) Then
                        minGeo(0) = pointX
                    End If
                    If pointY < minGeo(1) Then
                        minGeo(1) = pointY
                    End If
                    If pointX > maxGeo(0) Then
                        maxGeo(0) = pointX
                    End If
                    If pointY > maxGeo(1) Then
                        maxGeo(1) = pointY
                    End If
                End If
            Next

            ' Each side is widened by 1% of the span: x running from 0 to 200 gets 2 added on each
            ' side and becomes -2 to 202.
            pointX = (maxGeo(0) - minGeo(0)) / 100
            pointY = (maxGeo(1) - minGeo(1)) / 100
            maxGeo(0) += pointX
            maxGeo(1) += pointY
            minGeo(0) -= pointX
            minGeo(1) -= pointY

            ' The bounds passed on are widened again by a twentieth of the padded span. For the
            ' padded width of 204 above, findF is 10.2, and x goes out as 212.2 and -12.2. The
            ' argument order is top y, bottom y, right x, left x.
            incametx = Math.Abs(maxGeo(1) - minGeo(1)) / 20
            findF = Math.Abs(maxGeo(0) - minGeo(0)) / 20
            c.DeviceEditor.BatchBuildCommand(maxGeo(1) + incametx, minGeo(1) - incametx, maxGeo(0) + findF, minGeo(0) - findF)
            Dim distancemin As Double = 0.5

            Dim findS As Double = maxGeo(0) - minGeo(0)
            Dim deltaX As Double = findS / 200
            ' distancemin grows with the parcel: 0.1 plus half of a two-hundredth of the padded
            ' width. A width of 204 gives deltaX 1.02 and distancemin 0.61. This replaces the 0.5
            ' set above and is the value handed to c.DeviceToken below.
            distancemin = 0.1 + (deltaX * 0.5)
            Dim infoResult As DialogResult = System.Windows.Forms.MessageBox.Show(c.SolutionStream.BatchBuildCommand(28171), c.SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Start a transaction
            Using tr As Teigha.DatabaseServices.Transaction = _
               acCurDb.TransactionManager.StartTransaction()

                ' Highlights the parcel in a committed transaction before prompting.
                ' UnhighlightParcel after end_get removes the highlight.
                Dim ent As Teigha.DatabaseServices.Entity = tr.GetObject(tmp_mpolygon.Objec, OpenMode.ForWrite)
                ent.Highlight()
                tr.Commit()
            End Using
            Dim tmpNewPoint As Teigha.Geometry.Point3d
            ' Outer pick loop. It is left only through GoTo end_get or Exit While, and Continue
            ' While below starts a fresh pick when eg is -1.
            While True
                'request a geo point from user
                GeoPointOpts = New PromptPointOptions(c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(28236) + (indexes.Count + 1).ToString + c.SolutionStream.BatchBuildCommand(28255))
                ' AllowNone lets Enter finish the prompt with status None. Any status other than
                ' OK jumps to end_get, keeping whatever indexes already holds.
                GeoPointOpts.AllowNone = True
                Dim geoPointRes As PromptPointResult
                geoPointRes = ed.GetPoint(GeoPointOpts)

                ' Check if a point has been selected
                If geoPointRes.Status <> PromptStatus.OK Then
                    GoTo end_get
                End If

                tmpNewPoint = geoPointRes.Value

                Dim tmpNewParPoi As New MyPoint3d
                tmpNewParPoi.x = tmpNewPoint.X
                tmpNewParPoi.y = tmpNewPoint.Y

                ' The clicked x and y are looked up among the parcel vertices. The result is used
                ' as a position in AllPoints, and -1 takes the question branch.
                iActiveAngle = c.NetworkToken.cf.IndexPoint(tmp_mpolygon.AllPoints, tmpNewParPoi)

                'exist this point already in list?
                Dim exist As Boolean = True
                If iActiveAngle = -1 Then
                    Dim result As Windows.Forms.DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(9697) & c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(14252), c.SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' Yes starts another pass of the outer loop; any other answer ends picking
                    ' without changing indexes.
                    If result <> Windows.Forms.DialogResult.Yes Then
                        GoTo end_get
                    End If
                Else
                    If Not exist Then
                        GoTo end_get
                    End If
                    'reorder the points so that the selected point is the first one
                    Dim new_pointsArray As New List(Of MyPoint3d)
                    ' Rotates the ring so the picked vertex comes first, keeping each point's
                    ' Type. With five vertices and a pick at 2, the order becomes 2, 3, 4, 0, 1.
                    For newIndex As Integer = iActiveAngle To tmp_mpolygon.AllPoints.Count - 1
                        new_pointsArray.Add(tmp_mpolygon.AllPoints.Item(newIndex))
                    Next
                    For newIndex2 As Integer = 0 To iActiveAngle - 1
                        new_pointsArray.Add(tmp_mpolygon.AllPoints.Item(newIndex2))
                    Next
                    ' The previous, picked and next vertices go to c.ViewStack.BatchBuildCommand,
                    ' and a negative result reverses the list. The picked vertex is appended again
                    ' first, so the ring is closed and the picked vertex stays at both ends
                    ' whichever way it runs, for example 2, 3, 4, 0, 1, 2 or 2, 1, 0, 4, 3, 2.
                    Dim findRespond2 As Double = c.ViewStack.BatchBuildCommand(new_pointsArray.Item(new_pointsArray.Count - 1).x, new_pointsArray.Item(new_pointsArray.Count - 1).y, new_pointsArray.Item(0).x, new_pointsArray.Item(0).y, new_pointsArray.Item(1).x, new_pointsArray.Item(1).y)
                    new_pointsArray.Add(new_pointsArray.Item(0))
                    If findRespond2 < 0 Then
                        new_pointsArray.Reverse()
                    End If
                    Dim new_line As New Polyline
                    Dim networkGenerator As c.DeviceToken
                    Dim netMakerRes As PromptStatus
                    ' The list is reversed before every attempt, so the first try runs opposite to
                    ' the order fixed above. A None result flips it back, clears indexes and tries
                    ' again; any other status ends this loop.
                    While True
                        new_pointsArray.Reverse()
                        networkGenerator = New c.DeviceToken(new_line, new_pointsArray, distancemin)
                        netMakerRes = networkGenerator.BatchBuildCommand()
                        If netMakerRes <> PromptStatus.None Then
                            Exit While
                        End If
                        indexes.Clear()
                    End While

                    ' Only OK fills indexes. An eg of -1 goes back for a new pick, and an eg equal
                    ' to the vertex count takes every position from 0 to Count-1. Otherwise
                    ' entries 0 to eg of the rotated ring give their original positions through
                    ' Type: with ring 2, 3, 4, 0, 1, 2 and eg 2, indexes becomes 2, 3, 4.
                    If netMakerRes = PromptStatus.OK Then
                        If networkGenerator.eg = -1 Then
                            Continue While
                        End If
                        If networkGenerator.eg = Me.tmp_mpolygon.AllPoints.Count Then
                            For pointIndex As Integer = 0 To Me.tmp_mpolygon.AllPoints.Count - 1
                                indexes.Add(pointIndex)
                            Next
                            GoTo end_get
                        End If
                        For pointIndex As Integer = 0 To networkGenerator.eg
                            indexes.Add(new_pointsArray.Item(pointIndex).Type)
                        Next
                        GoTo end_get
                    End If

                    ' Any other status from the tool leaves the outer loop, and the clear below
                    ' empties indexes.
                    Exit While
                End If

            End While

            ' Reached only through Exit While; the GoTo paths jump past it and keep indexes.
            indexes.Clear()
end_get:
            UnhighlightParcel()
        End Using
        ' Refreshes the display so the removed highlight is shown.
        Dim commandInterface As HostMgd.EditorInput.Editor = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor

        commandInterface.UpdateScreen()
        Return iActiveAngle
    End Function


    ''' <summary>
    ''' Click-by-click alternative to GetGeoAndDragIt. The view is framed as there, a temporary
    ''' polyline is added to model space and the parcel is highlighted. Each click is matched to a
    ''' vertex: the first match is taken, and later ones are taken without asking only if they are
    ''' new and next to the previous pick, with the first and last vertex counting as neighbours.
    ''' Accepted clicks extend the temporary polyline, run c.DeviceToken on it and are added to
    ''' deployLayerPoints and indexes. Picking ends when every vertex has been taken or the user
    ''' stops.
    ''' </summary>
    Private Function GetGeo() As Integer
        Dim iActiveAngle As Integer = -1
        ' Get the current document and database
        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database

        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor
        Dim GeoPointOpts As PromptPointOptions

        Using c.DeviceEditor.BatchBuildCommand(Me)

            Dim pointX As Double
            Dim pointY As Double
            Dim incametx As Double
            Dim findF As Double

            Dim minGeo(2) As Double
            Dim maxGeo(2) As Double
            minGeo(0) = 0
            minGeo(1) = 0
            minGeo(2) = 0
            maxGeo(0) = 0
            maxGeo(1) = 0
            maxGeo(2) = 0

            'get the extents of the parcel
            For i As Integer = 0 To tmp_mpolygon.AllPoints.Count - 1
                pointX = tmp_mpolygon.AllPoints.Item(i).x
                pointY = tmp_mpolygon.AllPoints.Item(i).y
                c.BitmapList.UncheckAspect(minGeo, maxGeo, pointX, pointY)
                If i = 0 Then
                    minGeo(0) = pointX
                    maxGeo(0) = pointX
                    minGeo(1) = pointY
                    maxGeo(1) = pointY
                Else
                    If pointX < minGeo(0) Then
                        minGeo(0) = pointX
                    End If
                    If pointY < minGeo(1) Then
                        minGeo(1) = pointY
                    End If
                    If pointX > maxGeo(0) Then
                        maxGeo(0) = pointX
                    End If
                    If pointY > maxGeo(1) Then
                        maxGeo(1) = pointY
                    End If
                End If
            Next

            pointX = (maxGeo(0) - minGeo(0)) / 100
            pointY = (maxGeo(1) - minGeo(1)) / 100
            maxGeo(0) += pointX
            maxGeo(1) += pointY
            minGeo(0) -= pointX
            minGeo(1) -= pointY

            incametx = Math.Abs(maxGeo(1) - minGeo(1)) / 20
            findF = Math.Abs(maxGeo(0) - minGeo(0)) / 20
            c.DeviceEditor.BatchBuildCommand(maxGeo(1) + incametx, minGeo(1) - incametx, maxGeo(0) + findF, minGeo(0) - findF)

            ' Temporary polyline. It is appended to model space in the transaction below, reopened
            ' by ObjectId for each accepted click, and erased through EraseObject when picking
            ' ends.
            Dim outerLin As New Polyline
            outerLin.ColorIndex = 2
            Dim infoResult As DialogResult = System.Windows.Forms.MessageBox.Show(c.SolutionStream.BatchBuildCommand(28315), c.SolutionStream.BatchBuildCommand(9653), MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim outerLineId As ObjectId

            ' Start a transaction
            Using tr As Teigha.DatabaseServices.Transaction = _
               acCurDb.TransactionManager.StartTransaction()

                ' Open the Block table for read
                Dim acBlkTbl As Teigha.DatabaseServices.BlockTable
                acBlkTbl = tr.GetObject(acCurDb.BlockTableId, _
                                                OpenMode.ForRead)

                ' Open the Block table record Model space for write
                Dim acCurSpaceBlkTblRec As Teigha.DatabaseServices.BlockTableRecord
                acCurSpaceBlkTblRec = tr.GetObject(acBlkTbl(Teigha.DatabaseServices.BlockTableRecord.ModelSpace), _
                                                OpenMode.ForWrite)

                ' Add the new object to the block table record and the transaction
                outerLineId = acCurSpaceBlkTblRec.AppendEntity(outerLin)
                tr.AddNewlyCreatedDBObject(outerLin, True)

                Dim ent As Teigha.DatabaseServices.Entity = tr.GetObject(tmp_mpolygon.Objec, OpenMode.ForWrite)
                ent.Highlight()
                tr.Commit()
            End Using

            ' Positions accepted so far, in pick order. The last entry is the neighbour the next
            ' click is checked against.
            Dim deployLayerPoints As New List(Of Integer)
            'request a geo point from user
            GeoPointOpts = New PromptPointOptions(c.SolutionStream.BatchBuildCommand(28236) + (indexes.Count + 1).ToString + c.SolutionStream.BatchBuildCommand(28255))
            GeoPointOpts.AllowNone = True
            Dim geoPointRes As PromptPointResult
            geoPointRes = ed.GetPoint(GeoPointOpts)
            ' Stays false until the first click that matches a vertex. That click is accepted
            ' without neighbour checks, since there is no previous pick.
            Dim primerPunto As Boolean = False
            Dim tmpNewPoint As Teigha.Geometry.Point3d

            While geoPointRes.Status = PromptStatus.OK
                tmpNewPoint = geoPointRes.Value

                Dim tmpNewParPoi As New MyPoint3d
                tmpNewParPoi.x = tmpNewPoint.X
                tmpNewParPoi.y = tmpNewPoint.Y

                iActiveAngle = c.NetworkToken.cf.IndexPoint(tmp_mpolygon.AllPoints, tmpNewParPoi)

                'exist this point already in list?
                Dim exist As Boolean = True
                If iActiveAngle = -1 Then
                    Dim result As Windows.Forms.DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(9697) & c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(14252), c.SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' Yes does not accept the click: exist becomes False, so nothing is added and
                    ' the next prompt follows. Any other answer ends picking. The repeated-vertex
                    ' and non-adjacent questions below work the same way.
                    If result <> Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                    exist = False
                Else
                    If Not primerPunto Then
                        primerPunto = True
                    Else
                        ' A vertex already taken is never added a second time.
                        If deployLayerPoints.Contains(iActiveAngle) Then
                            Dim result As Windows.Forms.DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(28396) & c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(14252), c.SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If result <> Windows.Forms.DialogResult.Yes Then
                                Exit While
                            End If
                            exist = False
                        Else
                            ' The wrap between the last vertex and vertex 0 counts as adjacent in
                            ' either direction. On a six-vertex parcel, 5 after 0 or 0 after 5
                            ' jumps straight to some_time and is accepted.
                            If deployLayerPoints.Item(deployLayerPoints.Count - 1) = 0 And iActiveAngle = Me.tmp_mpolygon.AllPoints.Count - 1 Then
                                GoTo some_time
                            End If
                            If deployLayerPoints.Item(deployLayerPoints.Count - 1) = Me.tmp_mpolygon.AllPoints.Count - 1 And iActiveAngle = 0 Then
                                GoTo some_time
                            End If
                            ' Otherwise the positions must differ by exactly one: 3 after 2 or 4
                            ' is accepted at once, while 5 after 2 brings up the question.
                            If Math.Abs(deployLayerPoints.Item(deployLayerPoints.Count - 1) - iActiveAngle) <> 1 Then
                                Dim result As Windows.Forms.DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(28481) & c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(14252), c.SolutionStream.BatchBuildCommand(28296), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If result <> Windows.Forms.DialogResult.Yes Then
                                    Exit While
                                End If
                                exist = False
                            End If
                        End If
                    End If
                End If
some_time:
                If exist = True Then

                    ' Start a transaction
                    Using tr As Teigha.DatabaseServices.Transaction = _
                       acCurDb.TransactionManager.StartTransaction()
                        Dim mline As Teigha.DatabaseServices.Polyline = _
                                   DirectCast(tr.GetObject(outerLin.ObjectId, _
                                                          OpenMode.ForWrite), _
                                             Teigha.DatabaseServices.Polyline)

                        ' The two vertices at the clicked point are committed first, so the second
                        ' transaction reopens a polyline that already ends there when
                        ' c.DeviceToken receives it together with the parcel points and 0.6.
                        mline.AddVertexAt(mline.NumberOfVertices, New Point2d(tmpNewPoint.X, tmpNewPoint.Y), 0, 5, 5)
                        mline.AddVertexAt(mline.NumberOfVertices, New Point2d(tmpNewPoint.X, tmpNewPoint.Y), 0, 5, 5)
                        tr.Commit()
                    End Using

                    Using newTr As Teigha.DatabaseServices.Transaction = _
                       acCurDb.TransactionManager.StartTransaction()
                        Dim mline2 As Teigha.DatabaseServices.Polyline = _
                                                  DirectCast(newTr.GetObject(outerLin.ObjectId, _
                                                                         OpenMode.ForWrite), _
                                                            Teigha.DatabaseServices.Polyline)
                        Dim paintLine As New c.DeviceToken(mline2, tmp_mpolygon.AllPoints, 0.6)
                        Dim findRes As PromptStatus
                        findRes = paintLine.BatchBuildCommand()
                        newTr.Commit()
                    End Using

                    ' An accepted click goes into both lists; indexes is the one the rest of the
                    ' form reads.
                    deployLayerPoints.Add(iActiveAngle)
                    indexes.Add(iActiveAngle)

                    ' The next prompt draws from the last accepted click.
                    GeoPointOpts.BasePoint = geoPointRes.Value
                    GeoPointOpts.UseBasePoint = True
                End If

                ' Distinct keeps the stop test about unique vertices: a four-vertex parcel ends
                ' the loop once four different positions are taken.
                deployLayerPoints = deployLayerPoints.Distinct.ToList
                'stop when all the points of the parcel have been selected
                If deployLayerPoints.Count = tmp_mpolygon.AllPoints.Count Then
                    Exit While
                End If
                ' The prompt number follows indexes.Count, so after two accepted clicks it asks
                ' for point 3.
                GeoPointOpts.Message = c.SolutionStream.BatchBuildCommand(28236) + (indexes.Count + 1).ToString + c.SolutionStream.BatchBuildCommand(28255)
                geoPointRes = ed.GetPoint(GeoPointOpts)
            End While
            ' Reached on every exit from the loop, so the highlight and the temporary polyline do
            ' not outlast the pick.
            UnhighlightParcel()

            Me.EraseObject(outerLin.ObjectId)
        End Using
        Dim commandInterface As HostMgd.EditorInput.Editor = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        commandInterface.UpdateScreen()
        Return iActiveAngle
    End Function

    ''' <summary>
    ''' Accepts the pick. With at least two positions in indexes, the built ids are passed to
    ''' FuncForGroup.RemoveObjects and the form closes with OK, leaving indexes and tmp_mpolygon,
    ''' both Friend, as its state.
    ''' </summary>
    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click

        If indexes.Count < 2 Then
            MessageBox.Show(c.SolutionStream.BatchBuildCommand(28611))
            Exit Sub
        End If

        FuncForGroup.RemoveObjects(new_parcels_ids, Nothing)
        new_parcels_ids.Clear()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Typed characters are refused unless they are digits, a point, a comma or backspace (code 8).
    ''' Both separators are let through, and the text is checked by c.ViewStack.BatchBuildCommand
    ''' before any use.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngle.KeyPress, txtXmlArea.KeyPress
        e.Handled = True
        'accept digits, decimal separators and backspace
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = ","c Or e.KeyChar = Char.ConvertFromUtf32(8) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The part count accepts only digits and backspace, so it cannot hold a separator or a sign.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        'accept digits and backspace
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = Char.ConvertFromUtf32(8) Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps part count and part area in step with the total area from the checked radio button.
    ''' The total stays -1 unless its text passes c.ViewStack.BatchBuildCommand and converts through
    ''' c.NetworkToken.ChangeMethod, and nothing changes unless it is positive. A change in
    ''' txtXmlArea recomputes the count; a change in TextBox1, or the direct call from
    ''' CommandButton2_Click, recomputes the area per part unless CheckBox1 is checked.
    ''' </summary>
    Private Sub PartitionText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        ' Returns at once while another handler is writing a box, so setting TextBox1 here does
        ' not come back in and rewrite txtXmlArea.
        If Me.toggleEvents Then
            Exit Sub
        Else
            Me.toggleEvents = True
        End If
        Dim partition_Area As Double = -1
        If Me.rbtCurArea1.Checked Then
            If c.ViewStack.BatchBuildCommand(Me.txtCurArea1.Text) <> False Then
                partition_Area = Convert.ToDouble(c.NetworkToken.ChangeMethod(Me.txtCurArea1.Text))
            End If
        Else
            If c.ViewStack.BatchBuildCommand(Me.txtCurArea2.Text) <> False Then
                partition_Area = Convert.ToDouble(c.NetworkToken.ChangeMethod(Me.txtCurArea2.Text))
            End If
        End If

        If partition_Area > 0 Then
            If sender Is Me.txtXmlArea Then
                If c.ViewStack.BatchBuildCommand(Me.txtXmlArea.Text) Then
                    ' The remainder is dropped, on the values as typed. Example: an area of 1000
                    ' and a part area of 300 give 3 parts, and 250.4 gives 3. A part area of 0
                    ' leaves the count as it is.
                    Dim partArea As Double = c.NetworkToken.ExitDialog(Me.txtXmlArea.Text)
                    If partArea <> 0 Then
                        Dim parcelPartion As Long = Math.Floor(partition_Area / partArea)
                        Me.TextBox1.Text = parcelPartion.ToString
                    End If
                End If
            Else
                'the parcels number changed, so update the area of each part
                If Not Me.CheckBox1.Checked Then
                    If c.ViewStack.BatchBuildCommand(Me.TextBox1.Text) Then
                        ' Area per part is the total divided by the count: 1000 split into 4 gives
                        ' 250.
                        Dim parcelPartion As Double = partition_Area / c.NetworkToken.ExitDialog(Me.TextBox1.Text)
                        Me.txtXmlArea.Text = parcelPartion.ToString
                    End If
                End If
            End If
        End If

        ' Cleared on the way out. The method has no other return after setting the flag, so the
        ' guard is released unless a conversion throws.
        Me.toggleEvents = False
    End Sub

    ''' <summary>
    ''' When a total-area box changes, its own text, not necessarily the checked one, is divided by
    ''' the part count into txtXmlArea: 1200 with 3 parts gives 400. toggleEvents is held around the
    ''' write so the resulting PartitionText_TextChanged call returns without recomputing TextBox1.
    ''' </summary>
    Private Sub CurAreaText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        Dim tmp_textBox As TextBox = DirectCast(sender, TextBox)
        ' While CheckBox1 is checked the part area is left as it is, as in PartitionText_TextChanged.
        If Not Me.CheckBox1.Checked AndAlso c.ViewStack.BatchBuildCommand(tmp_textBox.Text) Then
            If c.ViewStack.BatchBuildCommand(Me.TextBox1.Text) Then
                Me.toggleEvents = True
                Dim new_distance As Double = c.NetworkToken.ExitDialog(tmp_textBox.Text) / c.NetworkToken.ExitDialog(Me.TextBox1.Text)
                Me.txtXmlArea.Text = new_distance.ToString
                Me.toggleEvents = False
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' While CheckBox1 is checked, the combo cannot be changed and the TextChanged handlers
        ' stop rewriting the part area.
        Me.ComboBox1.Enabled = Not Me.CheckBox1.Checked
    End Sub


    ''' <summary>
    ''' Labels the ids built from the current pick with their areas and waits for one prompt before
    ''' removing the labels. It needs at least two positions in indexes. The previous ids are handed
    ''' to FuncForGroup.RemoveObjects before c.NetworkLayout.BatchBuildCommand supplies the new
    ''' list, which stays in new_parcels_ids until the next build, selection, cancel or OK.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim acDoc As HostMgd.ApplicationServices.Document
        acDoc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        Dim acCurDb As Teigha.DatabaseServices.Database
        acCurDb = acDoc.Database

        Dim ed As HostMgd.EditorInput.Editor = acDoc.Editor
        Dim GeoPointOpts As PromptPointOptions

        'at least two points are needed
        If indexes.Count < 2 Then
            Dim result As Windows.Forms.DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(28611))
            Exit Sub
        End If

        FuncForGroup.RemoveObjects(new_parcels_ids, Nothing)
        new_parcels_ids.Clear()

        Me.new_parcels_ids = c.NetworkLayout.BatchBuildCommand(Me)

        Dim meassure_rect As System.Windows.Rect = c.FileHelper.BatchBuildCommand()

        Dim index_layout As Integer

        Dim text_list As New List(Of Teigha.DatabaseServices.ObjectId)
        Using tr As Teigha.DatabaseServices.Transaction = _
           acCurDb.TransactionManager.StartTransaction()
            Try
                Dim mline As Teigha.DatabaseServices.Polyline = _
                                               DirectCast(tr.GetObject(tmp_mpolygon.Objec, _
                                                                      OpenMode.ForRead), _
                                                         Teigha.DatabaseServices.Polyline)

                ' Label height is a hundredth of the parcel's height, so a parcel 300 units tall
                ' gets text 3 units high on every label.
                Dim lajda As Double = (mline.GeometricExtents.MaxPoint.Y - mline.GeometricExtents.MinPoint.Y) / 100
                For index_layout = 0 To Me.new_parcels_ids.Count - 1
                    Dim layoutId As Teigha.DatabaseServices.ObjectId = Me.new_parcels_ids.Item(index_layout)
                    Dim parcelLine As Teigha.DatabaseServices.Polyline =
                   DirectCast(tr.GetObject(layoutId,
                                           OpenMode.ForRead),
                              Teigha.DatabaseServices.Polyline)
                    Dim curve_extents As Extents3d = parcelLine.GeometricExtents
                    ' Get the block table from the drawing
                    Dim acBlkTbl As Teigha.DatabaseServices.BlockTable
                    acBlkTbl = tr.GetObject(acCurDb.BlockTableId, OpenMode.ForRead)
                    ' Open the Block table record Model space for write
                    Dim acBlkTblRecMod As Teigha.DatabaseServices.BlockTableRecord
                    acBlkTblRecMod = tr.GetObject(acBlkTbl(Teigha.DatabaseServices.BlockTableRecord.ModelSpace), OpenMode.ForWrite)

                    'area label in the middle of the new parcel
                    Dim objTxtRef As New Teigha.DatabaseServices.MText
                    objTxtRef.SetDatabaseDefaults()
                    ' The label sits at the centre of each polyline's bounding box; for example, x
                    ' extents of 10 to 30 give x 20. The text is the lookup prefix plus the area,
                    ' formatted with a lookup format string.
                    objTxtRef.Location = New Point3d((curve_extents.MaxPoint.X - curve_extents.MinPoint.X) / 2 + curve_extents.MinPoint.X, (curve_extents.MaxPoint.Y - curve_extents.MinPoint.Y) / 2 + curve_extents.MinPoint.Y, 0)
                    objTxtRef.TextHeight = lajda
                    objTxtRef.Contents = c.SolutionStream.BatchBuildCommand(28670) + parcelLine.Area.ToString(c.SolutionStream.BatchBuildCommand(28697))
                    objTxtRef.BackgroundFill = False
                    objTxtRef.Attachment = Teigha.DatabaseServices.AttachmentPoint.MiddleCenter
                    acBlkTblRecMod.AppendEntity(objTxtRef)
                    tr.AddNewlyCreatedDBObject(objTxtRef, True)
                    'register the text to remove it later
                    text_list.Add(objTxtRef.ObjectId)
                Next
            Catch ex As Exception
            End Try
            ' Commit runs even after the empty Catch, so labels appended before an exception are
            ' kept and are still listed in text_list for removal.
            tr.Commit()

        End Using
        ' The prompt accepts a point, Enter or typed text, and its result is not examined. It only
        ' holds the labels on screen until the user answers.
        Using concurrent As HostMgd.EditorInput.EditorUserInteraction = c.DeviceEditor.BatchBuildCommand(Me)
            GeoPointOpts = New PromptPointOptions(c.MenuSettings.userData + c.SolutionStream.BatchBuildCommand(28710))
            GeoPointOpts.AllowNone = True
            GeoPointOpts.AllowArbitraryInput = True
            Dim flag_response As PromptPointResult
            flag_response = ed.GetPoint(GeoPointOpts)
        End Using

        ' Labels are removed after the prompt; the polylines in new_parcels_ids stay.
        FuncForGroup.RemoveObjects(text_list, Nothing)
        Dim commandInterface As HostMgd.EditorInput.Editor = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        commandInterface.UpdateScreen()

        Me.Show()

    End Sub

    ''' <summary>
    ''' EntityJig that draws a polyline whose last vertex follows the cursor and whose first vertex
    ''' is pinned to the first stored point. DeployPoint fixes the current cursor point and adds a
    ''' new moving vertex, and Sampler sets the prompt base point to the last stored point.
    ''' </summary>
    Private Class NetworkDesigner
        Inherits EntityJig
        Private pointList As New Point3dCollection
        Private currentPoint As Point3d
        Public Sub New()
            MyBase.New(New Polyline())
            Dim line As Polyline = DirectCast(Me.Entity, Polyline)
            line.SetDatabaseDefaults()
            line.ColorIndex = 2
            ' Starts with one vertex at the origin; Update moves it to the cursor until a point is
            ' stored.
            line.AddVertexAt(0, New Point2d(0, 0), 0.0, 5.0, 5.0)
        End Sub

        Protected Overrides Function Update() As Boolean
            Dim sLine As Polyline = DirectCast(Me.Entity, Polyline)
            ' Earlier vertices keep the cursor position from when DeployPoint added the next
            ' vertex, which equals the stored point. So only the first vertex and the moving last
            ' vertex are set here.
            If pointList.Count > 0 Then sLine.SetPointAt(0, New Point2d(pointList.Item(0).X, pointList.Item(0).Y))
            'the last vertex follows the cursor
            sLine.SetPointAt(sLine.NumberOfVertices - 1, New Point2d(currentPoint.X, currentPoint.Y))
            Return True
        End Function

        Public Sub DeployPoint()
            Me.pointList.Add(Me.currentPoint)
            Dim sLine As Polyline = DirectCast(Me.Entity, Polyline)
            ' Each stored point adds a vertex, so the polyline has one vertex more than pointList,
            ' and the new last vertex is the one that follows the cursor.
            sLine.AddVertexAt(sLine.NumberOfVertices, New Point2d(0, 0), 0.0, 5.0, 5.0)
        End Sub
        Public Sub RemovePoint()
            Dim sLine As Polyline = DirectCast(Me.Entity, Polyline)
            ' Removes the vertex at pointList.Count, which is the last one while the polyline has
            ' one vertex more than there are stored points. pointList is left as is.
            sLine.RemoveVertexAt(Me.pointList.Count)

        End Sub
        Public Function GetLamp() As Entity
            Return Me.Entity
        End Function

        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim jpo As New JigPromptPointOptions()
            jpo.UserInputControls = (UserInputControls.Accept3dCoordinates _
            Or UserInputControls.NoNegativeResponseAccepted _
            Or UserInputControls.NullResponseAccepted)

            ' No base point is used until a point is stored; after that, the rubber band starts
            ' from the last stored point.
            If pointList.Count = 0 Then
                jpo.Message = c.SolutionStream.BatchBuildCommand(28801)
            ElseIf pointList.Count > 0 Then
                jpo.BasePoint = pointList.Item(pointList.Count - 1)
                jpo.UseBasePoint = True
                jpo.Message = c.SolutionStream.BatchBuildCommand(28856)
            Else
                Return SamplerStatus.Cancel
            End If
            Dim pdr As PromptPointResult = prompts.AcquirePoint(jpo)
            ' Returning NoChange for an unchanged point skips a redraw. A new point with OK status
            ' becomes currentPoint, and any other status returns Cancel.
            If currentPoint = pdr.Value Then
                Return SamplerStatus.NoChange
            ElseIf pdr.Status = PromptStatus.OK Then
                currentPoint = pdr.Value
                Return SamplerStatus.OK
            Else
                Return SamplerStatus.Cancel
            End If
        End Function

    End Class

End Class
End Namespace
