' Takes a grid step in degrees, minutes and seconds, a zone number from 1 to 32 and a drawing
' scale, then asks for a rectangle in the active drawing and walks every grid node inside it. The
' OK handler runs the whole flow in order. It checks the user folder connection, reads the step
' with ReadGridStep and prepares the block. It then gets both corners, turns them into
' step-aligned geographic bounds with GetGridCorner, and passes each node to PrintSheet while
' reporting progress. The zone text is read again by GetGridCorner and PrintSheet, so it must hold
' an integer by the time OK is pressed.
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha
Imports Teigha.Colors
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Namespace DaldaTor
Public Class frmGridGeo
    ''' <summary>
    ''' Last zone text that passed validation, used to restore the field after bad input; empty when
    ''' the field was cleared.
    ''' </summary>
    Dim TempText As String = ""

    Public Sub New()
        InitializeComponent()

        TempText = ""
        ' Each label here must match a Case in ScaleToFactor exactly, or the scale silently falls
        ' back to 1.
        cboGridScaleDrw.Items.Add("1 : 10")
        cboGridScaleDrw.Items.Add("1 : 5")
        cboGridScaleDrw.Items.Add("1 : 2")
        cboGridScaleDrw.Items.Add("1 : 1")
        cboGridScaleDrw.Items.Add("1 : 0.5")
        cboGridScaleDrw.Items.Add("1 : 0.2")
        cboGridScaleDrw.Items.Add("1 : 0.1")
        cboGridScaleDrw.Items.Add("1 : 0.04")
        cboGridScaleDrw.Items.Add("1 : 0.02")
        cboGridScaleDrw.Items.Add("1 : 0.01")
        cboGridScaleDrw.Items.Add("1 : 0.005")
        cboGridScaleDrw.Items.Add("1 : 0.002")
        cboGridScaleDrw.Items.Add("1 : 0.001")

        cboGridScaleDrw.SelectedItem = "1 : 1"
    End Sub

    ''' <summary>
    ''' Setting Text inside this handler raises TextChanged again; the second pass sees the
    ''' normalised integer, for example "07" becoming "7", and accepts it unchanged.
    ''' </summary>
    Private Sub txtGridZone42_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGridZone42.TextChanged
        On Error GoTo met01
        If txtGridZone42.Text <> "" Then
            Dim i As Integer
            i = CInt(ViewStack.ParseNumber(txtGridZone42.Text))
            ' The range check comes after CInt, so a value that rounds into 1..32 is accepted in
            ' its rounded form.
            If i <= 32 And i >= 1 Then
                txtGridZone42.Text = i
                TempText = txtGridZone42.Text
            Else
                System.Windows.Forms.MessageBox.Show("Неверно введены данные", "Ошибка ввода", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                txtGridZone42.Text = TempText
            End If
        Else
            ' Clearing the field also clears the restore value, so a later bad entry reverts to an
            ' empty box.
            TempText = ""
        End If
        Exit Sub
' A parse failure ends here and restores the last accepted value.
met01:
        txtGridZone42.Text = TempText
    End Sub

    Private Sub BtnGridClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGridClose.Click
        Close()
    End Sub

    Private Sub btnGridOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridOK.Click

        Using ClassUserInteraction As EditorUserInteraction = DeviceEditor.BatchBuildCommand(Me)
            Dim answer As System.Windows.Forms.DialogResult
            ' When the folder is not connected, the user may open frmParameter; the check is
            ' repeated below because that dialog may still leave it unconnected.
            If MenuSettings.BatchBuildCommand = False Then
                answer = MessageBox.Show("Каталог " & MenuSettings.userData & " не подключен." & vbCrLf & "Хотите подключить?", "Подключение папки", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
                If answer = System.Windows.Forms.DialogResult.Yes Then
                    Dim modalResult As System.Windows.Forms.DialogResult = Application.ShowModalDialog(New frmParameter)
                Else
                    Exit Sub
                End If
            End If
            If MenuSettings.BatchBuildCommand = False Then Exit Sub
            Dim scaleText As String = cboGridScaleDrw.Text
            ' The factor is inverted, so "1 : 0.5" gives factor 0.5 and drawScale 2, while "1 :
            ' 10" gives 0.1.
            Dim drawScale As Double = 1 / ScaleToFactor(scaleText)
            Dim stepLng As Double
            Dim stepLat As Double
            Dim cancelParam As Boolean
            ' cancelParam starts False here because ReadGridStep only ever sets it to True.
            ReadGridStep(stepLng, stepLat, cancelParam)
            If cancelParam = True Then
                txtGridLat1.Focus()
                MessageBox.Show("Неверно введены данные", "Внимание!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Me.Show()
                Exit Sub
            End If
            Dim blockName As String = NetworkToken.settingsValues(35).ToString
            DatabaseQueue.BuildFourAttributeCrossBlock(blockName, True)
            Dim acDoc As Document = Application.DocumentManager.MdiActiveDocument
            Dim acCurDb As Database = acDoc.Database

            Dim StartPoint As Point3d
            Dim firstCornerResult As PromptPointResult = acDoc.Editor.GetPoint("Укажите первый угол: ")
            If firstCornerResult.Status <> PromptStatus.OK Then Exit Sub
            StartPoint = firstCornerResult.Value
            Dim secondCornerResult As PromptPointResult = acDoc.Editor.GetCorner("Укажите первый угол: ", StartPoint)
            If secondCornerResult.Status <> PromptStatus.OK Then Exit Sub
            Dim secondCorner As Object = secondCornerResult.Value
            ' All four bounds come from the same two picked points; each call redoes the corner
            ' sorting and transforms and returns just one rounded value.
            Dim lngMax As Double = GetGridCorner(StartPoint, secondCorner, stepLng, stepLat, 1)
            Dim latMax As Double = GetGridCorner(StartPoint, secondCorner, stepLng, stepLat, 2)
            Dim lngMin As Double = GetGridCorner(StartPoint, secondCorner, stepLng, stepLat, 3)
            Dim latMin As Double = GetGridCorner(StartPoint, secondCorner, stepLng, stepLat, 4)
            ' The node count includes both ends; for lngMax 38, lngMin 37 and step 0.25, (1 /
            ' 0.25) + 1 gives 5 columns.
            Dim countX As Long = CLng((lngMax - lngMin) / stepLng + 1)
            Dim countY As Long = CLng((latMax - latMin) / stepLat + 1)
            ' A non-positive product, for example when a bound came back as 0 after a transform
            ' error, is shown as 0 sheets, and nothing is printed.
            Dim sheetCount As Long = If(countX * countY > 0, countX * countY, 0)
            Dim currentSheet As Long = 0
            answer = MessageBox.Show("Размер области печати: " & MenuSettings.userData & vbCrLf & "Всего: " & sheetCount & " листов " & vbCrLf & "Начать печать?", "Каркас", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)

            If answer = System.Windows.Forms.DialogResult.Yes Then
                If sheetCount = 0 Then Exit Sub

                ' The layer name from settings goes both to AssemblyQueue and to every PrintSheet
                ' call.
                Dim dwgTempLy As String = NetworkToken.settingsValues(34).ToString
                Dim LayerStatus As Boolean = AssemblyQueue.BatchBuildCommand(dwgTempLy)
                If ConnectionDictionary.UserExited = True Then Exit Sub
                ConnectionDictionary.BatchBuildCommand("Печать листов", 0, sheetCount)
                Dim printedSheets As Long = 0
                ' Sheets are numbered from 1 row by row, starting at the lngMax, latMax corner and
                ' stepping toward smaller values.
                Do Until currentSheet >= countX * countY
                    currentSheet = currentSheet + 1
                    ' With countX = 3, sheet 3 gives column 3 and row 0 (3 \ 3 = 1, minus 1), and
                    ' sheet 4 gives column 1 and row 1.
                    Dim whereIamX As Long = currentSheet Mod countX
                    If whereIamX = 0 Then whereIamX = countX
                    Dim whereIamY As Long = currentSheet \ countX
                    If whereIamX = countX Then whereIamY -= 1
                    Dim sheetLng As Double = lngMax - ((whereIamX - 1) * (stepLng))
                    Dim sheetLat As Double = latMax - whereIamY * (stepLat)
                    PrintSheet(sheetLng, sheetLat, drawScale, blockName, dwgTempLy)
                    printedSheets = printedSheets + 1
                    ConnectionDictionary.BatchBuildCommand("Печать листов", 0, sheetCount, printedSheets)
                    ' Cancelling in the progress display leaves the handler at once, so the
                    ' closing progress call and Close are skipped.
                    If ConnectionDictionary.UserExited = True Then
                        Exit Sub
                    End If
                Loop
                ' The call without arguments comes only after every sheet has been placed.
                ConnectionDictionary.BatchBuildCommand()
            Else
                Exit Sub
            End If

        End Using
        ' Close is reached only after a full run; every earlier Exit Sub leaves the form open,
        ' though the Using block still disposes its object.
        Close()
    End Sub

    ''' <summary>
    ''' Converts one geographic node into plane coordinates of the chosen zone and hands it, with
    ''' its text labels and the drawing scale, to DatabaseQueue for the given block and layer.
    ''' </summary>
    Private Sub PrintSheet(ByVal lng As Double, ByVal lat As Double, ByVal drawScale As Double, ByVal blockName As String, ByVal layerName As String)
        Dim coordSK42(2) As Double
        Dim iCoorSK42 As Integer
        iCoorSK42 = CInt(txtGridZone42.Text)
        ' The transforms take latitude first, then longitude; E becomes the point's X and N its Y.
        coordSK42(0) = (NetworkToken.coordTransform.PlkovoToSK42_E(lat, lng, iCoorSK42))
        coordSK42(1) = (NetworkToken.coordTransform.PlkovoToSK42_N(lat, lng, iCoorSK42))
        coordSK42(2) = 0

        Dim zoneText = "Система Gauss Kruger (6 градусная зона), " & CInt(iCoorSK42)
        Dim longstring1 As String = NetworkToken.latitude.DegToMinSec(lng, 3)
        Dim longstring2 As String = NetworkToken.latitude.DegToMinSec(lng, 4)
        Dim latshortstring As String = NetworkToken.latitude.DegToMinSec(lat, 1)

        Dim sheetBlock = blockName

        Dim sheetPoint As New MyPoint3d
        With sheetPoint
            .x = coordSK42(0)
            .y = coordSK42(1)
        End With
        DatabaseQueue.BatchBuildCommand(sheetBlock, sheetPoint, layerName, 0, longstring1, longstring2, latshortstring, zoneText, drawScale)

    End Sub


    ''' <summary>
    ''' Returns one step-aligned bound of the picked rectangle: part 1 gives max longitude, 2 max
    ''' latitude, 3 min longitude and 4 min latitude. Any other part gives 0.
    ''' </summary>
    Private Function GetGridCorner(ByRef firstCorner As Object, ByRef secondCorner As Object, ByRef stepLng As Double, ByRef stepLat As Double, ByRef part As Integer)
        Dim lngMax As Double
        Dim latMax As Double
        Dim lngMin As Double
        Dim latMin As Double

        ' Points with equal X or equal Y match the branches that test with >=. A transform
        ' error returns 0.
        GetGridCorner = 0
        On Error GoTo L0
        Dim zoneText = txtGridZone42.Text
        ' Each branch mixes coordinates from both points so that the max corner uses the larger X
        ' and larger Y, and the min corner the smaller of each. For first (100, 200) and second
        ' (300, 50), the max corner is (300, 200) and the min corner is (100, 50).
        If firstCorner(0) >= secondCorner(0) And firstCorner(1) >= secondCorner(1) Then
            ' Index 1 (Y) goes before index 0 (X) in every transform call.
            lngMax = NetworkToken.coordTransform.SK42toPlkovo_lng(firstCorner(1), firstCorner(0), CInt(zoneText))
            latMax = NetworkToken.coordTransform.SK42toPlkovo_lat(firstCorner(1), firstCorner(0), CInt(zoneText))

            lngMin = NetworkToken.coordTransform.SK42toPlkovo_lng(secondCorner(1), secondCorner(0), CInt(zoneText))
            latMin = NetworkToken.coordTransform.SK42toPlkovo_lat(secondCorner(1), secondCorner(0), CInt(zoneText))

        Else
            If firstCorner(0) < secondCorner(0) And firstCorner(1) >= secondCorner(1) Then
                lngMax = NetworkToken.coordTransform.SK42toPlkovo_lng(firstCorner(1), secondCorner(0), CInt(zoneText))
                latMax = NetworkToken.coordTransform.SK42toPlkovo_lat(firstCorner(1), secondCorner(0), CInt(zoneText))

                lngMin = NetworkToken.coordTransform.SK42toPlkovo_lng(secondCorner(1), firstCorner(0), CInt(zoneText))
                latMin = NetworkToken.coordTransform.SK42toPlkovo_lat(secondCorner(1), firstCorner(0), CInt(zoneText))

            Else
                If firstCorner(0) >= secondCorner(0) And firstCorner(1) < secondCorner(1) Then
                    lngMax = NetworkToken.coordTransform.SK42toPlkovo_lng(secondCorner(1), firstCorner(0), CInt(zoneText))
                    latMax = NetworkToken.coordTransform.SK42toPlkovo_lat(secondCorner(1), firstCorner(0), CInt(zoneText))

                    lngMin = NetworkToken.coordTransform.SK42toPlkovo_lng(firstCorner(1), secondCorner(0), CInt(zoneText))
                    latMin = NetworkToken.coordTransform.SK42toPlkovo_lat(firstCorner(1), secondCorner(0), CInt(zoneText))

                Else
                    If firstCorner(0) < secondCorner(0) And firstCorner(1) < secondCorner(1) Then
                        lngMax = NetworkToken.coordTransform.SK42toPlkovo_lng(secondCorner(1), secondCorner(0), CInt(zoneText))
                        latMax = NetworkToken.coordTransform.SK42toPlkovo_lat(secondCorner(1), secondCorner(0), CInt(zoneText))

                        lngMin = NetworkToken.coordTransform.SK42toPlkovo_lng(firstCorner(1), firstCorner(0), CInt(zoneText))
                        latMin = NetworkToken.coordTransform.SK42toPlkovo_lat(firstCorner(1), firstCorner(0), CInt(zoneText))

                    End If
                End If
            End If
        End If
        Select Case part
            Case 1
                ' The bound snaps to the nearest whole multiple of the step: 37.62 with step 0.25
                ' gives Round(150.48) = 150, so 37.5. Math.Round sends exact halves to the even
                ' integer.
                Return stepLng * (Math.Round(lngMax / stepLng, 0))
            Case 2
                Return stepLat * (Math.Round(latMax / stepLat, 0))
            Case 3
                Return stepLng * (Math.Round(lngMin / stepLng, 0))
            Case 4
                Return stepLat * (Math.Round(latMin / stepLat, 0))
            Case Else
                Return GetGridCorner
        End Select
L0:
    End Function

    ''' <summary>
    ''' Turns a scale label into its numeric factor; text typed into the combo that matches no label
    ''' gives 1.
    ''' </summary>
    Public Function ScaleToFactor(ByVal sScale As String) As Double
        Select Case sScale
            Case "1 : 10"
                Return 10
            Case "1 : 5"
                Return 5
            Case "1 : 2"
                Return 2
            Case "1 : 1"
                Return 1
            Case "1 : 0.5"
                Return 0.5
            Case "1 : 0.2"
                Return 0.2
            Case "1 : 0.1"
                Return 0.1
            Case "1 : 0.04"
                Return 0.04
            Case "1 : 0.02"
                Return 0.02
            Case "1 : 0.01"
                Return 0.01
            Case "1 : 0.005"
                Return 0.005
            Case "1 : 0.002"
                Return 0.002
            Case "1 : 0.001"
                Return 0.001
            Case Else
                Return 1
        End Select
    End Function
    ''' <summary>
    ''' Combines degree, minute and second fields into two decimal-degree steps. Any conversion
    ''' failure focuses the offending box and sets hasError; hasError is never reset to False.
    ''' </summary>
    Private Sub ReadGridStep(ByRef stepLng As Double, ByRef stepLat As Double, ByRef hasError As Boolean)
        On Error GoTo EDIT1
        Dim lngDeg As Double
        Dim lngMin As Double
        Dim lngSec As Double

        ' Degrees and minutes go through Convert.ToInt32, so a fractional entry such as "1.5"
        ' throws and is reported, while seconds accept fractions.
        Dim latDeg As Double = Convert.ToInt32(txtGridLat1.Text)
        ' Each statement re-arms On Error first, so the handler that runs focuses exactly the
        ' field that failed to convert.
        On Error GoTo EDIT2 : lngDeg = Convert.ToInt32(txtGridLng1.Text)
        On Error GoTo EDIT3 : Dim latMin As Double = Convert.ToInt32(txtGridLat2.Text)
        On Error GoTo EDIT4 : lngMin = Convert.ToInt32(txtGridLng2.Text)
        On Error GoTo EDIT5 : Dim latSec As Double = Convert.ToDouble(txtGridLat3.Text)
        On Error GoTo EDIT6 : lngSec = Convert.ToDouble(txtGridLng3.Text)

        ' For example, 0° 15' 0" gives 0 + 15/60 + 0 = 0.25 degrees.
        stepLat = latDeg + (latMin / 60) + (latSec / 3600)
        stepLng = lngDeg + (lngMin / 60) + (lngSec / 3600)

        ' Minutes or seconds of 60 or more are rejected even though the sum above would still be
        ' computed.
        If latSec >= 60 Then hasError = True
        If lngSec >= 60 Then hasError = True
        If latMin >= 60 Then hasError = True
        If lngMin >= 60 Then hasError = True

        ' A zero step is rejected here; if it passed, the grid count and rounding in the OK
        ' handler would divide by zero.
        If stepLat > 90 Or stepLat = 0 Then hasError = True
        If stepLng > 180 Or stepLng = 0 Then hasError = True

        ' Only emptiness is checked here, because the zone field's own handler already limits it
        ' to 1..32.
        If txtGridZone42.Text = "" Then hasError = True

        Exit Sub
EDIT1:
        txtGridLat1.Focus()
        hasError = True
        Exit Sub
EDIT2:
        txtGridLng1.Focus()
        hasError = True
        Exit Sub
EDIT3:
        txtGridLat2.Focus()
        hasError = True
        Exit Sub
EDIT4:
        txtGridLng2.Focus()
        hasError = True
        Exit Sub
EDIT5:
        txtGridLat3.Focus()
        hasError = True
        Exit Sub
EDIT6:
        txtGridLng3.Focus()
        hasError = True
    End Sub

    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
    End Sub

End Class
End Namespace
