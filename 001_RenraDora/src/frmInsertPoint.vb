' A Windows Forms dialog that runs inside AutoCAD for placing a named point. It rewrites
' coordinate text as each box loses focus and can add or remove an "id" prefix on the point name.
' It finds the next free point number from block attributes. On close it finishes a polyline and
' assigns it a layer, and it can reframe the current view around an area or a point. The fields
' polylineId and alternateLayer carry state from earlier steps to the close handler. Option
' Compare Text makes every plain string comparison here case-insensitive, including the tag and
' "id" tests.
Option Compare Text

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Public Class frmInsertPoint

    ''' <summary>
    ''' While this is not ObjectId.Null, closing the dialog opens this polyline to set its closed
    ''' state and layer; when it is Null, the dialog simply closes.
    ''' </summary>
    Dim polylineId As ObjectId
    ''' <summary>
    ''' Chooses between layer fp(1) with color 1 and layer fp(0) with color 0 on close; it is reset
    ''' to False after each use.
    ''' </summary>
    Dim alternateLayer As Boolean
    Dim pointName As String

    Public Sub New()

        InitializeComponent()

        ' These three handlers are attached at runtime rather than through Handles clauses, so
        ' they run alongside any declarative handlers.
        AddHandler Me.btnGetCoordLocal.Click, AddressOf DeployConfig
        AddHandler Me.btnInsert.Click, AddressOf ViewGroup
        AddHandler Me.txtZonePlkv.Leave, AddressOf Format

    End Sub

    ''' <summary>
    ''' Returns the next point number as text, one above the largest number found in the first
    ''' attribute with an empty tag on each block reference returned by ImageAttribute.acv; with no
    ''' matching blocks the result is "1".
    ''' </summary>
    Public Function OrderStore(ByVal filterName As String) As String

        Dim ids As List(Of ObjectId)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document
        Dim maxNumber As Long
        Dim result As String
        Dim attValue As String = ""

        maxNumber = 0
        ids = ImageAttribute.acv(filterName)
        doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database

        Dim tr As Transaction = db.TransactionManager.StartTransaction

        Try
            Dim id As ObjectId
            Dim ent As Entity
            Dim atts As AttributeCollection
            Dim blkRef As BlockReference
            Dim att As AttributeReference
            Dim attId As ObjectId

            For Each id In ids
                ent = CType(tr.GetObject(id, OpenMode.ForWrite), Entity)
                If TypeOf ent Is BlockReference Then

                    blkRef = CType(ent, BlockReference)
                    atts = blkRef.AttributeCollection

                    For Each attId In atts

                        att = CType(tr.GetObject(attId, OpenMode.ForWrite), AttributeReference)

                        If att.Tag = "" Then

                            attValue = att.TextString
                            Exit For

                        End If

                    Next

                    ' Val reads only the leading numeric part, so text with no number scores 0 and
                    ' never raises the maximum; "12.7" passes the test, and CLng rounds it to 13,
                    ' giving a result of "14".
                    If Val(attValue) > maxNumber Then maxNumber = CLng(Val(attValue))

                End If
            Next

            result = (maxNumber + 1).ToString

            tr.Commit()

        Finally
            ' Disposing a transaction that was never committed rolls it back, so an exception
            ' leaves the drawing untouched.
            If Not tr Is Nothing Then tr.Dispose()

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Checking the box prepends "id" to the name. Unchecking removes only the first "id", and only
    ''' when the name starts with it. Because of Option Compare Text, "ID5" passes the test and
    ''' becomes "5".
    ''' </summary>
    Private Sub chkNew_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNew.CheckedChanged

        If Me.chkNew.Checked Then

            Me.txtPointName.Text = "id" & Me.txtPointName.Text

        Else
            If UCase(Strings.Left(Me.txtPointName.Text, 2)) = "id" Then

                Me.txtPointName.Text = Replace(Me.txtPointName.Text, "id", "", 1, 1, CompareMethod.Text)

            End If

        End If

    End Sub

    ''' <summary>
    ''' With automatic numbering the name box is disabled, so the typed name is ignored.
    ''' </summary>
    Private Sub chkPointAuto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPointAuto.CheckedChanged

        If Me.chkPointAuto.Checked Then
            Me.txtPointName.Enabled = False

        Else
            Me.txtPointName.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Each coordinate box overwrites its own text with the result of
    ''' ContextDictionary.UnregisterProject when focus leaves, so later reads see the converted
    ''' value.
    ''' </summary>
    Private Sub txtLocalN_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLocalN.Leave

        Me.txtLocalN.Text = ContextDictionary.UnregisterProject(Me.txtLocalN.Text)

    End Sub

    Private Sub txtLocalE_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLocalE.Leave

        Me.txtLocalE.Text = ContextDictionary.UnregisterProject(Me.txtLocalE.Text)

    End Sub

    Private Sub txtLatPlkv1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLatPlkv1.Leave

        Me.txtLatPlkv1.Text = ContextDictionary.UnregisterProject(Me.txtLatPlkv1.Text)

    End Sub

    Private Sub txtLngPlkv1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLngPlkv1.Leave

        Me.txtLngPlkv1.Text = ContextDictionary.UnregisterProject(Me.txtLngPlkv1.Text)

    End Sub

    Private Sub txtLatPlkv2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLatPlkv2.Leave

        Me.txtLatPlkv2.Text = ContextDictionary.UnregisterProject(Me.txtLatPlkv2.Text)

    End Sub

    Private Sub txtLngPlkv2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLngPlkv2.Leave

        Me.txtLngPlkv2.Text = ContextDictionary.UnregisterProject(Me.txtLngPlkv2.Text)

    End Sub

    Private Sub txtLatPlkv3_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLatPlkv3.Leave

        Me.txtLatPlkv3.Text = ContextDictionary.UnregisterProject(Me.txtLatPlkv3.Text)

    End Sub

    Private Sub txtLngPlkv3_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLngPlkv3.Leave

        Me.txtLngPlkv3.Text = ContextDictionary.UnregisterProject(Me.txtLngPlkv3.Text)

    End Sub

    ''' <summary>
    ''' Every branch does the same thing: all six latitude and longitude boxes are enabled and
    ''' emptied, so values typed for the previous format never carry over.
    ''' </summary>
    Private Sub cboFormatGeoCoordPlkv_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFormatGeoCoordPlkv.SelectedIndexChanged

        If Me.cboFormatGeoCoordPlkv.Text = "In Feet and Decimal Feet" Then

            Me.txtLatPlkv1.Enabled = True
            Me.txtLatPlkv1.Text = ""

            Me.txtLatPlkv2.Enabled = True
            Me.txtLatPlkv2.Text = ""

            Me.txtLatPlkv3.Enabled = True
            Me.txtLatPlkv3.Text = ""

            Me.txtLngPlkv1.Enabled = True
            Me.txtLngPlkv1.Text = ""

            Me.txtLngPlkv2.Enabled = True
            Me.txtLngPlkv2.Text = ""

            Me.txtLngPlkv3.Enabled = True
            Me.txtLngPlkv3.Text = ""

        ElseIf Me.cboFormatGeoCoordPlkv.Text = "In Meters" Then

            Me.txtLatPlkv1.Enabled = True
            Me.txtLatPlkv1.Text = ""

            Me.txtLatPlkv2.Enabled = True
            Me.txtLatPlkv2.Text = ""

            Me.txtLatPlkv3.Enabled = True
            Me.txtLatPlkv3.Text = ""

            Me.txtLngPlkv1.Enabled = True
            Me.txtLngPlkv1.Text = ""

            Me.txtLngPlkv2.Enabled = True
            Me.txtLngPlkv2.Text = ""

            Me.txtLngPlkv3.Enabled = True
            Me.txtLngPlkv3.Text = ""

        Else

            Me.txtLatPlkv1.Enabled = True
            Me.txtLatPlkv1.Text = ""

            Me.txtLatPlkv2.Enabled = True
            Me.txtLatPlkv2.Text = ""

            Me.txtLatPlkv3.Enabled = True
            Me.txtLatPlkv3.Text = ""

            Me.txtLngPlkv1.Enabled = True
            Me.txtLngPlkv1.Text = ""

            Me.txtLngPlkv2.Enabled = True
            Me.txtLngPlkv2.Text = ""

            Me.txtLngPlkv3.Enabled = True
            Me.txtLngPlkv3.Text = ""

        End If


    End Sub

    ''' <summary>
    ''' The polyline is handled only when an id was recorded. The Yes/No answer sets whether it is
    ''' closed. The form closes afterwards in either case, unless an exception escapes first.
    ''' </summary>
    Private Sub BtnAboutClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAboutClose.Click

        If Me.polylineId <> ObjectId.Null Then

            Dim layerName As String
            Dim answer As DialogResult
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

            db = doc.Database

            Dim tr As Transaction = db.TransactionManager.StartTransaction
            Try

                Dim pline As Polyline = CType(tr.GetObject(Me.polylineId, OpenMode.ForWrite), Polyline)

                answer = MessageBox.Show("", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If answer = System.Windows.Forms.DialogResult.Yes Then

                    pline.Closed = True

                Else

                    pline.Closed = False

                End If

                If Me.alternateLayer Then

                    layerName = CStr(ContextDictionary.fp(1))

                    ' Color index 0 is ByBlock in AutoCAD's color numbering, so the default case
                    ' takes its color from an enclosing block.
                    pline.ColorIndex = 1

                Else
                    layerName = CStr(ContextDictionary.fp(0))

                    pline.ColorIndex = 0

                End If

                Dim layerCreated As Boolean = ImageAttribute.ReduceProject(layerName)

                ImageAttribute.ReduceProject(layerName, Nothing, Me.polylineId)
                ' Cleared so that a later close falls back to fp(0) and color 0.
                Me.alternateLayer = False

                tr.Commit()
            Finally
                If Not tr Is Nothing Then tr.Dispose()

            End Try
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reframes the current view. If koor3 is nonzero, the view keeps its size and is centered on
    ''' koor3; otherwise it fits the rectangle koor1–koor2. A nonzero faktor scales the resulting
    ''' width and height; zero leaves the size unchanged.
    ''' </summary>
    Public Sub OrderStore(ByVal koor1 As Point3d, ByVal koor2 As Point3d, ByVal koor3 As Point3d, ByVal faktor As Double)

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        db = doc.Database

        Dim curVport As Integer = System.Convert.ToInt32(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable(""))
        Dim tr As Transaction
        Dim view As ViewTableRecord
        Dim viewHeight As Double
        Dim viewRatio As Double
        Dim viewWidth As Double
        Dim ext As Extents3d
        Dim wcsToDcs As Matrix3d
        Dim newCenter As Point2d
        Dim boundLine As Autodesk.AutoCAD.DatabaseServices.Line

        If db.TileMode Then

            ' When both corners are the origin, the whole drawing is framed instead: model-space
            ' extents in tiled mode, paper-space extents when curVport is 1, and model extents
            ' otherwise.
            If koor1.Equals(New Point3d) And koor2.Equals(New Point3d) Then

                koor1 = db.Extmin
                koor2 = db.Extmax

            End If

        ElseIf curVport = 1 Then

            If koor1.Equals(New Point3d) And koor2.Equals(New Point3d) Then

                koor1 = db.Pextmin
                koor2 = db.Pextmax

            End If

        Else

            If koor1.Equals(New Point3d) And koor2.Equals(New Point3d) Then

                koor1 = db.Extmin
                koor2 = db.Extmax

            End If

        End If

        tr = db.TransactionManager.StartTransaction

        Try

            view = doc.Editor.GetCurrentView

            Try

                ' Built from the view direction, the target and the negative twist, this matrix
                ' maps display coordinates to world coordinates; it is inverted below before use.
                wcsToDcs = Matrix3d.PlaneToWorld(view.ViewDirection)
                wcsToDcs = Matrix3d.Displacement(view.Target - Point3d.Origin) * wcsToDcs
                wcsToDcs = Matrix3d.Rotation(-view.ViewTwist, view.ViewDirection, view.Target) * wcsToDcs

                ' A nonzero koor3 replaces both corners with a window of the current view's size
                ' around it; for koor3 (100,50) and a 40×20 view, the corners become (80,40) and
                ' (120,60).
                If koor3.DistanceTo(Point3d.Origin) <> 0 Then

                    koor1 = New Point3d(koor3.X - view.Width / 2, koor3.Y - view.Height / 2, 0)
                    koor2 = New Point3d(view.Width / 2 + koor3.X, view.Height / 2 + koor3.Y, 0)

                End If

                ' The temporary line turns the two corners into min/max extents regardless of
                ' their order; it is never added to the database, so it is disposed here.
                boundLine = New Autodesk.AutoCAD.DatabaseServices.Line(koor1, koor2)
                Try
                    ext = New Extents3d(boundLine.GeometricExtents.MinPoint, boundLine.GeometricExtents.MaxPoint)
                Finally
                    If Not boundLine Is Nothing Then boundLine.Dispose()

                End Try

                ' The aspect ratio is read before the view's size changes, so the fit keeps the
                ' current window shape.
                viewRatio = view.Width / view.Height
                wcsToDcs = wcsToDcs.Inverse
                ext.TransformBy(wcsToDcs)

                If koor3.DistanceTo(Point3d.Origin) <> 0 Then

                    viewWidth = view.Width
                    viewHeight = view.Height

                    ' koor3 is moved into display coordinates only when faktor is zero; otherwise
                    ' it is used as the center unchanged.
                    If faktor = 0 Then koor3 = koor3.TransformBy(wcsToDcs)

                    newCenter = New Point2d(koor3.X, koor3.Y)
                Else

                    ' The fitted size and center come from the extents in display space; extents
                    ' (0,0)–(100,40) give a 100×40 box centered at (50,20).
                    viewWidth = ext.MaxPoint.X - ext.MinPoint.X
                    viewHeight = ext.MaxPoint.Y - ext.MinPoint.Y

                    newCenter = New Point2d((ext.MaxPoint.X + ext.MinPoint.X) * 0.5, (ext.MaxPoint.Y + ext.MinPoint.Y) * 0.5)

                End If

                ' A box wider than the window's shape gets more height; with ratio 2, a 100×40 box
                ' becomes 100×50. A box that is taller than the shape keeps its width.
                If viewWidth > viewHeight * viewRatio Then viewHeight = viewWidth / viewRatio

                ' With faktor 1.1, a 100×50 fit becomes 110×55; with faktor 0, only the center
                ' moves.
                If faktor <> 0 Then
                    view.Height = viewHeight * faktor
                    view.Width = viewWidth * faktor
                End If

                view.CenterPoint = newCenter

                doc.Editor.SetCurrentView(view)
            Finally
                If Not view Is Nothing Then view.Dispose()

            End Try

            tr.Commit()
        Finally
            If Not tr Is Nothing Then tr.Dispose()

        End Try
    End Sub

End Class
