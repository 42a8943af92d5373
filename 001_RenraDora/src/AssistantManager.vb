Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Public Class AssistantManager

#Region "配置项内容"
    ''' <summary>
    ''' 记录边框
    ''' </summary>
    ''' <remarks></remarks>
    Dim borderList As New List(Of ObjectId)()
    Dim borderList1 As New List(Of ObjectId)()
    ''' <summary>
    ''' 节点集合
    ''' </summary>
    ''' <remarks></remarks>
    Friend nodeTable As New StubTable
    ''' <summary>
    ''' 记录选择的节点
    ''' </summary>
    ''' <remarks></remarks>
    Friend debugOptions As List(Of Integer) = New List(Of Integer)

    Private isUpdating As Boolean = False
#End Region

    Private Sub AssistantManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        EraseObjects(borderList1, ObjectId.Null)
        borderList1.Clear()
        Me.Close()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        Dim settingName As String
        Dim xdataValues As List(Of Object)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor
        Dim nodeIndex As Integer
        Dim nodes As List(Of AssemblyScope)
        Dim i As Integer
        Dim node As AssemblyScope
        Dim border As Polyline
        EraseObjects(borderList1, ObjectId.Null)
        borderList1.Clear()
        Using ui As EditorUserInteraction = StartInteraction(Me)
            borderList.Clear()
            debugOptions.Clear()
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            CommandButton5.Enabled = False
            Button2.Enabled = False
            SelectBorders(borderList)
            If borderList.Count = 0 Then
                nodeTable = New StubTable()
                Return
            End If
            Button3.Enabled = True
            Button1.Enabled = True
            CommandButton5.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
            settingName = CStr(appSettings(0))
            CheckSetting(settingName)
            ReloadSettings()
            nodes = GetVertices(borderList(0), "", False, 0)
            For i = 0 To nodes.Count - 1
                node = nodes(i)
                node.Index = i
                nodes(i) = node
            Next
            nodeTable = New StubTable()
            nodeTable.Points = nodes
            nodeIndex = 0
            For Each node In nodeTable.Points
                node.Index = nodeIndex
                nodeIndex += 1
            Next
            Dim codes As List(Of Integer) = Nothing
            Dim values As List(Of Object) = Nothing
            xdataValues = ReadXData("", borderList(0), codes, values)
            If xdataValues.Count > 0 Then
                txtCurArea1.Text = CStr(xdataValues(0))
            Else
                txtCurArea1.Text = ""
            End If
            doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ed = doc.Editor
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                border = CType(tr.GetObject(borderList(0), OpenMode.ForRead), Polyline)
                txtCurArea2.Text = border.Area.ToString()
            End Using
            If (txtCurArea1.Text = "") = False And (txtCurArea1.Text = "") = False Then
                rbtCurArea1.Checked = True
            Else
                rbtCurArea2.Checked = True
            End If
            Me.UpdateAreaRatio(TextBox1, New System.EventArgs())
            nodeTable.BoundaryId = borderList(0)
        End Using
        Me.Activate()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim result As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        result = 0
        Using ui As EditorUserInteraction = StartInteraction(Me)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim angleResult As PromptDoubleResult
                Dim angleOptions As PromptAngleOptions = New PromptAngleOptions(CStr(promptPrefix & ""))
                angleOptions.AllowNone = True
                angleResult = ed.GetAngle(angleOptions)
                If angleResult.Status = PromptStatus.OK Then
                    Dim angle As Double = angleResult.Value
                    txtAngleParall.Text = (angle * 180.0 / Math.PI).ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        debugOptions.Clear()
        Dim count As Integer = PickNodes()
        If debugOptions.Count < 1 Then
            Label2.Text = "当前面积："
            debugOptions.Clear()
        Else
            Label2.Text = "" & debugOptions.Count.ToString()
        End If
        Me.Activate()
    End Sub

    Private Sub UnhighlightBoundary()
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim boundary As Entity
            boundary = CType(tr.GetObject(CType(nodeTable.BoundaryId, ObjectId), OpenMode.ForRead), Entity)
            boundary.Unhighlight()
            tr.Commit()
        End Using
    End Sub

    Private Sub EraseEntity(ByVal id As ObjectId)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = CType(tr.GetObject(id, OpenMode.ForWrite), Entity)
            ent.Erase()
            tr.Commit()
        End Using
    End Sub

    Private Function PickNodes() As Integer
        Dim result As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        result = 0
        Using ui As EditorUserInteraction = StartInteraction(Me)
            Dim pointResult As PromptPointResult
            Dim x, y, textSize As Double
            Dim pointOptions As PromptPointOptions
            Dim offsetX, offsetY As Double
            Dim minPt(2) As Double
            Dim maxPt(2) As Double
            minPt(0) = 0.0
            minPt(1) = 0.0
            minPt(2) = 0.0
            maxPt(0) = 0.0
            maxPt(1) = 0.0
            maxPt(2) = 0.0
            Dim scale, width As Double
            Dim i As Integer
            Dim boundary As Entity
            Dim pickedPoint As Point3d
            Dim continuePick As Boolean
            Dim pickedNode As AssemblyScope
            Dim answer As System.Windows.Forms.DialogResult
            Dim crossValue As Double
            Dim jig As BitmapSite = Nothing
            Dim ringNodes As List(Of AssemblyScope)
            Dim pline As Polyline
            Dim status As PromptStatus
            Dim j, k, m, n As Integer
            Dim lastNode As AssemblyScope
            For i = 0 To nodeTable.Points.Count - 1
                x = nodeTable.Points(i).X
                y = nodeTable.Points(i).Y
                EditorHelper.UpdateBounds(minPt, maxPt, x, y)
                If i = 0 Then
                    minPt(0) = x
                    maxPt(0) = x
                    minPt(1) = y
                    maxPt(1) = y
                Else
                    If x < minPt(0) Then
                        minPt(0) = x
                    End If
                    If y < minPt(1) Then
                        minPt(1) = y
                    End If
                    If x > maxPt(0) Then
                        maxPt(0) = x
                    End If
                    If y > maxPt(1) Then
                        maxPt(1) = y
                    End If
                End If
            Next
            x = (maxPt(0) - minPt(0)) / 10.0
            y = (maxPt(1) - minPt(1)) / 10.0
            maxPt(0) = maxPt(0) + x
            maxPt(1) = maxPt(1) + y
            minPt(0) = minPt(0) - x
            minPt(1) = minPt(1) - y
            offsetX = Math.Abs(maxPt(0) - minPt(0)) / 2.0
            offsetY = Math.Abs(maxPt(1) - minPt(1)) / 2.0
            ZoomWindow(maxPt(0) + offsetX, minPt(0) - offsetX, maxPt(1) + offsetY, minPt(1) - offsetY)
            textSize = 0.0
            width = maxPt(0) - minPt(0)
            scale = width / 100.0
            textSize = 1.0 + scale * 0.5
            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                boundary = CType(tr.GetObject(CType(nodeTable.BoundaryId, ObjectId), OpenMode.ForRead), Entity)
                boundary.Highlight()
                tr.Commit()
            End Using
            Do
                pointOptions = New PromptPointOptions(CStr(promptPrefix & "" & (debugOptions.Count + 1).ToString() & ""))
                pointOptions.AllowNone = True
                pointResult = ed.GetPoint(pointOptions)
                If pointResult.Status <> PromptStatus.OK Then
                    Exit Do
                End If
                pickedPoint = pointResult.Value
                pickedNode = New AssemblyScope()
                pickedNode.X = pickedPoint.X
                pickedNode.Y = pickedPoint.Y
                result = CInt(nodeFinder.FindIndex(nodeTable.Points, pickedNode))
                continuePick = True
                If result = -1 Then
                    answer = MessageBox.Show(CStr("" & (promptPrefix & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Do
                    End If
                Else
                    If Not continuePick Then
                        Exit Do
                    End If
                    ringNodes = New List(Of AssemblyScope)()
                    For j = result To nodeTable.Points.Count - 1
                        ringNodes.Add(nodeTable.Points(j))
                    Next
                    For k = 0 To result - 1
                        ringNodes.Add(nodeTable.Points(k))
                    Next
                    lastNode = ringNodes(ringNodes.Count - 1)
                    crossValue = CrossProduct(lastNode.X, ringNodes(ringNodes.Count - 1).Y, ringNodes(0).X, ringNodes(0).Y, ringNodes(1).X, ringNodes(1).Y)
                    ringNodes.Add(ringNodes(0))
                    If crossValue < 0 Then
                        ringNodes.Reverse()
                    End If
                    pline = New Polyline()
                    Do
                        ringNodes.Reverse()
                        jig = New BitmapSite(pline, ringNodes, textSize)
                        status = jig.Run()
                        If status <> PromptStatus.Keyword Then
                            Exit Do
                        End If
                        debugOptions.Clear()
                    Loop
                    If status = PromptStatus.OK Then
                        If jig.SelectedIndex = 0 Then
                            Continue Do
                        End If
                        If jig.SelectedIndex = nodeTable.Points.Count Then
                            For m = 0 To nodeTable.Points.Count - 1
                                debugOptions.Add(m)
                            Next
                            Exit Do
                        End If
                        For n = 0 To jig.SelectedIndex
                            debugOptions.Add(ringNodes(n).Index)
                        Next
                        Exit Do
                    End If
                    debugOptions.Clear()
                    Exit Do
                End If
            Loop
            UnhighlightBoundary()
        End Using
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return result
    End Function

    Private Function PickNodesWithCheck() As Integer
        Dim vertex As Point2d
        Dim result As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        result = 0
        Using ui As EditorUserInteraction = StartInteraction(Me)
            Dim pointResult As PromptPointResult
            Dim picked As List(Of Integer)
            Dim x, y As Double
            Dim started As Boolean
            Dim pointOptions As PromptPointOptions
            Dim pline As Polyline
            Dim offsetX, offsetY As Double
            Dim minPt(2) As Double
            Dim maxPt(2) As Double
            minPt(0) = 0.0
            minPt(1) = 0.0
            minPt(2) = 0.0
            maxPt(0) = 0.0
            maxPt(1) = 0.0
            maxPt(2) = 0.0
            Dim i As Integer
            Dim bt As BlockTable
            Dim btr As BlockTableRecord
            Dim boundary As Entity
            Dim plineId As ObjectId
            Dim pickedPoint As Point3d
            Dim addPoint As Boolean
            Dim pickedNode As AssemblyScope
            Dim answer1, answer2, answer3 As System.Windows.Forms.DialogResult
            Dim target As Polyline
            Dim jig As BitmapSite
            Dim status As PromptStatus
            For i = 0 To nodeTable.Points.Count - 1
                x = nodeTable.Points(i).X
                y = nodeTable.Points(i).Y
                EditorHelper.UpdateBounds(minPt, maxPt, x, y)
                If i = 0 Then
                    minPt(0) = x
                    maxPt(0) = x
                    minPt(1) = y
                    maxPt(1) = y
                Else
                    If x < minPt(0) Then
                        minPt(0) = x
                    End If
                    If y < minPt(1) Then
                        minPt(1) = y
                    End If
                    If x > maxPt(0) Then
                        maxPt(0) = x
                    End If
                    If y > maxPt(1) Then
                        maxPt(1) = y
                    End If
                End If
            Next
            x = (maxPt(0) - minPt(0)) / 10.0
            y = (maxPt(1) - minPt(1)) / 10.0
            maxPt(0) = maxPt(0) + x
            maxPt(1) = maxPt(1) + y
            minPt(0) = minPt(0) - x
            minPt(1) = minPt(1) - y
            offsetX = Math.Abs(maxPt(0) - minPt(0)) / 2.0
            offsetY = Math.Abs(maxPt(1) - minPt(1)) / 2.0
            ZoomWindow(maxPt(0) + offsetX, minPt(0) - offsetX, maxPt(1) + offsetY, minPt(1) - offsetY)
            pline = New Polyline()
            pline.ColorIndex = 1
            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                btr = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                plineId = btr.AppendEntity(pline)
                tr.AddNewlyCreatedDBObject(pline, True)
                boundary = CType(tr.GetObject(CType(nodeTable.BoundaryId, ObjectId), OpenMode.ForRead), Entity)
                boundary.Highlight()
                tr.Commit()
            End Using
            picked = New List(Of Integer)()
            Dim nextNumber As Integer = debugOptions.Count + 1
            pointOptions = New PromptPointOptions("" & nextNumber.ToString() & "")
            pointOptions.AllowNone = True
            pointResult = ed.GetPoint(pointOptions)
            started = False
            While pointResult.Status = PromptStatus.OK
                pickedPoint = pointResult.Value
                pickedNode = New AssemblyScope()
                pickedNode.X = pickedPoint.X
                pickedNode.Y = pickedPoint.Y
                result = CInt(nodeFinder.FindIndex(nodeTable.Points, pickedNode))
                addPoint = True
                If result = -1 Then
                    answer1 = MessageBox.Show(CStr("" & (promptPrefix & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer1 <> System.Windows.Forms.DialogResult.Yes Then
                        Exit While
                    End If
                    addPoint = False
                ElseIf started Then
                    If picked.Contains(result) Then
                        answer2 = MessageBox.Show(CStr("" & (promptPrefix & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer2 <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        addPoint = False
                    ElseIf Not (picked(picked.Count - 1) = 0 And result = nodeTable.Points.Count - 1) _
                        AndAlso Not (picked(picked.Count - 1) = nodeTable.Points.Count - 1 And result = 0) _
                        AndAlso Math.Abs(picked(picked.Count - 1) - result) <> 1 Then
                        answer3 = MessageBox.Show(CStr("" & (promptPrefix & "")), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer3 <> System.Windows.Forms.DialogResult.Yes Then
                            Exit While
                        End If
                        addPoint = False
                    End If
                Else
                    started = True
                End If
                If addPoint Then
                    Using tr As Transaction = db.TransactionManager.StartTransaction()
                        target = CType(tr.GetObject(pline.ObjectId, OpenMode.ForWrite), Polyline)
                        vertex = New Point2d(pickedPoint.X, pickedPoint.Y)
                        target.AddVertexAt(target.NumberOfVertices, vertex, 0.0, 0.0, 0.0)
                        vertex = New Point2d(pickedPoint.X, pickedPoint.Y)
                        target.AddVertexAt(target.NumberOfVertices, vertex, 0.0, 0.0, 0.0)
                        tr.Commit()
                    End Using
                    Using tr As Transaction = db.TransactionManager.StartTransaction()
                        target = CType(tr.GetObject(pline.ObjectId, OpenMode.ForRead), Polyline)
                        jig = New BitmapSite(target, nodeTable.Points, 1.0)
                        status = jig.Run()
                        tr.Commit()
                    End Using
                    picked.Add(result)
                    debugOptions.Add(result)
                    pointOptions.BasePoint = pointResult.Value
                    pointOptions.UseBasePoint = True
                End If
                picked = picked.Distinct().ToList()
                If picked.Count = nodeTable.Points.Count Then
                    Exit While
                End If
                nextNumber = debugOptions.Count + 1
                pointOptions.Message = "" & nextNumber.ToString() & ""
                pointResult = ed.GetPoint(pointOptions)
            End While
            UnhighlightBoundary()
            Me.EraseEntity(pline.ObjectId)
        End Using
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Return result
    End Function

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        If debugOptions.Count < 1 Then
            MessageBox.Show("")
            Return
        End If
        EraseObjects(borderList1, ObjectId.Null)
        borderList1.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCurArea2.KeyPress, txtCurArea1.KeyPress, txtAngleParall.KeyPress, txtXmlArea.KeyPress, txtDistance.KeyPress, txtAngle2.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Or CStr(e.KeyChar) = Chr(8) Then
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
        If Char.IsDigit(e.KeyChar) Or CStr(e.KeyChar) = Chr(8) Then
            e.Handled = False
        End If
    End Sub

    Private Sub UpdateAreaRatio(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXmlArea.TextChanged, TextBox1.TextChanged
        If Not isUpdating Then
            isUpdating = True
            Dim area As Double = 0.0
            If rbtCurArea1.Checked Then
                If IsNumeric(txtCurArea1.Text) Then
                    area = CDbl(AreaValue(txtCurArea1.Text))
                End If
            ElseIf IsNumeric(txtCurArea2.Text) Then
                area = CDbl(AreaValue(txtCurArea2.Text))
            End If
            If area > 0 Then
                If sender Is txtXmlArea Then
                    If IsNumeric(txtXmlArea.Text) Then
                        Dim divisor As Double = CDbl(NumberValue(txtXmlArea.Text))
                        If divisor <> 0 Then
                            Dim count As Long = CLng(Math.Floor(area / divisor))
                            TextBox1.Text = count.ToString()
                        End If
                    End If
                ElseIf Not CheckBox1.Checked Then
                    If IsNumeric(TextBox1.Text) Then
                        Dim ratio As Double = area / CDbl(NumberValue(TextBox1.Text))
                        txtXmlArea.Text = ratio.ToString()
                    End If
                End If
            End If
            isUpdating = False
        End If
    End Sub

    Private Sub txtCurArea_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurArea2.TextChanged, txtCurArea1.TextChanged
        Dim box As TextBox = CType(sender, TextBox)
        If Not CheckBox1.Checked AndAlso IsNumeric(box.Text) Then
            If IsNumeric(TextBox1.Text) Then
                isUpdating = True
                Dim ratio As Double = CDbl(NumberValue(box.Text)) / CDbl(NumberValue(TextBox1.Text))
                txtXmlArea.Text = ratio.ToString()
                isUpdating = False
            End If
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        If debugOptions.Count < 1 Then
            MessageBox.Show("")
            Return
        End If
        Dim labelIds As List(Of ObjectId)
        Dim screenRect As System.Windows.Rect
        Dim textHeight As Double
        Dim boundary As Polyline
        Dim bt As BlockTable
        Dim btr As BlockTableRecord
        Dim ext As Extents3d
        Dim i As Integer
        Dim borderId As ObjectId
        Dim border As Polyline
        Dim areaText As MText
        Dim pointResult As PromptPointResult
        Dim pointOptions As PromptPointOptions
        Dim nullId As ObjectId
        EraseObjects(borderList1, nullId)
        borderList1.Clear()
        borderList1 = CollectBorders(Me)
        screenRect = GetScreenRect()
        labelIds = New List(Of ObjectId)()
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Try
                boundary = CType(tr.GetObject(CType(nodeTable.BoundaryId, ObjectId), OpenMode.ForRead), Polyline)
                textHeight = (boundary.GeometricExtents.MaxPoint.Y - boundary.GeometricExtents.MinPoint.Y) / 20.0
                For i = 0 To borderList1.Count - 1
                    borderId = borderList1(i)
                    border = CType(tr.GetObject(borderId, OpenMode.ForRead), Polyline)
                    ext = border.GeometricExtents
                    bt = CType(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
                    btr = CType(tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                    areaText = New MText()
                    areaText.SetDatabaseDefaults()
                    areaText.Location = New Point3d((ext.MaxPoint.X - ext.MinPoint.X) / 2.0 + ext.MinPoint.X, (ext.MaxPoint.Y - ext.MinPoint.Y) / 2.0 + ext.MinPoint.Y, 0.0)
                    areaText.TextHeight = textHeight
                    areaText.Contents = "" & border.Area.ToString("")
                    areaText.Visible = True
                    areaText.Attachment = AttachmentPoint.MiddleCenter
                    btr.AppendEntity(areaText)
                    tr.AddNewlyCreatedDBObject(areaText, True)
                    labelIds.Add(areaText.ObjectId)
                Next
                tr.Commit()
            Catch ex As System.Exception
                labelIds.Clear()
                MessageBox.Show(ex.Message)
            End Try
        End Using
        Using ui As EditorUserInteraction = StartInteraction(Me)
            pointOptions = New PromptPointOptions(CStr(promptPrefix & ""))
            pointOptions.AllowNone = True
            pointOptions.UseDashedLine = False
            pointResult = ed.GetPoint(pointOptions)
        End Using
        EraseObjects(labelIds, nullId)
        Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor.Regen()
        Me.Activate()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim result As Integer
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = doc.Editor
        result = 0
        Using ui As EditorUserInteraction = StartInteraction(Me)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                Dim angleResult As PromptDoubleResult
                Dim angleOptions As PromptAngleOptions = New PromptAngleOptions(CStr("" & promptPrefix))
                angleOptions.AllowNone = True
                angleResult = ed.GetAngle(angleOptions)
                If angleResult.Status = PromptStatus.OK Then
                    Dim angle As Double = angleResult.Value
                    txtAngle2.Text = (angle * 180.0 / Math.PI).ToString()
                End If
            End Using
        End Using
        Me.Activate()
    End Sub

    Private Class MenuQueue
        Inherits EntityJig

        Private points As Point3dCollection = New Point3dCollection()
        Private currentPoint As Point3d

        Public Sub New()
            MyBase.New(New Polyline())
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            pline.SetDatabaseDefaults()
            pline.ColorIndex = 7
            pline.AddVertexAt(0, New Point2d(0.0, 0.0), 0.0, 150.0, 150.0)
        End Sub

        Protected Overrides Function Update() As Boolean
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            Dim vertex As Point2d
            vertex = New Point2d(0.0, 0.0)
            pline.SetPointAt(0, vertex)
            vertex = New Point2d(currentPoint.X, currentPoint.Y)
            pline.SetPointAt(pline.NumberOfVertices - 1, vertex)
            Return True
        End Function

        Public Sub AddVertex()
            Dim index As Integer = points.Add(currentPoint)
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            Dim vertex As Point2d
            vertex = New Point2d(0.0, 0.0)
            pline.AddVertexAt(pline.NumberOfVertices, vertex, 0.0, 150.0, 150.0)
        End Sub

        Public Sub RemoveLastVertex()
            Dim pline As Polyline = CType(Me.Entity, Polyline)
            pline.RemoveVertexAt(points.Count)
        End Sub

        Public Function GetEntity() As Entity
            Return Me.Entity
        End Function

        Protected Overrides Function Sampler(ByVal prompts As JigPrompts) As SamplerStatus
            Dim pointOptions As JigPromptPointOptions = New JigPromptPointOptions()
            pointOptions.UserInputControls = UserInputControls.NoZeroResponseAccepted
            If points.Count = 0 Then
                pointOptions.Message = vbLf & "指定第一个点【起点】:"
            ElseIf points.Count > 0 Then
                pointOptions.BasePoint = points(points.Count - 1)
                pointOptions.UseBasePoint = True
                pointOptions.Message = vbLf & "指定下一个点【下一个点｜端点】:"
            Else
                Return SamplerStatus.Cancel
            End If
            Dim pointResult As PromptPointResult = prompts.AcquirePoint(pointOptions)
            If currentPoint = pointResult.Value Then
                Return SamplerStatus.NoChange
            End If
            If pointResult.Status = PromptStatus.OK Then
                currentPoint = pointResult.Value
                Return SamplerStatus.OK
            End If
            Return SamplerStatus.Cancel
        End Function
    End Class

End Class
