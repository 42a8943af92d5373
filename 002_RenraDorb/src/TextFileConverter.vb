' Implements a Windows Forms dialog that draws a grid of labelled cells over an area picked in the
' active drawing. The user chooses a drawing scale in the combo box and a zone in a text box. On
' OK, IncreasePartition checks for a required exporter, validates the grid interval, takes two
' corner picks, turns them into grid bounds and counts columns and rows. After the user confirms,
' it walks every cell and hands each cell's longitude/latitude to DisableProject, which projects
' the point into the zone and creates a labelled cell. Progress and cancellation go through
' mdlProgress after each cell.
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Partial Public Class TextFileConverter
    Inherits System.Windows.Forms.Form

    Dim X_Scale As String = ""

    Public Sub New()
        InitializeComponent()

        X_Scale = ""

        ' Each entry needs a matching Case in GetCADScale; any text without one falls back to
        ' 1000.
        Dim actId100 As Integer = cboGridScaleDrw.Items.Add("1:100")
        Dim actId200 As Integer = cboGridScaleDrw.Items.Add("1:200")
        Dim actId500 As Integer = cboGridScaleDrw.Items.Add("1:500")
        Dim actId1000 As Integer = cboGridScaleDrw.Items.Add("1:1000")
        Dim actId1100 As Integer = cboGridScaleDrw.Items.Add("1:1100")
        Dim actId1200 As Integer = cboGridScaleDrw.Items.Add("1:1200")
        Dim actId2000 As Integer = cboGridScaleDrw.Items.Add("1:2000")
        Dim actId5000 As Integer = cboGridScaleDrw.Items.Add("1:5000")
        Dim actId8000 As Integer = cboGridScaleDrw.Items.Add("1:8000")
        Dim actId10000 As Integer = cboGridScaleDrw.Items.Add("1:10000")
        Dim actId24000 As Integer = cboGridScaleDrw.Items.Add("1:24000")
        Dim actId25000 As Integer = cboGridScaleDrw.Items.Add("1:25000")
        Dim actId50000 As Integer = cboGridScaleDrw.Items.Add("1:50000")
        ' The default is 1:1000, which is also GetCADScale's fallback, so it gives a text factor
        ' of 1.
        cboGridScaleDrw.Text = "1:1000"

        ' Editing the zone box routes to the DisableProject overload that takes event arguments,
        ' not the five-argument one below.
        AddHandler txtGridZone42.TextChanged, AddressOf DisableProject
    End Sub

    ''' <summary>
    ''' Maps a "1:N" string to N as a Double through an exact string match, so "1:500" gives 500.
    ''' </summary>
    Public Function GetCADScale(ByVal str As String) As Double

        Select Case str
            Case "1:100"
                GetCADScale = 100
            Case "1:200"
                GetCADScale = 200
            Case "1:500"
                GetCADScale = 500
            Case "1:1000"
                GetCADScale = 1000
            Case "1:1100"
                GetCADScale = 1100
            Case "1:1200"
                GetCADScale = 1200
            Case "1:2000"
                GetCADScale = 2000
            Case "1:5000"
                GetCADScale = 5000
            Case "1:8000"
                GetCADScale = 8000
            Case "1:10000"
                GetCADScale = 10000
            Case "1:24000"
                GetCADScale = 24000
            Case "1:25000"
                GetCADScale = 25000
            Case "1:50000"
                GetCADScale = 50000
            ' Any unlisted or blank string is treated as 1:1000.
            Case Else
                GetCADScale = 1000

        End Select
    End Function

    ''' <summary>
    ''' Closes the dialog without drawing anything.
    ''' </summary>
    Private Sub FindBookmark(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub IncreasePartition(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGridOK.Click
        Dim bErr As Boolean
        Dim x, y, dCellX, dCellY, x2, y2, dTextScale, dLngInt, dLatInt As Double
        Dim lCol, lRow, lDone, lIndex, lTotal, lCols, lRows As Long
        Dim pt1 As Point3d
        Dim pt2 As Object
        Dim strLayer As String
        Dim result As System.Windows.Forms.DialogResult
        Dim strScale As String
        Dim doc As Document
        Dim db As Teigha.DatabaseServices.Database
        Dim ppr1, ppr2 As PromptPointResult
        Dim strTextStyle As String

        ' Every Exit Sub below also leaves this Using block and keeps the form open; only a fully
        ' drawn grid reaches Me.Close.
        Using ui As EditorUserInteraction = DriveLayout.StartUserInteraction(Me)

            'check if the bitmap handler is installed
            If Not (IsBitmapExporterInstalled()) Then
                result = System.Windows.Forms.MessageBox.Show("This function needs " & gAppTitle & " to be installed. Do you want to install it now?", "Warning", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    Using installDialog As New XmlFileDictionary()
                        Dim dlgResult As System.Windows.Forms.DialogResult = installDialog.ShowDialog()
                    End Using
                Else
                    Exit Sub
                End If
            End If

            ' Checked again because the install dialog may end without installing, and no drawing
            ' happens without the exporter.
            If Not (IsBitmapExporterInstalled()) Then Exit Sub

            strScale = cboGridScaleDrw.Text
            ' For example, 1:500 gives 1000 / 500 = 2, and 1:2000 gives 0.5.
            dTextScale = 1000 / GetCADScale(strScale)

            ' The intervals are validated before any picking. If bErr comes back True, focus moves
            ' to the latitude box and the dialog stays open.
            DisableProject(dLngInt, dLatInt, bErr)
            If bErr Then
                Dim bFocus As Boolean = txtGridLat1.Focus()
                Dim errResult As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show("The grid interval is not valid.", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Me.Activate()
                Exit Sub
            End If

            strLayer = CStr(gLayerNames(1))
            Dim bLayer As Boolean = CreateLayer(strLayer, True)

            doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database
            ppr1 = doc.Editor.GetPoint("Pick a corner of the grid area: ")
            If ppr1.Status <> PromptStatus.OK Then Exit Sub
            pt1 = ppr1.Value
            ppr2 = doc.Editor.GetCorner("Pick a corner of the grid area: ", pt1)
            If ppr2.Status <> PromptStatus.OK Then Exit Sub
            pt2 = ppr2.Value

            ' Selectors 1 to 4 return the bounds x, y, x2 and y2 derived from both picks and the
            ' intervals. Cells are laid out stepping from x toward x2 and from y toward y2.
            x = CDbl(DisableProject(pt1, pt2, dLngInt, dLatInt, 1))
            y = CDbl(DisableProject(pt1, pt2, dLngInt, dLatInt, 2))
            x2 = CDbl(DisableProject(pt1, pt2, dLngInt, dLatInt, 3))
            y2 = CDbl(DisableProject(pt1, pt2, dLngInt, dLatInt, 4))

            ' For example, a span x - x2 of 0.32 with a 0.1 interval gives 3.2 + 0.5, which CLng
            ' turns into 4 columns.
            lCols = CLng((x - x2) / dLngInt + 0.5)
            lRows = CLng((y - y2) / dLatInt + 0.5)
            ' A negative product becomes 0, so the prompt never shows a negative count.
            lTotal = If(lCols * lRows > 0, lCols * lRows, 0)
            lIndex = 0

            result = System.Windows.Forms.MessageBox.Show(gAppTitle & " will create " & lTotal & " grid cells. Do you want to continue?", "Create Grid", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
            If result = System.Windows.Forms.DialogResult.Yes Then
                ' Even after Yes, an empty grid ends here without creating the text style.
                If lTotal = 0 Then Exit Sub

                strTextStyle = CStr(gLayerNames(2))
                Dim bStyle As Boolean = CreateTextStyle(strTextStyle)

                ' The run stops if a cancel flag is already set before the progress display opens.
                If mdlProgress.bCancel = True Then Exit Sub

                mdlProgress.ShowProgress("Creating grid...", 0, lTotal)

                ' lIndex runs from 1 up to lCols*lRows in row order. With lCols = 3, index 1 gives
                ' column 1, row 0. Index 3 gives 3 Mod 3 = 0, so column 3, and row 3 \ 3 - 1 = 0.
                ' Index 4 gives column 1, row 1.
                Do While lIndex < lCols * lRows
                    lIndex = lIndex + 1
                    lCol = lIndex Mod lCols
                    If lCol = 0 Then
                        lCol = lCols
                    End If
                    lRow = lIndex \ lCols
                    If lCol = lCols Then
                        lRow = lRow - 1
                    End If

                    ' The column is 1-based and the row is 0-based, so the first cell sits exactly
                    ' at (x, y).
                    dCellX = x - (lCol - 1) * dLngInt
                    dCellY = y - lRow * dLatInt

                    ' Passes the cell's X value as the longitude and its Y value as the latitude,
                    ' with the text factor, layer name and text style name.
                    DisableProject(dCellX, dCellY, dTextScale, strLayer, strTextStyle)

                    lDone = lDone + 1
                    mdlProgress.UpdateProgress("Creating grid...", 0, lTotal, lDone)
                    ' A cancel during the loop ends the run with the cells drawn so far left in
                    ' place.
                    If mdlProgress.bCancel = True Then Exit Sub
                Loop

                mdlProgress.CloseProgress()
            Else
                Exit Sub
            End If

        End Using

        Me.Close()

    End Sub

    ''' <summary>
    ''' Projects one cell corner into the zone's X/Y and creates a grid cell labelled with the zone
    ''' and the formatted coordinates.
    ''' </summary>
    Private Sub DisableProject(ByVal baselinePT As Double, ByVal bottomTLY As Double, ByVal angle As Double, ByVal drwName As String, ByVal drwID As String)

        Dim spaceScale As Integer
        Dim ed As Double() = New Double(2) {}
        ' CInt throws if the zone box text is not numeric, so the zone must be a whole number.
        spaceScale = CInt(txtGridZone42.Text)

        ' Both projections take latitude first and longitude second, together with the zone.
        ed(0) = cadUtils.LatLongToPrjX(bottomTLY, baselinePT, spaceScale)
        ed(1) = cadUtils.LatLongToPrjY(bottomTLY, baselinePT, spaceScale)
        ed(2) = 0

        Dim strLat As String
        Dim strZone As String = "Zone " & CStr(spaceScale)
        ' The same longitude is formatted two ways, with modes 1 and 2, for two separate labels.
        Dim strLng1 As String = coordFormatter.FormatAngle(baselinePT, 1)
        Dim strLng2 As String = coordFormatter.FormatAngle(baselinePT, 2)
        strLat = coordFormatter.FormatAngle(bottomTLY, 1)

        Dim cellPT As GridPoint
        cellPT.X = ed(0)
        cellPT.Y = ed(1)
        ' The value passed on is 5 times the text factor, so a scale of 1:500 (factor 2) gives 10.
        ' The Z value in ed(2) is never passed on.
        Dim cellID As ObjectId = CreateGridCell(drwName, cellPT, drwID, 5 * angle, strLng1, strLng2, strLat, strZone, 0)

    End Sub


    ''' <summary>
    ''' This handler is empty, and a new scale is read only when OK is pressed.
    ''' </summary>
    Private Sub DisconnectStream(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
    End Sub
End Class
