' Drives a Windows Forms dialog against the active AutoCAD drawing and keeps three DataGridViews
' of numbered rows. The entity whose id is in qd is highlighted, zoomed to with a margin and
' followed by a point prompt; a later handler unhighlights it, sets qb and qc and closes the form.
' Lists passed in from outside refill the grids. Each grid's fifth column is then read back as the
' user's non-blank entries. Buttons add or remove grid rows, and a key handler limits typed
' characters.
Option Compare Text
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Partial Public Class DockingPaneSite
    Inherits System.Windows.Forms.Form

    Private lockInitialized As System.ComponentModel.IContainer

    Public qb As Boolean
    Public qc As Boolean
    ''' <summary>
    ''' FindDockingPane and ListToolbox both open this id as an Entity, so it must hold a valid id
    ''' in the active drawing before either handler runs.
    ''' </summary>
    Public qd As ObjectId

    Private Sub OpenStore(ByVal o As Object, ByVal x As System.EventArgs)

        ' Several indices share one argument, so 2 and 8 give the same text as 4, and 6 and 7 the
        ' same as 5; an index not listed here, such as 0 or -1, leaves the text unchanged.
        Select Case DeployNode.SelectedIndex
            Case 4
                InsertTextFile.Text = Builder.UnregisterProject(45772)
            Case 1
                InsertTextFile.Text = Builder.UnregisterProject(45779)
            Case 2
                InsertTextFile.Text = Builder.UnregisterProject(45772)
            Case 3
                InsertTextFile.Text = Builder.UnregisterProject(45786)
            Case 5
                InsertTextFile.Text = Builder.UnregisterProject(45793)
            Case 6
                InsertTextFile.Text = Builder.UnregisterProject(45793)
            Case 7
                InsertTextFile.Text = Builder.UnregisterProject(45793)
            Case 8
                InsertTextFile.Text = Builder.UnregisterProject(45772)
        End Select
    End Sub
    Private Sub FindDockingPane(ByVal o As System.Object, ByVal x As System.EventArgs)

        Dim minPoint(0 To 2) As Double
        Dim maxPoint(0 To 2) As Double
        Dim x_offset, xx_offset As Double
        Dim y_offset, yy_offset As Double

        Dim blockInstances As List(Of FormSerializer) = New List(Of FormSerializer)
        Dim docMg As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = docMg.Database
        ' The form is handed to StartUserInteraction, so the editor can take the point prompt
        ' below while the dialog waits; disposing it at End Using gives control back to the form.
        Using ui As EditorUserInteraction = docMg.Editor.StartUserInteraction(Me)
            Using tr As Transaction = db.TransactionManager.StartTransaction

                Dim lockedObj As Entity
                lockedObj = CType(tr.GetObject(qd, OpenMode.ForRead), Entity)

                ' Extreme sentinels let the first real coordinate replace them; only the x and y
                ' slots are used afterwards, so the z slots keep their sentinels.
                minPoint(0) = 1.0E+100
                minPoint(1) = 1.0E+100
                minPoint(2) = 1.0E+100
                maxPoint(0) = -(1.0E+100)
                maxPoint(1) = -(1.0E+100)
                maxPoint(2) = -(1.0E+100)

                If TypeOf lockedObj Is Circle Then
                    Dim BoxB As Circle
                    BoxB = CType(lockedObj, Circle)
                    ' A circle's box is its centre plus and minus the radius: centre (5,5) with
                    ' radius 2 gives x and y from 3 to 7.
                    maxPoint(0) = BoxB.Center(0) + BoxB.Radius
                    maxPoint(1) = BoxB.Center(1) + BoxB.Radius
                    minPoint(0) = BoxB.Center(0) - BoxB.Radius
                    minPoint(1) = BoxB.Center(1) - BoxB.Radius
                Else
                    ' Anything other than a circle is boxed from the insertion coordinates that
                    ' MenuInfo.ReduceProject returns for qd.
                    blockInstances = MenuInfo.ReduceProject(qd, "", True, 0)
                    Dim stCount As Long 'Statistics of total correlated blocks

                    Dim ntIndex As Long
                    stCount = blockInstances.Count - 1

                    For ntIndex = 0 To stCount
                        ' The FormSerializer fields lockInitialized and windowCollection are used
                        ' as the x and y of each instance.
                        x_offset = blockInstances(CInt(ntIndex)).lockInitialized
                        y_offset = blockInstances(CInt(ntIndex)).windowCollection
                        ' OrderBookmark receives the arrays before this iteration's own min/max
                        ' update, which still runs afterwards.
                        StoreSettings.OrderBookmark(minPoint, maxPoint, x_offset, y_offset)
                        ' The first instance seeds both corners, and later ones only widen the
                        ' box.
                        If ntIndex = 0 Then
                            minPoint(0) = x_offset
                            maxPoint(0) = x_offset
                            minPoint(1) = y_offset
                            maxPoint(1) = y_offset
                        Else
                            If x_offset < minPoint(0) Then
                                minPoint(0) = x_offset
                            End If
                            If y_offset < minPoint(1) Then
                                minPoint(1) = y_offset
                            End If
                            If x_offset > maxPoint(0) Then
                                maxPoint(0) = x_offset
                            End If
                            If y_offset > maxPoint(1) Then
                                maxPoint(1) = y_offset
                            End If
                        End If
                    Next
                End If
                ' The highlight is left on after the transaction commits; ListToolbox removes it
                ' for the same qd.
                lockedObj.Highlight()

                ' A margin of one fifth of the width and height goes on each side: x from 3 to 7
                ' has a width of 4, giving 0.8 and a window from 2.2 to 7.8. EmissionToken takes
                ' max x, min x, max y, min y in that order.
                xx_offset = (maxPoint(0) - minPoint(0)) / 5
                yy_offset = (maxPoint(1) - minPoint(1)) / 5
                maxPoint(0) = maxPoint(0) + xx_offset
                maxPoint(1) = maxPoint(1) + yy_offset
                minPoint(0) = minPoint(0) - xx_offset
                minPoint(1) = minPoint(1) - yy_offset

                'zoom window
                EmissionToken(maxPoint(0), minPoint(0), maxPoint(1), minPoint(1))

                Dim pPrOption As PromptPointResult
                pPrOption = docMg.Editor.GetPoint("Specify insert point: ")

                lockedObj.Dispose()
                tr.Commit()
            End Using
        End Using

        ' Runs after both the transaction and the user interaction have ended; Activate then
        ' brings the dialog back to the front.
        Builder.acm()
        Me.Activate()
    End Sub
    ''' <summary>
    ''' This overload returns results through its ByRef arrays. FormQueue.ReduceProject fills
    ''' tbBoxPos and ssBoxPos, and numRec is the last index, so 14 means fifteen entries.
    ''' </summary>
    Private Sub BatchBuildPage(ByVal blockId As ObjectId, ByRef inOrder() As Integer, ByRef outBoxPos() As Object)

        Dim tbBoxPos As List(Of Integer)
        Dim ssBoxPos As List(Of Object)
        tbBoxPos = New List(Of Integer)
        ssBoxPos = New List(Of Object)
        'Search all the catalogs and parts from block definition
        Dim totalRows As List(Of Object) = FormQueue.ReduceProject(59, blockId, tbBoxPos, ssBoxPos)
        Dim numRec As Integer
        numRec = tbBoxPos.Count - 1

        ' ReDim without Preserve resets both arrays, so slots not set below stay 0 in inOrder and
        ' Nothing in outBoxPos.
        ReDim outBoxPos(0 To 15)
        ReDim inOrder(0 To 13)

        ' In this case inOrder slots 11 to 13 keep 0. outBoxPos copies ssBoxPos items 0 to 12 and
        ' then 16 to 18, skipping 13 to 15, so ssBoxPos needs at least nineteen items.
        If numRec = 14 Then
            inOrder(0) = 1
            inOrder(1) = 2
            inOrder(2) = 3
            inOrder(3) = 4
            inOrder(4) = 14
            inOrder(5) = 10
            inOrder(6) = 15
            inOrder(7) = 11
            inOrder(8) = 7
            inOrder(9) = 8
            inOrder(10) = 5

            For indexB As Integer = 0 To 12
                outBoxPos(indexB) = ssBoxPos(indexB)
            Next
            outBoxPos(13) = ssBoxPos(16)
            outBoxPos(14) = ssBoxPos(17)
            outBoxPos(15) = ssBoxPos(18)
        Else
            ' The fallback blanks slots 0 to 13, leaving outBoxPos 14 and 15 as Nothing. It then
            ' marks slot 0 with the same 59 passed to ReduceProject and slot 1 with -1 and 0.
            For indexB As Integer = 0 To 13
                inOrder(indexB) = 0
                outBoxPos(indexB) = ""
            Next
            inOrder(0) = 59
            outBoxPos(0) = ""
            inOrder(1) = -1
            outBoxPos(1) = 0
        End If

    End Sub
    ''' <summary>
    ''' Unhighlights the entity that FindDockingPane highlighted and sets qb and qc to True before
    ''' closing, so code holding the form can read both flags after it closes.
    ''' </summary>
    Private Sub ListToolbox(ByVal o As System.Object, ByVal x As System.EventArgs)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim docMg As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = docMg.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction
            Dim mapObj As Entity
            mapObj = CType(tr.GetObject(qd, OpenMode.ForRead), Entity)
            mapObj.Unhighlight()
            tr.Commit()

        End Using
        qb = True
        qc = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' The clicked button is matched by reference: PublishCondition adds to ExitOutline,
    ''' ReplaceTextFile to HideAction and HideProcess to GenerateControl.
    ''' </summary>
    Private Sub LoadPartition(ByVal o As Object, ByVal x As System.EventArgs)

        Dim btn As System.Windows.Forms.Button = o

        Dim dtg As System.Windows.Forms.DataGridView = Nothing


        If btn Is PublishCondition Then
            dtg = ExitOutline
        End If

        If btn Is ReplaceTextFile Then
            dtg = HideAction

        End If

        If btn Is HideProcess Then
            dtg = GenerateControl
        End If


        Dim rowCount As Integer
        Dim dtgr As DataGridViewRow
        Dim dtgc As DataGridViewCell
        rowCount = dtg.Rows.Add()
        dtgr = dtg.Rows(dtg.Rows.Count - 1)
        dtgc = dtgr.Cells(0)

        ' The new row's number is the row count after adding, so the third row shows "3". Only the
        ' HideAction grid gets 1023 in column 3, and the cursor is moved to column 4 for typing.
        dtgc.Value = dtg.Rows.Count.ToString
        dtgr.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgr.Cells(2).Value = ""

        If btn Is ReplaceTextFile Then
            dtgr.Cells(3).Value = 1023
        End If
        dtg.CurrentCell = dtgr.Cells(4)

    End Sub

    Private Sub HideDialog(ByVal o As Object, ByVal x As System.EventArgs)
        Dim dtg As System.Windows.Forms.DataGridView = Nothing
        Dim btn As System.Windows.Forms.Button = o
        ' FindPane, ViewGroup and SortStream pick the same three grids, in the same order, as the
        ' add buttons.
        If btn Is FindPane Then
            dtg = ExitOutline
        End If
        If btn Is ViewGroup Then
            dtg = HideAction
        End If
        If btn Is SortStream Then
            dtg = GenerateControl
        End If

        Dim sCol As DataGridViewSelectedRowCollection = dtg.SelectedRows
        Dim dtgr As DataGridViewRow

        For Each dtgr In sCol
            dtg.Rows.Remove(dtgr)
        Next

        ' Numbering restarts at 1 here, so after a delete the first remaining row shows "1".
        Dim iter As Integer
        iter = 1
        For Each dtgr In dtg.Rows
            dtgr.Cells(0).Value = iter.ToString
            iter = iter + 1
        Next

    End Sub

    ''' <summary>
    ''' The row is taken from CurrentCell rather than from the event arguments. Only a confirmed OK
    ''' writes the chosen FileName into column 0; any other result leaves the row untouched.
    ''' </summary>
    Private Sub BatchBuildPage(ByVal o As Object, ByVal x As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim dtg As System.Windows.Forms.DataGridView = o
        Dim dtgc As DataGridViewCell
        dtgc = dtg.CurrentCell
        If TypeOf dtgc Is DataGridViewButtonCell Then
            ToggleActivator.Filter = 10918
            ToggleActivator.FileName = ""

            Select Case ToggleActivator.ShowDialog()
                Case DialogResult.OK
                    Dim r_dtgr As DataGridViewRow
                    r_dtgr = dtg.Rows(dtgc.RowIndex)
                    r_dtgr.Cells(0).Value = ToggleActivator.FileName
            End Select
        End If
    End Sub

    Private Sub BatchBuildPage(ByVal o As Object, ByVal x As System.Windows.Forms.KeyPressEventArgs)
        ' Every key is swallowed unless re-allowed below: digits, '-', Backspace and
        ' ChrW(Keys.Delete), whose code 46 is the period, so "7", "-" and "." get through while
        ' "a" or "," do not.
        x.Handled = True
        If Char.IsDigit(x.KeyChar) Or x.KeyChar = ChrW(Keys.Delete) Or x.KeyChar = ChrW(Keys.Back) Or (CStr(x.KeyChar) = "-") Then
            x.Handled = False
        End If

    End Sub

    Friend Sub SortDirectory(ByVal o As Object, ByVal x As System.EventArgs)
        ' Both checkboxes end up equal to RebuildIcon.Checked, since comparing with True yields
        ' the same value.
        FreePlugin.Checked = RebuildIcon.Checked
        ExitFunction.Checked = (RebuildIcon.Checked = True)
    End Sub
    ''' <summary>
    ''' Replaces every HideAction row with one row per string. The string goes in column 3 with 1023
    ''' in column 2, and column 4 is left for the user's entry.
    ''' </summary>
    Public Sub BatchBuildPage(ByVal o As List(Of String))
        HideAction.Rows.Clear()
        Dim dtgr As DataGridViewRow
        For Each x As String In o
            Dim rowIndex As Integer = HideAction.Rows.Add()
            dtgr = HideAction.Rows(HideAction.Rows.Count - 1)
            Dim dtgc As DataGridViewCell
            dtgc = dtgr.Cells(0)
            dtgc.Value = HideAction.Rows.Count.ToString
            dtgr.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dtgr.Cells(2).Value = 1023
            dtgr.Cells(3).Value = x
            HideAction.CurrentCell = dtgr.Cells(4)
        Next

    End Sub
    ''' <summary>
    ''' Reads column 4, not the column 3 that the loader fills. Trim turns an empty cell (Nothing)
    ''' into "", so empty and whitespace-only cells are skipped and the row order is kept.
    ''' </summary>
    Public Function GetSecondGridValues() As List(Of String)

        Dim isChecked As List(Of String) = New List(Of String)
        For Each dtgr As DataGridViewRow In HideAction.Rows
            Dim cValue As String = CStr(dtgr.Cells(4).Value)
            If Trim(cValue) <> "" Then
                isChecked.Add(cValue)
            End If
        Next
        Return isChecked
    End Function

    ''' <summary>
    ''' Same refill as the HideAction loader, but for ExitOutline, and it leaves column 2 unset.
    ''' </summary>
    Public Sub UncheckBookmark(ByVal o As List(Of String))
        ExitOutline.Rows.Clear()
        Dim dtgr As DataGridViewRow
        For Each x As String In o
            Dim rowIndex As Integer = ExitOutline.Rows.Add()
            dtgr = ExitOutline.Rows(ExitOutline.Rows.Count - 1)
            Dim dtgc As DataGridViewCell
            dtgc = dtgr.Cells(0)
            dtgc.Value = ExitOutline.Rows.Count.ToString
            dtgr.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dtgr.Cells(3).Value = x
            ExitOutline.CurrentCell = dtgr.Cells(4)
        Next

    End Sub
    ''' <summary>
    ''' Collects ExitOutline's non-blank column 4 entries in row order, with blank cells skipped as
    ''' in GetSecondGridValues.
    ''' </summary>
    Public Function UncheckBookmark() As List(Of String)

        Dim isChecked As List(Of String) = New List(Of String)
        For Each dtgr As DataGridViewRow In ExitOutline.Rows

            Dim cValue As String = CStr(dtgr.Cells(4).Value)


            If Trim(cValue) <> "" Then
                isChecked.Add(cValue)
            End If


        Next
        Return isChecked
    End Function
    ''' <summary>
    ''' Each list element is taken as a String by the For Each, and the grid is filled the same way
    ''' as ExitOutline.
    ''' </summary>
    Public Sub BatchBuildPage(ByVal o As List(Of Object))
        GenerateControl.Rows.Clear()
        Dim dtgr As DataGridViewRow
        For Each x As String In o
            Dim rowIndex As Integer = GenerateControl.Rows.Add()
            dtgr = GenerateControl.Rows(GenerateControl.Rows.Count - 1)
            Dim dtgc As DataGridViewCell
            dtgc = dtgr.Cells(0)
            dtgc.Value = GenerateControl.Rows.Count.ToString
            dtgr.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dtgr.Cells(3).Value = x
            GenerateControl.CurrentCell = dtgr.Cells(4)
        Next
    End Sub
    ''' <summary>
    ''' Returns strings inside a List(Of Object) to match the type taken by the GenerateControl
    ''' loader above it.
    ''' </summary>
    Public Function GetThirdGridValues() As List(Of Object)

        Dim isChecked As List(Of Object) = New List(Of Object)
        For Each dtgr As DataGridViewRow In GenerateControl.Rows
            Dim cValue As String = CStr(dtgr.Cells(4).Value)


            If Trim(cValue) <> "" Then
                isChecked.Add(cValue)
            End If


        Next
        Return isChecked
    End Function
End Class
