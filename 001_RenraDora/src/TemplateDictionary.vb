' Lays a rectangular grid of sheet blocks into the active AutoCAD drawing from a dialog. The
' constructor fills the scale list. The OK handler runs the whole job: it makes sure a drawing is
' open, turns the chosen scale into a block scale, checks the grid and zone inputs, has the user
' pick two corners, and then places one block per cell through InsertGridBlock while a progress
' meter runs. OpenFile overloads supply the scale number, the cell size with an input-error flag,
' and the corner values. InsertGridBlock reads the zone text box directly, so the zone must be
' checked before any insert.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry


Partial Public Class TemplateDictionary
    Dim DrawingScale As String = ""
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DrawingScale = ""
        ' The list is in display order rather than sorted by value, so 500000 follows 1000000.
        ' Each entry must match a Case in OpenFile(String), or it falls back to 1000.
        cboGridScaleDrw.Items.Add("500")
        cboGridScaleDrw.Items.Add("1000")
        cboGridScaleDrw.Items.Add("2000")
        cboGridScaleDrw.Items.Add("2500")
        cboGridScaleDrw.Items.Add("5000")
        cboGridScaleDrw.Items.Add("10000")
        cboGridScaleDrw.Items.Add("25000")
        cboGridScaleDrw.Items.Add("50000")
        cboGridScaleDrw.Items.Add("100000")
        cboGridScaleDrw.Items.Add("250000")
        cboGridScaleDrw.Items.Add("1000000")
        cboGridScaleDrw.Items.Add("500000")
        cboGridScaleDrw.Items.Add("2000000")
        ' The default 2500 gives a block scale of 1000 / 2500 = 0.4 in the OK handler.
        cboGridScaleDrw.Text = "2500"

        AddHandler txtGridZone42.TextChanged, AddressOf OpenFile
    End Sub

    Private Sub BtnGridClose_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles BtnGridClose.Click
        Me.Close()
    End Sub

    Private Sub btnGridOK_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles btnGridOK.Click
        Dim vsformstart As Boolean
        Dim DrawingLeft As Double
        Dim DrawingBottom As Double
        Dim InsertLeft As Double
        Dim InsertBottom As Double
        Dim DrawingRight As Double
        Dim DrawingTop As Double
        Dim BlockScale As Double
        Dim Left As Double
        Dim Bottom As Double
        Dim row As Long
        Dim col As Long
        Dim InsertCount As Long
        Dim InsertPosition As Point3d
        Dim RightPosition As Object
        Dim BlockName As String
        ' The Finally block disposes this helper, so it is released on every Exit Sub below as
        ' well as on normal completion.
        Dim edt As EditorUserInteraction = EditorHelper.StartUserInteraction(Me)
        Dim Result As System.Windows.Forms.DialogResult
        Dim ScaleSelect As String
        Dim Textlayer As String

        Try
            If Not AcadSession.IsDocumentOpen() Then
                Result = MessageBox.Show("No drawing is open in " & AcadSession.AppTitle & ". Open a drawing now?", "Drawing", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If Result = System.Windows.Forms.DialogResult.Yes Then
                    Dim OpenResult As System.Windows.Forms.DialogResult = New OpenDrawingForm().ShowDialog()
                Else
                    Exit Sub
                End If
            End If
            ' Checked again because the open-drawing dialog can close with no drawing open.
            If Not AcadSession.IsDocumentOpen() Then Exit Sub
            ScaleSelect = cboGridScaleDrw.Text
            ' The scale text maps to its denominator, so "2500" gives 1000 / 2500 = 0.4. Text not
            ' in the list maps to 1000, which gives 1.
            BlockScale = 1000 / OpenFile(ScaleSelect)
            ' After this call, Left and Bottom hold the cell width and height used to count and
            ' step the grid. A True vsformstart stops the run with a message and puts focus on
            ' txtGridLat1.
            Me.OpenFile(Left, Bottom, vsformstart)

            If vsformstart = True Then
                Dim FocusSet As Boolean = txtGridLat1.Focus()
                Dim MsgResult As System.Windows.Forms.DialogResult = MessageBox.Show("Please check the grid values.", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Activate()

                Exit Sub
            End If

            ' The zone is parsed here only to reject text that CInt cannot convert.
            ' InsertGridBlock converts it again for every sheet without a guard.
            Try
                Dim ZoneCheck As Integer = CInt(txtGridZone42.Text)
            Catch exZone As System.Exception
                Dim ZoneResult As System.Windows.Forms.DialogResult = MessageBox.Show("Please check the grid values.", "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            BlockName = CStr(PublicVariables.GridSettings(0))
            Dim BlockLoaded As Boolean = BlockUtility.LoadBlock(BlockName, True)

            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            Dim FirstCorner As PromptPointResult = doc.Editor.GetPoint("Pick a corner of the grid area: ")
            ' Cancelling either pick ends the run before anything is inserted, and the helper is
            ' still disposed.
            If FirstCorner.Status <> PromptStatus.OK Then Exit Sub
            InsertPosition = FirstCorner.Value
            ' GetCorner draws a rubber-band rectangle from the first pick.
            Dim SecondCorner As PromptPointResult = doc.Editor.GetCorner("Pick a corner of the grid area: ", InsertPosition)
            If SecondCorner.Status <> PromptStatus.OK Then Exit Sub
            RightPosition = SecondCorner.Value


            ' The same overload is called four times with selectors 1 to 4 to get the left,
            ' bottom, right and top of the picked area.
            DrawingLeft = CDbl(OpenFile(InsertPosition, RightPosition, Left, Bottom, 1))
            DrawingBottom = CDbl(OpenFile(InsertPosition, RightPosition, Left, Bottom, 2))
            DrawingRight = CDbl(OpenFile(InsertPosition, RightPosition, Left, Bottom, 3))
            DrawingTop = CDbl(OpenFile(InsertPosition, RightPosition, Left, Bottom, 4))

            ' Counts are rounded by adding 0.5 before CLng. With DrawingLeft 10, DrawingRight 4.4
            ' and Left 2, (10 - 4.4) / 2 = 2.8, plus 0.5 gives 3.3, so RowNo is 3.
            Dim RowNo As Long = CLng((DrawingLeft - DrawingRight) / Left + 0.5)
            Dim ColNo As Long = CLng((DrawingBottom - DrawingTop) / Bottom + 0.5)
            ' A negative product becomes zero, so the prompt reports no sheets.
            Dim Total As Long = If(RowNo * ColNo > 0, RowNo * ColNo, 0)
            Dim i As Long = 0

            Result = MessageBox.Show("Grid for " & AcadSession.AppTitle & ": " & Total & " sheets will be inserted. Continue?", "Insert Grid", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If Result = System.Windows.Forms.DialogResult.OK Then
                ' Zero sheets ends the run after confirmation, before the layer is created or the
                ' meter starts.
                If Total = 0 Then
                    Exit Sub
                End If
                Textlayer = CStr(PublicVariables.GridSettings(1))
                Dim LayerCreated As Boolean = LayerUtility.CreateLayer(Textlayer)
                ' If the meter already reports cancelled, the run stops before any sheet is
                ' placed.
                If ProgressMeter.Cancelled = True Then
                    Exit Sub
                End If
                ProgressMeter.Start("Inserting grid sheets...", 0, Total)
                ' Index i runs from 1 to RowNo * ColNo. It is split so that row cycles through 1
                ' to RowNo fastest and col counts up from 0. With RowNo 3, i = 3 gives Mod 0, so
                ' row is 3 and col is 3 \ 3 - 1 = 0. Then i = 4 gives row 1 and col 1.
                While i < RowNo * ColNo
                    i = i + 1
                    row = i Mod RowNo
                    If row = 0 Then
                        row = RowNo
                    End If
                    col = i \ RowNo
                    If row = RowNo Then
                        col = col - 1
                    End If
                    ' Each cell steps back from the first corner by whole cell widths and heights,
                    ' so row 1, col 0 sits at (DrawingLeft, DrawingBottom).
                    InsertLeft = DrawingLeft - (row - 1) * Left
                    InsertBottom = DrawingBottom - col * Bottom
                    InsertGridBlock(InsertLeft, InsertBottom, BlockScale, BlockName, Textlayer)
                    InsertCount = InsertCount + 1
                    ' Progress counts sheets placed, against Total.
                    ProgressMeter.Update("Inserting grid sheets...", 0, Total, InsertCount)
                    ' On cancel, sheets already inserted stay in the drawing, Finish still runs and
                    ' Close is skipped.
                    If ProgressMeter.Cancelled = True Then
                        ProgressMeter.Finish()
                        Exit Sub
                    End If
                End While
                ProgressMeter.Finish()
            Else
                Exit Sub
            End If

        Finally
            If Not edt Is Nothing Then
                edt.Dispose()
            End If
        End Try

        ' Reached only after every sheet is placed. Every earlier Exit Sub leaves the form open.
        Me.Close()
        Exit Sub


    End Sub
    ''' <summary>
    ''' Places one grid sheet. It converts the cell's bottom and left values with the zone into
    ''' drawing X and Y, then fills the block's text from the formatted values and a "Zone n" label.
    ''' </summary>
    Private Sub InsertGridBlock(ByVal InsertLeft As Double, ByVal InsertBottom As Double, ByVal IconScale As Double, ByVal BlkName As String, ByVal Layer As String)
        Dim BlkParas(4) As Double
        Dim LayPos As Integer

        ' The zone text was checked as a whole number before the run started.
        LayPos = CInt(txtGridZone42.Text)
        ' The converter takes bottom first and left second, in the same order for both X and Y.
        BlkParas(0) = PublicVariables.GridConverter.GetX(InsertBottom, InsertLeft, LayPos)
        BlkParas(1) = PublicVariables.GridConverter.GetY(InsertBottom, InsertLeft, LayPos)
        BlkParas(2) = 0

        Dim BlkRef As String = "Zone " & LayPos
        ' Both x and y come from InsertLeft, with format modes 1 and 2. VarInfo uses InsertBottom
        ' with mode 1.
        Dim x As String = PublicVariables.AngleFormatter.Format(InsertLeft, 1)
        Dim y As String = PublicVariables.AngleFormatter.Format(InsertLeft, 2)
        Dim VarInfo As String = PublicVariables.AngleFormatter.Format(InsertBottom, 1)

        Dim BlkId As ObjectId = BlockUtility.InsertBlock(BlkName, New GridPoint With {.X = BlkParas(0), .Y = BlkParas(1)}, Layer, 0, x, y, VarInfo, BlkRef, 0)
    End Sub
    ''' <summary>
    ''' Maps scale text to its denominator. Any unlisted text, such as an empty string or a typed
    ''' "3000", returns 1000.
    ''' </summary>
    Public Function OpenFile(ByVal vbsc As String) As Double
        Select Case vbsc
            Case "500"
                Return 500
            Case "1000"
                Return 1000
            Case "2000"
                Return 2000
            Case "2500"
                Return 2500
            Case "5000"
                Return 5000
            Case "10000"
                Return 10000
            Case "25000"
                Return 25000
            Case "50000"
                Return 50000
            Case "100000"
                Return 100000
            Case "250000"
                Return 250000
            Case "1000000"
                Return 1000000
            Case "500000"
                Return 500000
            Case "2000000"
                Return 2000000
            Case Else
                Return 1000
        End Select
    End Function


    Private Sub cboGridScaleDrw_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cboGridScaleDrw.SelectedIndexChanged
    End Sub
End Class
