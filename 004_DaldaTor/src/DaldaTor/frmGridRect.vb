' Lays a rectangular grid of points into the active drawing. The scale combo sets a default cell
' size through ScaleProjection, at 100 divided by the factor. The cell box is kept to a whole
' number, and its last accepted text is held in strCMDdef. On OK the user picks two corners, and
' ProjectXY orders them and snaps them to the cell size. The handler then counts columns and rows,
' asks for confirmation, and walks every cell, calling PointSampling once per point while it
' reports progress and checks for a user exit.
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

Imports Microsoft.VisualBasic

Imports CyroLia.c


Namespace DaldaTor
Public Class frmGridRect
    ''' <summary>
    ''' Last cell-size text that passed validation. It is restored when new input is rejected and is
    ''' empty while the box is empty.
    ''' </summary>
    Dim strCMDdef As String
    Sub New()
        strCMDdef = ""
        Call InitializeComponent()
        strCMDdef = ""
        Dim it1 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_100000)
        Dim it2 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_50000)
        Dim it3 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_20000)
        Me.cboGridScaleDrw.Items.Add(LanguageSet.c_10000)
        Dim it5 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_5000)
        Dim it6 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_2000)
        Me.cboGridScaleDrw.Items.Add(LanguageSet.c_1000)
        Me.cboGridScaleDrw.Items.Add(LanguageSet.c_500)
        Dim it7 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_250)
        Dim it8 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_200)
        Dim it9 As Integer = Me.cboGridScaleDrw.Items.Add(LanguageSet.c_100)
        Me.cboGridScaleDrw.Items.Add(LanguageSet.c_50)

        ' Setting SelectedItem raises SelectedIndexChanged, which fills the cell box from the
        ' scale. The next line then overwrites that value, so the form opens with c_largest after
        ' it has passed through the TextChanged validation.
        Me.cboGridScaleDrw.SelectedItem = LanguageSet.c_10000
        Me.txtGridCell.Text = LanguageSet.c_largest

    End Sub
    ''' <summary>
    ''' Keeps the cell size a whole number in 1..1000000. Writing Text here re-enters this handler;
    ''' the second pass sees an integer and accepts it. Math.Round rounds halves to even, so 2.5
    ''' becomes 2. Any runtime error jumps to label 1, warns and restores the last accepted text.
    ''' </summary>
    Private Sub txtGridCell_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGridCell.TextChanged
        On Error GoTo 1
        If Not Me.txtGridCell.Text = "" Then
            Dim itCellSize As Integer = Math.Round(ViewStack.ParseNumber(Me.txtGridCell.Text))
            If itCellSize <= 1000000 And itCellSize >= 1 Then
                Me.txtGridCell.Text = itCellSize
                strCMDdef = Me.txtGridCell.Text
            Else
                MessageBox.Show(LanguageSet.c_error, LanguageSet.c_warning, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.txtGridCell.Text = strCMDdef
            End If
        Else
            strCMDdef = ""
        End If
        Exit Sub
1:
        MessageBox.Show(LanguageSet.c_error, LanguageSet.c_warning, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Me.txtGridCell.Text = strCMDdef
    End Sub

    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
        Dim strScale As String = Me.cboGridScaleDrw.Text
        ' The cell size is 100 divided by the scale factor: the c_10000 entry gives 100, c_50000
        ' gives 20 and c_1000 gives 1000. Writing Text runs the TextChanged validation, which
        ' rounds and range-checks the result.
        Me.txtGridCell.Text = 100 / Me.ScaleProjection(strScale)
    End Sub
    ''' <summary>
    ''' Maps the text of a scale entry to a factor. Text that matches no case falls to Case Else and
    ''' behaves like the c_10000 entry, with factor 1.
    ''' </summary>
    Private Function ScaleProjection(ByVal strScale As String) As Double
        Select Case strScale
            Case LanguageSet.c_100000
                ScaleProjection = 10
            Case LanguageSet.c_50000
                ScaleProjection = 5
            Case LanguageSet.c_20000
                ScaleProjection = 2
            Case LanguageSet.c_10000
                ScaleProjection = 1
            Case LanguageSet.c_5000
                ScaleProjection = 0.5
            Case LanguageSet.c_2000
                ScaleProjection = 0.2
            Case LanguageSet.c_1000
                ScaleProjection = 0.1
            Case LanguageSet.c_500
                ScaleProjection = 0.04
            Case LanguageSet.c_250
                ScaleProjection = 0.02
            Case LanguageSet.c_200
                ScaleProjection = 0.01
            Case LanguageSet.c_100
                ScaleProjection = 0.005
            Case LanguageSet.c_50
                ScaleProjection = 0.002
            Case LanguageSet.c_25
                ScaleProjection = 0.001
            Case Else
                ScaleProjection = 1
        End Select
    End Function

    Private Sub BtnGridClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub
    Private Sub btnGridOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridOK.Click
        Dim i As Long
        Dim MegenGitter As Long
        Dim KlIx As Long
        Dim KlIy As Long
        Dim lngCount As Long

        Dim strLayer0 As String
        Dim strLayer1 As String
        Dim punt As Teigha.Geometry.Point3d
        Dim punt2 As Teigha.Geometry.Point3d

        Dim Xp As Double
        Dim Yp As Double
        Dim Xs As Double
        Dim Ys As Double
        Dim XMax As Double
        Dim YMax As Double
        Dim hz As Long
        Dim vt As Long

        Dim doubleGridFactor As Double

        ' The whole command runs inside this Using block, so the interaction object is disposed on
        ' every Exit Sub path as well as at the end.
        Using acadUserInteraction As HostMgd.EditorInput.EditorUserInteraction = DeviceEditor.BatchBuildCommand(Me)
            ' The settings must be ready before drawing. On Yes the parameter dialog is shown
            ' modally and the check is repeated on the next If, so closing that dialog without
            ' completing the settings still aborts.
            If MenuSettings.BatchBuildCommand() = False Then
                Select Case MessageBox.Show(LanguageSet.c_runProjectSetting_1 & MenuSettings.userData & LanguageSet.c_runProjectSetting_2, LanguageSet.c_information, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    Case Windows.Forms.DialogResult.Yes
                        HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
                    Case Else
                        Exit Sub
                End Select
            End If
            If Not MenuSettings.BatchBuildCommand() Then Exit Sub
            Dim thisDWG As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim ThisDb As Database = thisDWG.Database

            Dim punto As PromptPointResult = thisDWG.Editor.GetPoint(LanguageSet.c_pointRefer)
            If punto.Status <> PromptStatus.OK Then Exit Sub
            punt = punto.Value

            ' GetCorner rubber-bands from the first pick. Cancelling either prompt leaves without
            ' creating anything.
            punto = thisDWG.Editor.GetCorner(LanguageSet.c_pointRefer, punt)
            If punto.Status <> PromptStatus.OK Then Exit Sub
            punt2 = punto.Value

            Dim strCMD As String = Me.cboGridScaleDrw.Text
            ' Inverse of the scale factor, handed to PointSampling for each point. For example,
            ' factor 0.1 gives 10.
            doubleGridFactor = 1 / Me.ScaleProjection(strCMD)
            Dim longGridScale As Long
            ' The TextChanged handler keeps the box integral, but an empty box still fails here
            ' and stops the command.
            If Not Long.TryParse(Me.txtGridCell.Text, longGridScale) Then
                MessageBox.Show(LanguageSet.c_error, LanguageSet.c_warning, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Xp = Me.ProjectXY(punt, punt2, longGridScale, 1)
            Yp = Me.ProjectXY(punt, punt2, longGridScale, 2)
            Xs = Me.ProjectXY(punt, punt2, longGridScale, 3)
            Ys = Me.ProjectXY(punt, punt2, longGridScale, 4)

            ' The snapped extents differ by whole cells, so the counts are exact and include both
            ' edges. Corners (1234, 560) and (1050, 980) with cell 100 give X 1000..1200 and Y
            ' 500..900. That makes vt = 3 columns and hz = 5 rows, so 15 points.
            vt = (Xp - Xs) / longGridScale + 1
            hz = (Yp - Ys) / longGridScale + 1

            MegenGitter = vt * hz

            i = 0

            strLayer0 = NetworkToken.m_NameList(32).ToString
            Dim blnLayer0 As Boolean = DatabaseQueue.BuildCrossBlock(strLayer0, True)
            ' The total point count is shown for confirmation, and any answer but Yes leaves
            ' without creating points.
            Select Case MessageBox.Show(LanguageSet.c_processProject_1 & MenuSettings.userData & LanguageSet.c_processProject_2 & MegenGitter & LanguageSet.c_processpointno, LanguageSet.c_cogoNumber, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                Case Windows.Forms.DialogResult.Yes

                    strLayer1 = NetworkToken.m_NameList(31).ToString
                    Dim blnLayer1 As Boolean = AssemblyQueue.BatchBuildCommand(strLayer1)

                    If ConnectionDictionary.UserExited = True Then Exit Sub
                    ' Progress opens with MegenGitter as the total and advances by lngCount after
                    ' each point. UserExited is checked before the loop and after every point, so
                    ' the user can stop partway.
                    Call ConnectionDictionary.BatchBuildCommand(LanguageSet.c_createline, 0, MegenGitter)

                    Do While i < vt * hz
                        i = i + 1
                        ' Turns the 1-based index into a 1-based column KlIx and a 0-based row
                        ' KlIy, filling one row at a time. With vt = 3, i = 3 gives column 3, row
                        ' 0, because i \ vt is 1 and is pulled back. i = 4 gives column 1, row 1.
                        KlIx = i Mod vt

                        If KlIx = 0 Then KlIx = vt
                        KlIy = i \ vt
                        If KlIx = vt Then KlIy = KlIy - 1

                        ' Points start at the snapped top-right corner, step left along X, then
                        ' move down one row in Y. In the example above, i = 4 lands on (1200,
                        ' 800).
                        XMax = Xp - (KlIx - 1) * longGridScale
                        YMax = Yp - KlIy * longGridScale
                        Call Me.PointSampling(XMax, YMax, doubleGridFactor, strLayer0, strLayer1)
                        lngCount = lngCount + 1
                        Call ConnectionDictionary.BatchBuildCommand(LanguageSet.c_createline, 0, MegenGitter, lngCount)
                        If ConnectionDictionary.UserExited = True Then Exit Sub

                    Loop
                Case Else
                    Exit Sub
            End Select

            ConnectionDictionary.BatchBuildCommand()
            Me.Close()


        End Using

    End Sub

    ''' <summary>
    ''' Orders the two corners into min and max whatever the pick direction, then snaps down to the
    ''' cell size; intIndex 1..4 returns XMax, YMax, XMin, YMin. Corners that share an X or a Y
    ''' match the branches that test with >=.
    ''' </summary>
    Private Function ProjectXY(ByVal ptFirst As Object, ByVal ptSecond As Object, ByVal lngGridSize As Long, ByVal intIndex As Integer) As Object
        ProjectXY = 0
        Dim XMax, XMin, YMax, YMin As Double
        If ptFirst(0) >= ptSecond(0) And ptFirst(1) >= ptSecond(1) Then
            XMax = ptFirst(0)
            YMax = ptFirst(1)
            XMin = ptSecond(0)
            YMin = ptSecond(1)

        ElseIf ptFirst(0) < ptSecond(0) And ptFirst(1) >= ptSecond(1) Then
            XMax = ptSecond(0)
            YMax = ptFirst(1)
            XMin = ptFirst(0)
            YMin = ptSecond(1)
        ElseIf ptFirst(0) >= ptSecond(0) And ptFirst(1) < ptSecond(1) Then
            XMax = ptFirst(0)
            YMax = ptSecond(1)
            XMin = ptSecond(0)
            YMin = ptFirst(1)
        ElseIf ptFirst(0) < ptSecond(0) And ptFirst(1) < ptSecond(1) Then
            XMax = ptSecond(0)
            YMax = ptSecond(1)
            XMin = ptFirst(0)
            YMin = ptFirst(1)
        End If


        Select Case intIndex
            Case 1
                ' Math.Round uses banker's rounding, so 1250.5 becomes 1250. VB Mod keeps the sign
                ' of the dividend, so 1234 becomes 1200 while -150 becomes -100, not -200.
                ProjectXY = Math.Round(XMax, 0) - Math.Round(XMax, 0) Mod lngGridSize
            Case 2
                ProjectXY = Math.Round(YMax, 0) - Math.Round(YMax, 0) Mod lngGridSize
            Case 3
                ProjectXY = Math.Round(XMin, 0) - Math.Round(XMin, 0) Mod lngGridSize
            Case 4
                ProjectXY = Math.Round(YMin, 0) - Math.Round(YMin, 0) Mod lngGridSize
        End Select

    End Function
    ''' <summary>
    ''' Creates one point at (doubleDW, pointlist), passing strLayer0 and strLayer1 through. The
    ''' same coordinates also go in as text, the name comes from name list entry 4, and longPImgX
    ''' carries the grid factor from btnGridOK_Click.
    ''' </summary>
    Private Sub PointSampling(ByVal doubleDW As Double, ByVal pointlist As Double, ByVal longPImgX As Double, ByVal strLayer0 As String, ByVal strLayer1 As String)
        Dim dblPoint(0 To 2) As Double

        dblPoint(0) = doubleDW
        dblPoint(1) = pointlist
        dblPoint(2) = 0

        Dim StrPntName As String = NetworkToken.m_NameList(4).ToString
        Dim ObjectId1 As ObjectId = DatabaseQueue.BatchBuildCommand(strLayer0, New MyPoint3d With {.x = dblPoint(0), .y = dblPoint(1)}, strLayer1, 0, CStr(doubleDW), CStr(pointlist), StrPntName, longPImgX)

    End Sub
End Class
End Namespace
