' Collects one point, either as a latitude and longitude with a six-degree zone number or as local
' E and N values, and inserts it into the active drawing. The inserted object's ObjectId is added
' to a group whose name comes from the settings. The constructor reads the settings and seeds the
' next point name from the highest number already in that group. btnInsert_Click then validates
' the input with CheckFormPlkv or CheckFormRect, converts the point, inserts it, and can extend
' one polyline through the inserted points. That polyline's ObjectId is kept in
' SSetOfReportMessage between clicks. It is finished when line mode is switched off before an
' insert or when the form is closed through BtnAboutClose; either way the user chooses open or
' closed and it goes into one of two groups picked by bLineUnion.
Option Strict Off
Option Explicit On
Imports CyroLia
Namespace DaldaTor
''' <summary>
''' The fields below live as long as the dialog, so a polyline started by one insert is extended by
''' later inserts until it is finished.
''' </summary>
Public Class frmInsertPoint

    ''' <summary>
    ''' ObjectId of the polyline being built from inserted points, or ObjectId.Null when there is
    ''' none; each place that finishes the polyline resets it to Null.
    ''' </summary>
    Dim SSetOfReportMessage As Teigha.DatabaseServices.ObjectId = Nothing
    ''' <summary>
    ''' Set to True only by btnInsert_Click when auto-numbering with chkNew ticked; when a polyline
    ''' is finished it selects group cq(25) and colour 1 instead of cq(52) and colour 0, and is then
    ''' reset to False.
    ''' </summary>
    Dim bLineUnion As Boolean
    ''' <summary>
    ''' Last zone text accepted by txtZonePlkv_TextChanged, written back when the user types a value
    ''' outside 1 to 32.
    ''' </summary>
    Dim ReportCount As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        chkNew.Text = c.SolutionStream.BatchBuildCommand(39595)
        ReportCount = ""

        ' The same three texts are compared in cboFormatGeoCoordPlkv_SelectedIndexChanged and
        ' CheckFormPlkv, so they decide whether each coordinate is read from one, two or three
        ' boxes.
        cboFormatGeoCoordPlkv.Items.Add(c.SolutionStream.BatchBuildCommand(8651))
        cboFormatGeoCoordPlkv.Items.Add(c.SolutionStream.BatchBuildCommand(8674))
        cboFormatGeoCoordPlkv.Items.Add(c.SolutionStream.BatchBuildCommand(8699))
        ' Going from no selection to index 0 raises SelectedIndexChanged, which fills and enables
        ' the coordinate boxes for the first format.
        cboFormatGeoCoordPlkv.SelectedIndex = 0

        txtLatPlkv1.Text = c.NetworkToken.ChangeMethod(txtLatPlkv1.Text)
        txtLngPlkv1.Text = c.NetworkToken.ChangeMethod(txtLngPlkv1.Text)


        ' Null means no polyline is in progress, so the first insert with line mode ticked starts
        ' a new one.
        SSetOfReportMessage = Teigha.DatabaseServices.ObjectId.Null

        'Чтение файла настроек
        c.MenuSettings.BatchBuildCommand()
        'Обработка ошибки чтения файла из-за отсутствия файла
        On Error GoTo FormLoad_Description
        Dim PointSNameFromXml As String = c.NetworkToken.cq(0)
        lblPointGr.Text = PointSNameFromXml
        ' PointStartNumb already returns the highest existing number plus one; the Int32 result is
        ' stored back as text.
        Dim PointStartNumbFromXML As String = Convert.ToInt32(PointStartNumb(PointSNameFromXml))
        txtPointName.Text = PointStartNumbFromXML
        txtPointName.Enabled = False
        bLineUnion = False
        Exit Sub
        '----------Обработка ошибки ненайденного файла------------------------------------------
FormLoad_Description:
        txtPointName.Text = CStr(1)
        txtPointName.Enabled = False


    End Sub

    'Обновление последовательности номеров точек
    Public Function PointStartNumb(ByVal bgroupName As String) As String

        ' The next number is found by walking every object in the group, reading from each block
        ' reference the attribute whose tag matches a fixed text, and keeping the largest parsed
        ' value. The result is that maximum plus one: numbers 3, 7 and 5 give "8", and an empty
        ' group gives "1". AttrNumb is not cleared per block, so a block without that tag re-tests
        ' the previous value, which cannot raise the maximum.
        Dim AttrNumb As String = ""
        'Высокие номера будут в конце
        Dim SortHigh As Long = 0
        Dim consubject As List(Of Teigha.DatabaseServices.ObjectId) = FuncForGroup.GetGroupSSet(bgroupName)
        Dim cadDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = cadDoc.Database
        ' The transaction only opens objects for reading; Commit just ends it.
        Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()

            For Each acObjId As Teigha.DatabaseServices.ObjectId In consubject
                Dim acEnt As Teigha.DatabaseServices.Entity = trans.GetObject(acObjId, Teigha.DatabaseServices.OpenMode.ForRead)


                If TypeOf acEnt Is Teigha.DatabaseServices.BlockReference Then
                    Dim acBlkRef As Teigha.DatabaseServices.BlockReference = acEnt
                    Dim acAttColl As Teigha.DatabaseServices.AttributeCollection = acBlkRef.AttributeCollection

                    For Each AttID As Teigha.DatabaseServices.ObjectId In acAttColl
                        Dim acAttRef As Teigha.DatabaseServices.AttributeReference
                        acAttRef = trans.GetObject(AttID, Teigha.DatabaseServices.OpenMode.ForRead)

                        ' Exit For stops at the first matching tag, so a second attribute with the
                        ' same tag is ignored.
                        If acAttRef.Tag = c.SolutionStream.BatchBuildCommand(13891) Then
                            AttrNumb = acAttRef.TextString
                            Exit For
                        End If
                    Next
                    If c.ViewStack.ParseNumber(AttrNumb) > SortHigh Then
                        SortHigh = CType(c.ViewStack.ParseNumber(AttrNumb), Long)
                    End If
                End If
            Next
            ' Adding one happens after the whole group is scanned, so numbers are taken from every
            ' block, not only the last one read.
            Dim AttrNumbStr As String = (SortHigh + 1).ToString

            trans.Commit()
            Return AttrNumbStr
        End Using
    End Function

    Private Sub chkNew_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNew.CheckedChanged
        If chkNew.Checked = True Then
            ' Ticking puts the prefix text in front of the current name, for example turning "12"
            ' into the prefix followed by "12".
            txtPointName.Text = c.SolutionStream.BatchBuildCommand(3104) + txtPointName.Text

        Else
            ' Only the first character is compared with the prefix, but Replace then removes every
            ' occurrence of the prefix anywhere in the name.
            If txtPointName.Text(0) = c.SolutionStream.BatchBuildCommand(3104) Then
                txtPointName.Text = Replace(txtPointName.Text, c.SolutionStream.BatchBuildCommand(3104), "", Compare:=vbBinaryCompare)
            End If
        End If
    End Sub

    'Проверка на автнумерацию
    Private Sub chkPointAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPointAuto.CheckedChanged
        'Проверка на автнумерацию
        If chkPointAuto.Checked Then
            ' While auto-numbering is on, btnInsert_Click writes the next name itself, so the box
            ' is locked against typing.
            txtPointName.Enabled = False


        Else
            txtPointName.Enabled = True
        End If
    End Sub


    '---------------------------------- Блок обновления текста -----------------------------------------------------
    'Переформатирование при вводу точек
    Private Sub txtLocalN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalN.TextChanged
        ' Writing the result back raises TextChanged again. The handlers therefore need
        ' ChangeMethod to return its own output unchanged, so that the second pass ends the loop.
        txtLocalN.Text = c.NetworkToken.ChangeMethod(txtLocalN.Text)
    End Sub

    Private Sub txtLocalE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocalE.TextChanged
        txtLocalE.Text = c.NetworkToken.ChangeMethod(txtLocalE.Text)
    End Sub

    Private Sub txtLatPlkv1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatPlkv1.TextChanged
        txtLatPlkv1.Text = c.NetworkToken.ChangeMethod(txtLatPlkv1.Text)
    End Sub

    Private Sub txtLngPlkv1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLngPlkv1.TextChanged
        txtLngPlkv1.Text = c.NetworkToken.ChangeMethod(txtLngPlkv1.Text)
    End Sub

    Private Sub txtLatPlkv2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatPlkv2.TextChanged
        txtLatPlkv2.Text = c.NetworkToken.ChangeMethod(txtLatPlkv2.Text)
    End Sub

    Private Sub txtLngPlkv2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLngPlkv2.TextChanged
        txtLngPlkv2.Text = c.NetworkToken.ChangeMethod(txtLngPlkv2.Text)
    End Sub

    Private Sub txtLatPlkv3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLatPlkv3.TextChanged
        txtLatPlkv3.Text = c.NetworkToken.ChangeMethod(txtLatPlkv3.Text)
    End Sub

    Private Sub txtLngPlkv3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLngPlkv3.TextChanged
        txtLngPlkv3.Text = c.NetworkToken.ChangeMethod(txtLngPlkv3.Text)
    End Sub
    'Деактивация другого типа ввода
    Private Sub cboFormatGeoCoordPlkv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormatGeoCoordPlkv.SelectedIndexChanged
        ' Each format enables exactly the boxes CheckFormPlkv reads for it. The first format uses
        ' box 1 only, the second boxes 1 and 2, and any other text boxes 1 to 3. Disabled boxes
        ' are emptied, and the last enabled box gets a different default text from the boxes
        ' before it.
        If cboFormatGeoCoordPlkv.Text = c.SolutionStream.BatchBuildCommand(8651) Then
            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = c.SolutionStream.BatchBuildCommand(39017)
            txtLatPlkv2.Enabled = False
            txtLatPlkv2.Text = ""
            txtLatPlkv3.Enabled = False
            txtLatPlkv3.Text = ""
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = c.SolutionStream.BatchBuildCommand(39017)
            txtLngPlkv2.Enabled = False
            txtLngPlkv2.Text = ""
            txtLngPlkv3.Enabled = False
            txtLngPlkv3.Text = ""
        ElseIf cboFormatGeoCoordPlkv.Text = c.SolutionStream.BatchBuildCommand(8674) Then

            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLatPlkv2.Enabled = True
            txtLatPlkv2.Text = c.SolutionStream.BatchBuildCommand(39017)
            txtLatPlkv3.Enabled = False
            txtLatPlkv3.Text = ""
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLngPlkv2.Enabled = True
            txtLngPlkv2.Text = c.SolutionStream.BatchBuildCommand(39017)
            txtLngPlkv3.Enabled = False
            txtLngPlkv3.Text = ""
        Else
            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLatPlkv2.Enabled = True
            txtLatPlkv2.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLatPlkv3.Enabled = True
            txtLatPlkv3.Text = c.SolutionStream.BatchBuildCommand(39017)
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLngPlkv2.Enabled = True
            txtLngPlkv2.Text = c.SolutionStream.BatchBuildCommand(1158)
            txtLngPlkv3.Enabled = True
            txtLngPlkv3.Text = c.SolutionStream.BatchBuildCommand(39017)

        End If

    End Sub

    'Проверка на номер шестиградусной зоны
    Private Sub txtZonePlkv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZonePlkv.TextChanged
        On Error GoTo Zone_Description
        If txtZonePlkv.Text <> "" Then
            ' The zone number comes from ParseNumber and is stored as an Integer; text it cannot
            ' convert raises an error that jumps to Zone_Description.
            Dim uConvert As Integer = CType(c.ViewStack.ParseNumber(txtZonePlkv.Text), Integer)
            ' Only zones 1 to 32 are accepted. Text that fails to parse jumps to the label, which
            ' restores the last accepted text.
            If uConvert <= 32 And uConvert >= 1 Then
                ' Writing the converted number back gives the box its canonical form, so "07"
                ' would show as "7" if it parses to 7.
                txtZonePlkv.Text = CType(uConvert, String)
                ReportCount = txtZonePlkv.Text
            Else
                MessageBox.Show(c.SolutionStream.BatchBuildCommand(33092), c.SolutionStream.BatchBuildCommand(11657), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Restoring the last accepted text raises TextChanged again, this time with a
                ' value that passes the check.
                txtZonePlkv.Text = ReportCount
            End If
        Else
            ' Clearing the box also clears the remembered zone, so a later bad entry restores an
            ' empty box.
            ReportCount = ""
        End If
        Exit Sub

Zone_Description:
        txtZonePlkv.Text = ReportCount
    End Sub

    Private Sub BtnAboutClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAboutClose.Click
        ' An open polyline is finished here in the same way as in btnInsert_Click, so the two
        ' blocks must be changed together.
        If SSetOfReportMessage <> Teigha.DatabaseServices.ObjectId.Null Then
            Dim cadDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Teigha.DatabaseServices.Database = cadDoc.Database
            Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

                ' The ObjectId must refer to a Polyline, as created by UncheckAspect in
                ' btnInsert_Click; it is opened for write so Closed and ColorIndex can be set.
                Dim NewPolylineFromTransaction As Teigha.DatabaseServices.Polyline = trans.GetObject(SSetOfReportMessage, Teigha.DatabaseServices.OpenMode.ForWrite)
                Dim Result As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(40243), c.SolutionStream.BatchBuildCommand(40170), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If Result = DialogResult.Yes Then
                    NewPolylineFromTransaction.Closed = True
                Else
                    NewPolylineFromTransaction.Closed = False
                End If

                'Добавление объекта в массив групп
                Dim GroupNameFromXml As String
                If bLineUnion = True Then
                    GroupNameFromXml = c.NetworkToken.cq(25)
                    NewPolylineFromTransaction.ColorIndex = 1
                Else
                    GroupNameFromXml = c.NetworkToken.cq(52)
                    NewPolylineFromTransaction.ColorIndex = 0
                End If


                Dim SsetOfClosedPolylines As Boolean = FuncForGroup.IsGroup(GroupNameFromXml)


                ' The ObjectId is added to the chosen group before Commit, inside the same
                ' transaction as the colour change.
                FuncForGroup.AddObjsToGrp(GroupNameFromXml, Nothing, SSetOfReportMessage)
                bLineUnion = False

                'Успешная транзакция
                trans.Commit()

            End Using
        End If
        ' The form closes whether or not a polyline was in progress.
        Me.Close()

    End Sub

    'Добавление точки 
    Private Sub btnGetCoordLocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetCoordLocal.Click

        ' The picked point fills the local coordinate boxes: X goes to txtLocalE and Y to
        ' txtLocalN. The form is shown again whether the pick succeeds, is cancelled or fails.
        Dim cadDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = cadDoc.Database
        'Скрытие формы


        On Error GoTo DrawPoint_Description
        ' The EditorUserInteraction returned for this form is disposed at End Using, including on
        ' the early Exit Sub after a successful pick.
        Using act As HostMgd.EditorInput.EditorUserInteraction = c.DeviceEditor.BatchBuildCommand(Me)
            Using Transaction As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
                Dim ptRes As HostMgd.EditorInput.PromptPointResult = cadDoc.Editor.GetPoint(c.SolutionStream.BatchBuildCommand(40302))

                If ptRes.Status = HostMgd.EditorInput.PromptStatus.OK Then
                    Dim PointCad As Teigha.Geometry.Point3d = ptRes.Value
                    txtLocalE.Text = c.BitmapList.BatchBuildCommand(PointCad.X)
                    txtLocalN.Text = c.BitmapList.BatchBuildCommand(PointCad.Y)
                    'Отображение формы
                    Me.Show()
                    ' Leaving here disposes the transaction without Commit; nothing was opened
                    ' through it, so nothing is lost.
                    Exit Sub
                End If
                Transaction.Commit()
            End Using
        End Using
' A cancelled pick falls through to this label, so the form is shown again in that case too.
DrawPoint_Description:
        Me.Show()

    End Sub

    'Добавление точки в мр
    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        'Переменные
        Dim Dx, Dy, H, W As Double
        ' The point is read from the active tab and converted to point_t, then inserted unless
        ' c.BitmapList.BatchBuildCommand returns True. The output labels, the counter and the
        ' group change only when the point is inserted. The call at the end of the handler, the
        ' polyline step and the auto-numbering run either way.
        Dim bUncorr As Boolean
        Dim sprev As String = ""
        Dim handPlkv As String
        Dim SymbolCodeLine As String = ""
        On Error GoTo EnterPoint_Description
        bUncorr = False
        'Проверка наличии параметров в файле настроек
        If c.MenuSettings.BatchBuildCommand() = False Then
            Dim CheckMessageBox As DialogResult
            CheckMessageBox = MessageBox.Show(c.SolutionStream.BatchBuildCommand(10294) & c.MenuSettings.userData & c.SolutionStream.BatchBuildCommand(10339), c.SolutionStream.BatchBuildCommand(10400), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If CheckMessageBox = DialogResult.Yes Then
                HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
            Else
                Exit Sub
            End If

        End If
        If c.MenuSettings.BatchBuildCommand() = False Then
            Exit Sub
        End If
        'Переменные
        Dim nPositions As Integer
        Dim NameCVSVariant As String
        Dim point_t As MyPoint3d
        Dim attr1name As String
        Dim id As String
        Dim SymbolCodeReg As Integer
        Dim ExucLine As String = ""
        Dim Lline(3) As Double
        ' These labels still show the previous insert; they are read before being overwritten so
        ' the polyline can start from the previous point.
        Dim PrevPointName As String = lblPointName.Text
        Dim PrevE As String = LblIns_E.Text
        Dim PrevN As String = LblIns_N.Text
        'Выясняется вид заданных данных
        Select Case mpaInsPntCoord.SelectedTab.Name
            Case c.SolutionStream.BatchBuildCommand(40333)
                ' The arguments are swapped on purpose: CheckFormPlkv returns latitude through its
                ' second parameter and longitude through its first. As a result Dx here holds
                ' latitude and Dy holds longitude, matching LblInsB and LblInsL below.
                CheckFormPlkv(Dy, Dx, bUncorr)
                If bUncorr = True Then
                    'Сообщение об ошибки ввода
                    MessageBox.Show(c.SolutionStream.BatchBuildCommand(33092), c.SolutionStream.BatchBuildCommand(33341), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' A zone that is not an integer raises an error that jumps to
                ' EnterPoint_Description.
                nPositions = CType(txtZonePlkv.Text, Integer)

                ' The latitude, longitude and zone are converted to point_t.x (shown as E) and
                ' point_t.y (shown as N).
                point_t.x = c.NetworkToken.coordTransform.PlkovoToSK42_E(Dx, Dy, nPositions)
                point_t.y = c.NetworkToken.coordTransform.PlkovoToSK42_N(Dx, Dy, nPositions)
                point_t.Z = 0
                ' The symbol code is a fixed text followed by the zone, so zone 7 gives that text
                ' followed by "7".
                SymbolCodeLine = c.SolutionStream.BatchBuildCommand(33388) & CType(nPositions, String)
            Case c.SolutionStream.BatchBuildCommand(38863)
                ' CheckFormRect returns E through its first parameter and N through its second, so
                ' H holds E and W holds N, matching X and Y from btnGetCoordLocal_Click.
                CheckFormRect(H, W, bUncorr)
                If bUncorr = True Then
                    'Сообщение об ошибки ввода
                    MessageBox.Show(c.SolutionStream.BatchBuildCommand(33092), c.SolutionStream.BatchBuildCommand(33341), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' For local input Dx and Dy stay 0, so the latitude and longitude passed to the
                ' insert and shown in the labels are zero values.
                point_t.x = H
                point_t.y = W
                point_t.Z = 0
                SymbolCodeLine = c.NetworkToken.cq(4)
        End Select

        NameCVSVariant = c.NetworkToken.cq(0)

        FuncForGroup.IsGroup(NameCVSVariant)

        handPlkv = txtPointName.Text

        'Разложение в переменные конфигурационный ini-файл
        attr1name = c.NetworkToken.cq(1).ToString
        c.AssemblyQueue.BatchBuildCommand(attr1name)
        id = c.NetworkToken.cq(12).ToString
        c.AssemblyQueue.BatchBuildCommand(id)
        SymbolCodeReg = CType(c.NetworkToken.cq(49).ToString, Integer)
        c.DatabaseQueue.BatchBuildCommand(True)
        ' The new object is inserted only when this call returns False; in that case ExucLine is
        ' passed by reference along with the point and group name.
        If c.BitmapList.BatchBuildCommand(point_t, NameCVSVariant, ExucLine) = False Then
            handPlkv = txtPointName.Text

            Dim CoordinatSet As Teigha.DatabaseServices.ObjectId = c.DatabaseQueue.BatchBuildCommand(point_t, id, SymbolCodeReg, handPlkv, point_t.x.ToString, point_t.y.ToString, "", "", SymbolCodeLine, c.NetworkToken.ci.DegToMinSec(Dx, 1).ToString, c.NetworkToken.ci.DegToMinSec(Dy, 1), "", "", c.SolutionStream.BatchBuildCommand(1158), "", "", "")
            lblPointName.Text = handPlkv
            LblInsB.Text = c.NetworkToken.ci.DegToMinSec(Dx, 1)
            LblInsL.Text = c.NetworkToken.ci.DegToMinSec(Dy, 1)
            LblIns_E.Text = point_t.x
            LblIns_N.Text = point_t.y
            ' nPositions is 0 for local input, and 0 equals Nothing for an Integer, so the zone
            ' label is set to sprev, which is empty.
            LblIns_Zona.Text = (If(nPositions = Nothing, sprev,
            CType(nPositions, String)))
            ' The counter label must hold integer text; anything else raises an error handled at
            ' EnterPoint_Description.
            lblReportCount.Text = CType(Convert.ToInt32(lblReportCount.Text) + 1, String)

            FuncForGroup.AddObjsToGrp(NameCVSVariant, Nothing, CoordinatSet)
        End If

        ' The call gets a span of 10 units each way around the point, in the order N+10, N-10,
        ' E+10, E-10.
        c.DeviceEditor.BatchBuildCommand(point_t.y + 10, point_t.y - 10, point_t.x + 10, point_t.x - 10)

        Dim cadDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = cadDoc.Database

        ' A non-empty lblPointName means a point has already been inserted in this dialog session.
        ' PrevE and PrevN hold the point inserted before this call, read before the labels were
        ' updated, so a new polyline starts at the previous point.
        If PrevPointName <> "" And chkLinePoint.Checked = True Then
            Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
                ' With no polyline in progress, a new one is created through the previous point
                ' and this one. Its ObjectId is kept so that later inserts extend it.
                If SSetOfReportMessage = Teigha.DatabaseServices.ObjectId.Null Then
                    Lline(0) = Convert.ToDouble(PrevE)
                    Lline(1) = Convert.ToDouble(PrevN)
                    Lline(2) = point_t.x
                    Lline(3) = point_t.y

                    Dim Pointes As New List(Of MyPoint3d)

                    Dim pointt As MyPoint3d
                    pointt.x = Convert.ToDouble(PrevE)
                    pointt.y = Convert.ToDouble(PrevN)
                    Pointes.Add(pointt)

                    pointt = New MyPoint3d
                    pointt.x = point_t.x
                    pointt.y = point_t.y
                    Pointes.Add(pointt)

                    SSetOfReportMessage = c.MenuSettings.UncheckAspect(Pointes, "", 0, False)
                Else
                    Dim NewPolyline As Teigha.DatabaseServices.Polyline
                    NewPolyline = trans.GetObject(SSetOfReportMessage, Teigha.DatabaseServices.OpenMode.ForWrite)
                    ' Later points are appended at index NumberOfVertices, so they always go at
                    ' the end; bulge 0 and widths 0 make each new segment straight.
                    NewPolyline.AddVertexAt(NewPolyline.NumberOfVertices, New Teigha.Geometry.Point2d(point_t.x, point_t.y), 0, 0, 0)
                End If
                trans.Commit()
            End Using
        End If

        ' Unticking line mode finishes the polyline on the next insert, which is handled the same
        ' way as in BtnAboutClose_Click.
        If chkLinePoint.Checked = False And SSetOfReportMessage <> Teigha.DatabaseServices.ObjectId.Null Then

            If SSetOfReportMessage <> Teigha.DatabaseServices.ObjectId.Null Then
                Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction
                    Dim MessageLine As Teigha.DatabaseServices.Polyline = trans.GetObject(SSetOfReportMessage, Teigha.DatabaseServices.OpenMode.ForWrite)

                    Dim Result As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(40243), c.SolutionStream.BatchBuildCommand(40170), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If Result = DialogResult.Yes Then
                        MessageLine.Closed = True
                    Else
                        MessageLine.Closed = False
                    End If

                    'Добавление объекта в массив групп
                    Dim GroupNameFromXml As String

                    If bLineUnion = True Then
                        GroupNameFromXml = c.NetworkToken.cq(25)
                        MessageLine.ColorIndex = 1
                    Else
                        GroupNameFromXml = c.NetworkToken.cq(52)
                        MessageLine.ColorIndex = 0
                    End If
                    FuncForGroup.IsGroup(GroupNameFromXml)
                    FuncForGroup.AddObjsToGrp(GroupNameFromXml, Nothing, MessageLine.ObjectId)
                    bLineUnion = False

                    'Успешная транзакция
                    trans.Commit()
                End Using
            End If
            ' Resetting to Null means that the next insert with line mode ticked starts a new
            ' polyline from the previous point.
            SSetOfReportMessage = Teigha.DatabaseServices.ObjectId.Null
        End If
        'Добавление номера точки к последовательности
        On Error GoTo Numbering_Description
        If chkPointAuto.Checked = True Then
            ' The prefix is stripped before the name is parsed as a number and increased by one,
            ' so "12" becomes "13". A non-numeric name raises an error and jumps to
            ' Numbering_Description, which leaves the number unchanged without a message.
            handPlkv = CStr(CType(Replace(handPlkv, c.SolutionStream.BatchBuildCommand(3104), "", Compare:=vbBinaryCompare), Double) + 1)

            ' With chkNew ticked, the prefix is added back and bLineUnion is set, so the next
            ' polyline to be finished goes to the cq(25) group with colour 1.
            If chkNew.Checked = True Then
                bLineUnion = True
                handPlkv = c.SolutionStream.BatchBuildCommand(3104) + handPlkv
            End If
            txtPointName.Text = handPlkv

        End If

        c.NetworkToken.BatchBuildForm()
        Exit Sub
Numbering_Description:
        Exit Sub

' Any runtime error in this handler lands here and is shown to the user. Work done before the
' error, such as an inserted block, is kept.
EnterPoint_Description:
        ' Err.Description is shown with the form caption as the title.
        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        '----------Обработка ошибки ненайденного файла------------------------------------------
        Exit Sub

    End Sub

    Public Sub Zoom(ByVal pMin As Teigha.Geometry.Point3d, ByVal pMax As Teigha.Geometry.Point3d, ByVal pCenter As Teigha.Geometry.Point3d, ByVal dFactor As Double)
        ' The view is fitted to a box from pMin to pMax, given in world coordinates, or is centred
        ' on pCenter when pCenter is not the origin. When pMin and pMax are both the default
        ' point, the drawing extents are used instead. A dFactor of 0 leaves the view size
        ' unchanged, and any other value scales the new width and height by it.
        Dim cadDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Teigha.DatabaseServices.Database = cadDoc.Database
        ' The current viewport number is read from a system variable; a value of 1 selects the
        ' paper-space extents below.
        Dim nCurVport As Integer = Convert.ToInt32(HostMgd.ApplicationServices.Application.GetSystemVariable(c.SolutionStream.BatchBuildCommand(40350)))

        'Границы чертежа, если точки не заданы
        If db.TileMode = True Then
            If pMin.Equals(New Teigha.Geometry.Point3d()) And pMax.Equals(New Teigha.Geometry.Point3d()) Then
                pMin = db.Extmin
                pMax = db.Extmax
            End If
        ElseIf nCurVport = 1 Then
            If pMin.Equals(New Teigha.Geometry.Point3d()) And pMax.Equals(New Teigha.Geometry.Point3d()) Then
                pMin = db.Pextmin
                pMax = db.Pextmax
            End If
        Else
            If pMin.Equals(New Teigha.Geometry.Point3d()) And pMax.Equals(New Teigha.Geometry.Point3d()) Then
                pMin = db.Extmin
                pMax = db.Extmax
            End If
        End If

        Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            Using ViewRec As Teigha.DatabaseServices.ViewTableRecord = cadDoc.Editor.GetCurrentView()
                Dim ViewExtents As Teigha.DatabaseServices.Extents3d
                Dim WorldToView As Teigha.Geometry.Matrix3d

                ' The matrix maps view coordinates to world coordinates using the view direction,
                ' target and twist; it is inverted at 529 to map the world box into the view.
                WorldToView = Teigha.Geometry.Matrix3d.PlaneToWorld(ViewRec.ViewDirection)
                WorldToView = Teigha.Geometry.Matrix3d.Displacement(ViewRec.Target - Teigha.Geometry.Point3d.Origin) * WorldToView
                WorldToView = Teigha.Geometry.Matrix3d.Rotation(-ViewRec.ViewTwist, ViewRec.ViewDirection, ViewRec.Target) * WorldToView

                If pCenter.DistanceTo(Teigha.Geometry.Point3d.Origin) <> 0 Then
                    ' The box is rebuilt at the current view size around pCenter, so the view
                    ' keeps its size and only moves.
                    pMin = New Teigha.Geometry.Point3d(pCenter.X - ViewRec.Width / 2, pCenter.Y - ViewRec.Height / 2, 0)
                    pMax = New Teigha.Geometry.Point3d(ViewRec.Width / 2 + pCenter.X, ViewRec.Height / 2 + pCenter.Y, 0)
                End If

                ' A temporary Line gives an Extents3d with ordered minimum and maximum corners
                ' whatever order pMin and pMax come in; it is never added to the database and is
                ' disposed here.
                Using BoundLine As Teigha.DatabaseServices.Line = New Teigha.DatabaseServices.Line(pMin, pMax)
                    ViewExtents = New Teigha.DatabaseServices.Extents3d(BoundLine.GeometricExtents.MinPoint, BoundLine.GeometricExtents.MaxPoint)
                End Using

                Dim ViewRatio As Double = ViewRec.Width / ViewRec.Height

                WorldToView = WorldToView.Inverse()
                ViewExtents.TransformBy(WorldToView)

                Dim NewWidth As Double
                Dim NewHeight As Double
                Dim NewCenter As Teigha.Geometry.Point2d

                If pCenter.DistanceTo(Teigha.Geometry.Point3d.Origin) <> 0 Then
                    NewWidth = ViewRec.Width
                    NewHeight = ViewRec.Height
                    If dFactor = 0 Then
                        ' pCenter is moved into view coordinates only when dFactor is 0; otherwise
                        ' it is used as given.
                        pCenter = pCenter.TransformBy(WorldToView)
                    End If
                    NewCenter = New Teigha.Geometry.Point2d(pCenter.X, pCenter.Y)
                Else
                    NewWidth = ViewExtents.MaxPoint.X - ViewExtents.MinPoint.X
                    NewHeight = ViewExtents.MaxPoint.Y - ViewExtents.MinPoint.Y
                    NewCenter = New Teigha.Geometry.Point2d((ViewExtents.MaxPoint.X + ViewExtents.MinPoint.X) * 0.5, (ViewExtents.MaxPoint.Y + ViewExtents.MinPoint.Y) * 0.5)
                End If

                ' The height is raised so that the box keeps the view's width-to-height ratio. For
                ' example, with a ratio of 2, a width of 100 and a height of 30, 100 is more than
                ' 60, so the height becomes 50. A box that is taller than the ratio allows is left
                ' as it is.
                If NewWidth > NewHeight * ViewRatio Then
                    NewHeight = NewWidth / ViewRatio
                End If

                If dFactor <> 0 Then
                    ViewRec.Height = NewHeight * dFactor
                    ViewRec.Width = NewWidth * dFactor
                End If

                ViewRec.CenterPoint = NewCenter
                cadDoc.Editor.SetCurrentView(ViewRec)
            End Using
            trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Latitude is returned through Dy and longitude through Dx, in decimal degrees; bUncorr is set
    ''' when a box does not parse or a value is out of range. Minutes and seconds must be below 60,
    ''' latitude at most 90 and longitude at most 180. Each parse has its own error label, so a
    ''' failure moves the focus to the box that caused it.
    ''' </summary>
    Sub CheckFormPlkv(ByRef Dx As Double, ByRef Dy As Double, ByRef bUncorr As Boolean)
        Dim iGrad, iLon, dMin, dLat, iSek, iSekLat As Double
        If cboFormatGeoCoordPlkv.Text = c.SolutionStream.BatchBuildCommand(8651) Then
            On Error GoTo L0
            Dy = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLatPlkv1.Text))
            On Error GoTo L1
            Dx = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLngPlkv1.Text))
            If Dy > 90 Then
                bUncorr = True
            End If
            If Dx > 180 Then
                bUncorr = True
            End If

        ElseIf cboFormatGeoCoordPlkv.Text = c.SolutionStream.BatchBuildCommand(8674) Then

            On Error GoTo L0
            ' In the second format the degree boxes are read with Convert.ToInt32 on the raw text,
            ' so they must hold whole numbers; text such as "55.5" jumps to L0 or L1.
            iGrad = Convert.ToInt32(txtLatPlkv1.Text)
            On Error GoTo L1
            iLon = Convert.ToInt32(txtLngPlkv1.Text)
            On Error GoTo L2
            dMin = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLatPlkv2.Text))
            On Error GoTo L3
            dLat = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLngPlkv2.Text))

            ' Whole degrees plus decimal minutes: 55 and 30.5 give 55 + 30.5/60 = 55.5083.
            Dy = iGrad + dMin / 60
            Dx = iLon + dLat / 60
            If dMin >= 60 Then
                bUncorr = True
            End If
            If dLat >= 60 Then
                bUncorr = True
            End If
            If Dy > 90 Then
                bUncorr = True
            End If
            If Dx > 180 Then
                bUncorr = True
            End If
        Else

            On Error GoTo L0
            iGrad = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLatPlkv1.Text))
            On Error GoTo L1
            iLon = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLngPlkv1.Text))
            On Error GoTo L2
            dMin = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLatPlkv2.Text))
            On Error GoTo L3
            dLat = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLngPlkv2.Text))
            On Error GoTo L4
            iSek = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLatPlkv3.Text))
            On Error GoTo L5
            iSekLat = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLngPlkv3.Text))

            ' Degrees, minutes and seconds: 55, 30 and 36 give 55 + 0.5 + 0.01 = 55.51.
            Dy = iGrad + dMin / 60 + iSek / 3600
            Dx = iLon + dLat / 60 + iSekLat / 3600
            If iSek >= 60 Then
                bUncorr = True
            End If
            If iSekLat >= 60 Then
                bUncorr = True
            End If
            If dMin >= 60 Then
                bUncorr = True
            End If
            If dLat >= 60 Then
                bUncorr = True
            End If
            If Dy > 90 Then
                bUncorr = True
            End If
            If Dx > 180 Then
                bUncorr = True
            End If
        End If

        If Convert.ToInt32(txtZonePlkv.Text) = 0 Then
            bUncorr = True
        End If

        ' Zone n covers longitudes (n-1)*6 to n*6, both ends included, so zone 7 covers 36 to 42;
        ' Dx is the longitude here.
        Dim StartRange As Integer = (Convert.ToInt32(txtZonePlkv.Text) - 1) * 6
        Dim EndRange As Integer = Convert.ToInt32(txtZonePlkv.Text) * 6
        If StartRange <= Dx And Dx <= EndRange Then
            'погашаем сообщение
        Else
            ' A longitude outside the zone is not rejected outright: the user is asked, and only
            ' an answer other than Yes marks the input invalid.
            Dim result1 As Integer = MessageBox.Show(c.SolutionStream.BatchBuildCommand(40363) & txtZonePlkv.Text & c.MenuSettings.userData & c.SolutionStream.BatchBuildCommand(40418) & StartRange & "°" & c.SolutionStream.BatchBuildCommand(40469) & EndRange & "°" & c.SolutionStream.BatchBuildCommand(40484) & c.MenuSettings.userData & c.SolutionStream.BatchBuildCommand(40493), c.SolutionStream.BatchBuildCommand(40170), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result1 <> DialogResult.Yes Then
                bUncorr = True
                Exit Sub
            End If
        End If
        Exit Sub
' Labels L0 to L5 follow the order in which the boxes are parsed; each one focuses the box that
' failed and marks the input invalid.
L0:
        txtLatPlkv1.Focus()
        bUncorr = True
        Exit Sub
L1:
        txtLngPlkv1.Focus()
        bUncorr = True
        Exit Sub
L2:
        txtLatPlkv2.Focus()
        bUncorr = True
        Exit Sub
L3:
        txtLngPlkv2.Focus()
        bUncorr = True
        Exit Sub
L4:
        txtLatPlkv3.Focus()
        bUncorr = True
        Exit Sub
L5:
        txtLngPlkv3.Focus()
        bUncorr = True
    End Sub

    ''' <summary>
    ''' dE receives E and dN receives N, each passed through ChangeMethod before parsing. bUncorr is
    ''' only ever set to True here, so the caller must clear it first.
    ''' </summary>
    Private Sub CheckFormRect(ByRef dE As Double, ByRef dN As Double, ByRef bUncorr As Boolean)
        'Обработка ошибки на буквы
        Try
            dN = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLocalN.Text))
            dE = Convert.ToDouble(c.NetworkToken.ChangeMethod(txtLocalE.Text))
        Catch ex As Exception
            bUncorr = True
        End Try

    End Sub

End Class
End Namespace
