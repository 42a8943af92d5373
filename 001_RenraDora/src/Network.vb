' Places a rectangular grid of labelled blocks in the active AutoCAD drawing, driven from a
' dialog. The constructor fills the scale list. The OK handler checks the licence, turns the
' chosen scale into a text factor and validates the step and zone inputs. It then asks for two
' corner points, works out how many columns and rows fit between them and, once the user confirms
' the count, inserts one block per grid node through InsertGridText. Each block gets a scale, an
' angle and coordinate strings computed from its own position and the zone typed in the form.
Option Explicit On

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Partial Public Class Network
    Private strTemp As String = ""

    Public Sub New()
        InitializeComponent()
        strTemp = ""
        ' The thirteen labels use the odd keys 05 to 29, and UpdateFunction reads each label's
        ' number from the next even key, so a new entry needs both keys and a matching Case there.
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP05"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP07"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP09"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP11"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP13"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP15"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP17"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP19"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP21"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP23"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP25"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP27"))
        cboGridScaleDrw.Items.Add(GetLocalizeReference("MSGBMP29"))
        ' The default label is MSGBMP11, so an untouched combo resolves to the number stored under
        ' MSGBMP12.
        cboGridScaleDrw.Text = GetLocalizeReference("MSGBMP11")
        ' Editing the zone box calls an UpdateFunction overload that takes the event's sender and
        ' arguments; the String overload below is a different one.
        AddHandler txtGridZone42.TextChanged, AddressOf UpdateFunction
    End Sub

    Private Sub BtnGridClose_Click(ByVal o As System.Object, ByVal x As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub
    Private Sub btnGridOK_Click(ByVal o As System.Object, ByVal x As System.EventArgs) Handles btnGridOK.Click
        Dim blnError As Boolean
        Dim dblMaxX As Double
        Dim dblMaxY As Double
        Dim dblX As Double
        Dim dblY As Double
        Dim dblMinX As Double
        Dim dblMinY As Double
        Dim dblTextScale As Double
        Dim dblStepX As Double
        Dim dblStepY As Double
        Dim lngCol As Long
        Dim lngRow As Long
        Dim lngDone As Long
        Dim i As Long
        Dim lngTotal As Long
        Dim lngCols As Long
        Dim lngRows As Long
        Dim ptFirst As Point3d
        Dim ptSecond As Object
        Dim strBlock As String
        Dim ed As EditorUserInteraction = GetUserInteraction(Me)
        Try

            Dim Response As DialogResult
            Dim strScale As String

            ' When the licence check fails the licence dialog is offered, and USERRC is asked
            ' again below, so the run goes on only if that dialog made the check pass.
            If USERRC() = False Then
                Response = MessageBox.Show(GetLocalizeReference("MSGUSERRCKEY") & strSeparator & GetLocalizeReference("MSGUSERRCDESC"), GetLocalizeReference("MSGUSERRCTXT1"), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                If Response = DialogResult.OK Then
                    Dim dlgLicense As DialogResult = (New mainLic).ShowDialog()
                Else
                    Exit Sub
                End If
            End If

            If USERRC() = False Then Exit Sub

            strScale = cboGridScaleDrw.Text

            ' Example: a label that UpdateFunction does not recognise gives 0.3, so the factor
            ' becomes 255 / 0.3 = 850.
            dblTextScale = 255 / UpdateFunction(strScale)

            ' The run stops if blnError is True after this call; dblStepX and dblStepY are used
            ' below as the grid spacing in X and Y.
            UpdateFunction(dblStepX, dblStepY, blnError)

            If blnError Then
                txtGridLat1.Focus()
                MessageBox.Show(GetLocalizeReference("MSGGRIDERR"), GetLocalizeReference("MSGTITLE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaves without Me.Close, so the form stays open for the user to correct the
                ' entry.
                Me.Show()
                Exit Sub
            End If

            Try
                ' This only checks that CInt accepts the text; InsertGridText converts it again
                ' for every block.
                Dim intZoneCheck As Integer = CInt(txtGridZone42.Text)
            Catch exZone As System.Exception
                txtGridZone42.Focus()
                MessageBox.Show(GetLocalizeReference("MSGGRIDERR"), GetLocalizeReference("MSGTITLE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' GridFiles(0) holds the block name and GridFiles(1) the layer name, and the block is
            ' imported before any point is picked.
            strBlock = CStr(GridFiles(0))

            Dim blnImported As Boolean = ImportBlock(strBlock, False)

            Dim curDoc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = curDoc.Database

            Dim resP As PromptPointResult
            Dim ptSetStartRs As PromptPointResult

            resP = curDoc.Editor.GetPoint("Module File name Bottom left")
            If resP.Status <> PromptStatus.OK Then Exit Sub
            ptFirst = resP.Value

            ' GetCorner draws a rubber-band box from the first point. Cancelling either prompt
            ' leaves the Sub before anything is inserted, with the form still open.
            ptSetStartRs = curDoc.Editor.GetCorner("Module File name Bottom left", ptFirst)
            If ptSetStartRs.Status <> PromptStatus.OK Then Exit Sub
            ptSecond = ptSetStartRs.Value

            ' Selectors 1 to 4 return, in that order, the maximum X, maximum Y, minimum X and
            ' minimum Y of the picked box.
            dblMaxX = CDbl(UpdateFunction(ptFirst, ptSecond, dblStepX, dblStepY, 1))
            dblMaxY = CDbl(UpdateFunction(ptFirst, ptSecond, dblStepX, dblStepY, 2))
            dblMinX = CDbl(UpdateFunction(ptFirst, ptSecond, dblStepX, dblStepY, 3))
            dblMinY = CDbl(UpdateFunction(ptFirst, ptSecond, dblStepX, dblStepY, 4))

            ' The +1 counts both edges. Example: X from 0 to 1000 with a step of 250 gives 1000 /
            ' 250 + 1 = 5 columns. CLng rounds a fractional count to the nearest whole number,
            ' with ties going to the even one.
            lngCols = CLng((dblMaxX - dblMinX) / dblStepX + 1)
            lngRows = CLng((dblMaxY - dblMinY) / dblStepY + 1)

            ' A negative product is shown as 0 and treated as 0, and a zero total leaves right
            ' after the confirmation.
            lngTotal = If(lngCols * lngRows > 0, lngCols * lngRows, 0)
            i = 0

            Response = MessageBox.Show(GetLocalizeReference("MSGGRIDNUM1") & strSeparator & GetLocalizeReference("MSGGRIDNUM2") & lngTotal & GetLocalizeReference("MSGGRIDNUM3"), "GRID TEXT", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If Response = DialogResult.Yes Then
                If lngTotal = 0 Then
                    Exit Sub
                End If

                Dim strLayer As String

                strLayer = CStr(GridFiles(1))

                Dim blnLayer As Boolean = CreateLayer(strLayer)

                ' The flag is tested before the progress bar appears, so a cancel that is already
                ' set stops the run before any block is inserted.
                If ProgressCancel = True Then
                    Exit Sub
                End If

                ShowProgress("Layer Plate", 0, lngTotal)

                While i < lngCols * lngRows
                    i = i + 1
                    ' Turns the 1-based counter i into a 1-based column and a 0-based row, in
                    ' row-major order. Example with 5 columns: i = 5 gives Mod 0, so column 5 and
                    ' row 5 \ 5 - 1 = 0; i = 6 gives column 1 and row 1.
                    lngCol = i Mod lngCols

                    If lngCol = 0 Then
                        lngCol = lngCols
                    End If

                    lngRow = i \ lngCols

                    If lngCol = lngCols Then
                        lngRow = lngRow - 1
                    End If

                    ' Column 1 sits at the maximum X and row 0 at the maximum Y. Filling therefore
                    ' starts at the top-right corner, runs leftwards along a row and then steps
                    ' down to the next one.
                    dblX = dblMaxX - (lngCol - 1) * dblStepX
                    dblY = dblMaxY - lngRow * dblStepY

                    InsertGridText(dblX, dblY, dblTextScale, strBlock, strLayer)

                    lngDone = lngDone + 1

                    ShowProgress("Layer Plate", 0, lngTotal, lngDone)

                    ' Cancelling closes the progress and leaves without Me.Close. The Finally block
                    ' still disposes ed.
                    If ProgressCancel = True Then
                        CloseProgress()
                        Exit Sub
                    End If
                End While

                CloseProgress()

            Else
                Exit Sub
            End If

        Finally
            If Not (ed Is Nothing) Then
                ed.Dispose()
            End If
        End Try

        ' Reached only after the whole grid has been inserted; every earlier exit leaves the form
        ' open.
        Me.Close()

    End Sub
    Private Sub InsertGridText(ByVal dblX As Double, ByVal dblY As Double, ByVal dblTextScale As Double, ByVal strBlock As String, ByVal strLayer As String)

        Dim intZone As Integer
        Dim TemArray(6) As Double

        ' The zone is parsed again for every block. It was checked as a whole number before the
        ' run started.
        intZone = CInt(txtGridZone42.Text)

        ' Both helpers take Y before X, followed by the zone, so each block's scale and rotation
        ' depend on its own position.
        TemArray(1) = fn.SetImageScale(dblY, dblX, intZone)
        TemArray(0) = fn.ShowZone(dblY, dblX, intZone)
        TemArray(2) = 180.0#

        Dim strNorth As String
        Dim strZone As String = GetLocalizeReference("MSGZONE") & intZone

        ' The easting is formatted twice, with second arguments 2 and 5, and the northing once
        ' with 4; InsertBlock receives these strings after the layer name and 0, followed by the
        ' zone label.
        Dim strEast1 As String = fmt.FormatCoordinate(dblX, 2)
        Dim strEast2 As String = fmt.FormatCoordinate(dblX, 5)
        strNorth = fmt.FormatCoordinate(dblY, 4)

        Dim data As New BlockInsertData With {
            .Scale = TemArray(1),
            .Angle = TemArray(0)
        }

        Dim idBlock As ObjectId = InsertBlock(strBlock, data, strLayer, 0, strEast1, strEast2, strNorth, strZone, 2)

    End Sub

    ''' <summary>
    ''' Each Case calls GetLocalizeReference in turn until a label matches the text, then parses the
    ''' value stored under the following even key with CDbl, which follows the current culture's
    ''' number format. Text that matches no label, such as a typed value, gives 0.3.
    ''' </summary>
    Public Function UpdateFunction(ByVal strScale As String) As Double
        Select Case strScale
            Case GetLocalizeReference("MSGBMP05")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP06"))
            Case GetLocalizeReference("MSGBMP07")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP08"))
            Case GetLocalizeReference("MSGBMP09")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP10"))
            Case GetLocalizeReference("MSGBMP11")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP12"))
            Case GetLocalizeReference("MSGBMP13")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP14"))
            Case GetLocalizeReference("MSGBMP15")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP16"))
            Case GetLocalizeReference("MSGBMP17")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP18"))
            Case GetLocalizeReference("MSGBMP19")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP20"))
            Case GetLocalizeReference("MSGBMP21")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP22"))
            Case GetLocalizeReference("MSGBMP23")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP24"))
            Case GetLocalizeReference("MSGBMP25")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP26"))
            Case GetLocalizeReference("MSGBMP27")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP28"))
            Case GetLocalizeReference("MSGBMP29")
                UpdateFunction = CDbl(GetLocalizeReference("MSGBMP30"))
            Case Else
                UpdateFunction = 0.3
        End Select
    End Function
    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal o As System.Object, ByVal x As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
    End Sub
End Class
