' Backs an AutoCAD point-insertion dialog that reads block attributes, edits a stored polyline and
' moves the current view. The counting OrderStore overload scans block references for their
' ID_NUMBER attribute and returns the next free number as text. Checkbox and combo handlers toggle
' an "@" name prefix and switch which coordinate boxes accept input, and every coordinate box runs
' its text through the same helper on each change. The close handler finishes the polyline held in
' mBasePoint and clears mflag_new, while the view overload fits a window or a centre point to the
' current view's aspect ratio.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmInsertPoint

    ''' <summary>
    ''' Id of the polyline the close handler finishes; ObjectId.Null means there is nothing to
    ''' finish, and a non-null id must refer to a Polyline or the ForWrite cast fails.
    ''' </summary>
    Private mBasePoint As Autodesk.AutoCAD.DatabaseServices.ObjectId
    ''' <summary>
    ''' Chooses between Builder.fp(20) with colour index 1 and Builder.fp(30) with colour index 2
    ''' when the polyline is finished; the close handler clears it.
    ''' </summary>
    Private mflag_new As Boolean
    Private gsStart_Format_Koord As String

    Public Sub New()
        InitializeComponent()
        ' These are wired with AddHandler, so they run alongside the Handles-clause events
        ' declared below.
        AddHandler btnGetCoordLocal.Click, AddressOf DeployConfig
        AddHandler btnInsert.Click, AddressOf ViewGroup
        AddHandler txtZonePlkv.TextChanged, AddressOf Format
    End Sub

    ''' <summary>
    ''' Returns one more than the largest ID_NUMBER found, so ids 3, 7 and 5 give "8", and no block
    ''' references at all give "1"; entities that are not block references are skipped.
    ''' </summary>
    Public Function OrderStore(ByVal t_northing As String) As String
        Dim objectIDs As List(Of ObjectId)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim m_max As Long
        Dim res As String
        Dim temp As String = ""

        m_max = 0

        objectIDs = ConditionFactory.acv(t_northing)
        doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database

        ' Everything is opened for read, so the commit below writes nothing.
        Dim trans As Transaction = db.TransactionManager.StartTransaction

        Try
            For Each idTmp As ObjectId In objectIDs

                'Open the block reference for read
                Dim tmp As Autodesk.AutoCAD.DatabaseServices.Entity
                tmp = trans.GetObject(idTmp, OpenMode.ForRead)

                If TypeOf tmp Is BlockReference Then

                    Dim br As BlockReference = tmp
                    Dim btr As Autodesk.AutoCAD.DatabaseServices.AttributeCollection = br.AttributeCollection

                    For Each attId As Autodesk.AutoCAD.DatabaseServices.ObjectId In btr

                        Dim attRef As Autodesk.AutoCAD.DatabaseServices.AttributeReference = trans.GetObject(attId, OpenMode.ForRead)

                        ' The tag match is exact and case-sensitive, and the first matching
                        ' attribute wins. temp is not cleared between blocks, so a block without
                        ' the tag reuses the previous block's value, which cannot raise the
                        ' maximum.
                        If attRef.Tag = "ID_NUMBER" Then
                            temp = attRef.TextString
                            Exit For
                        End If

                    Next

                    If NodeInfo.abh(temp) > m_max Then
                        m_max = CLng(NodeInfo.abh(temp))
                    End If

                End If

            Next

            ' res is assigned only inside Try, so if an exception is thrown the Finally disposes
            ' the transaction and the exception propagates before Return is reached.
            res = (m_max + 1).ToString()
            trans.Commit()
        Finally
            trans.Dispose()
        End Try

        Return res
    End Function

    Private Sub chkNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNew.CheckedChanged

        If chkNew.Checked Then
            txtPointName.Text = "@" & txtPointName.Text
        ElseIf Trim(Strings.Left(txtPointName.Text, 1)) = "@" Then
            txtPointName.Text = Replace(txtPointName.Text, "@", "", 1, 1, CompareMethod.Binary)
        End If

    End Sub

    ''' <summary>
    ''' Automatic naming locks the name box, and unchecking unlocks it without changing its text.
    ''' </summary>
    Private Sub chkPointAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPointAuto.CheckedChanged

        If chkPointAuto.Checked Then
            txtPointName.Enabled = False
        Else
            txtPointName.Enabled = True
        End If
    End Sub

    Private Sub txtLocalN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocalN.TextChanged
        ' Writing the result back raises TextChanged again whenever the text differs, so the
        ' handler re-runs on its own output until the helper returns its input unchanged.
        txtLocalN.Text = Builder.UnregisterProject(txtLocalN.Text)
    End Sub

    Private Sub txtLocalE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocalE.TextChanged
        txtLocalE.Text = Builder.UnregisterProject(txtLocalE.Text)
    End Sub

    ''' <summary>
    ''' The six latitude and longitude boxes share this normalisation, so the defaults written by
    ''' the format combo also pass through it.
    ''' </summary>
    Private Sub txtLatPlkv1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatPlkv1.TextChanged
        txtLatPlkv1.Text = Builder.UnregisterProject(txtLatPlkv1.Text)
    End Sub

    Private Sub txtLngPlkv1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLngPlkv1.TextChanged
        txtLngPlkv1.Text = Builder.UnregisterProject(txtLngPlkv1.Text)
    End Sub

    Private Sub txtLatPlkv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatPlkv2.TextChanged
        txtLatPlkv2.Text = Builder.UnregisterProject(txtLatPlkv2.Text)
    End Sub

    Private Sub txtLngPlkv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLngPlkv2.TextChanged
        txtLngPlkv2.Text = Builder.UnregisterProject(txtLngPlkv2.Text)
    End Sub

    Private Sub txtLatPlkv3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatPlkv3.TextChanged
        txtLatPlkv3.Text = Builder.UnregisterProject(txtLatPlkv3.Text)
    End Sub

    Private Sub txtLngPlkv3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLngPlkv3.TextChanged
        txtLngPlkv3.Text = Builder.UnregisterProject(txtLngPlkv3.Text)
    End Sub

    ''' <summary>
    ''' UTM uses only box 1 of each axis (preset "0"), GPS uses boxes 1 and 2 ("-", "0"), and any
    ''' other text enables all three ("-", "-", "0"); disabled boxes are emptied.
    ''' </summary>
    Private Sub cboFormatGeoCoordPlkv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormatGeoCoordPlkv.SelectedIndexChanged

        If cboFormatGeoCoordPlkv.Text = "UTM" Then

            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = "0"
            txtLatPlkv2.Enabled = False
            txtLatPlkv2.Text = ""
            txtLatPlkv3.Enabled = False
            txtLatPlkv3.Text = ""
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = "0"
            txtLngPlkv2.Enabled = False
            txtLngPlkv2.Text = ""
            txtLngPlkv3.Enabled = False
            txtLngPlkv3.Text = ""

        ElseIf cboFormatGeoCoordPlkv.Text = "GPS" Then

            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = "-"
            txtLatPlkv2.Enabled = True
            txtLatPlkv2.Text = "0"
            txtLatPlkv3.Enabled = False
            txtLatPlkv3.Text = ""
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = "-"
            txtLngPlkv2.Enabled = True
            txtLngPlkv2.Text = "0"
            txtLngPlkv3.Enabled = False
            txtLngPlkv3.Text = ""

        Else

            txtLatPlkv1.Enabled = True
            txtLatPlkv1.Text = "-"
            txtLatPlkv2.Enabled = True
            txtLatPlkv2.Text = "-"
            txtLatPlkv3.Enabled = True
            txtLatPlkv3.Text = "0"
            txtLngPlkv1.Enabled = True
            txtLngPlkv1.Text = "-"
            txtLngPlkv2.Enabled = True
            txtLngPlkv2.Text = "-"
            txtLngPlkv3.Enabled = True
            txtLngPlkv3.Text = "0"

        End If

    End Sub

    ''' <summary>
    ''' The polyline work runs only when a polyline id is stored, but the final call at the end of
    ''' this handler runs in every case.
    ''' </summary>
    Private Sub BtnAboutClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAboutClose.Click

        If mBasePoint <> ObjectId.Null Then
            Dim pesan As String
            Dim result As DialogResult
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            db = doc.Database

            Dim trans As Transaction = db.TransactionManager.StartTransaction
            Try
                Dim pline As Autodesk.AutoCAD.DatabaseServices.Polyline
                pline = trans.GetObject(mBasePoint, OpenMode.ForWrite)

                ' The question is asked while the transaction is open, so the polyline stays
                ' write-locked until it is answered.
                result = MessageBox.Show("Close polyline?", "Insert Point Coordinates", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    pline.Closed = True
                Else
                    pline.Closed = False
                End If

                If mflag_new Then
                    pesan = CStr(Builder.fp(20))
                    pline.ColorIndex = 1
                Else
                    pesan = CStr(Builder.fp(30))
                    pline.ColorIndex = 2
                End If

                Dim res As Boolean
                ' The message goes to ReduceProject twice, first on its own and then together with
                ' the polyline id.
                res = ConditionFactory.ReduceProject(pesan)
                ConditionFactory.ReduceProject(pesan, Nothing, mBasePoint)

                ' Cleared here, so a later close uses the second message and colour unless the
                ' flag is set again.
                mflag_new = False

                trans.Commit()
            Finally
                trans.Dispose()
            End Try
        End If

        ' Runs whether or not a polyline was finished.
        ImageManager.ReduceProject(Me)

    End Sub

    ''' <summary>
    ''' Fits the current view to a window from locSW to locNE, or to a given centre point. If both
    ''' corners are the origin, they default to the drawing extents, using paper-space extents only
    ''' when a layout is active and CVPORT is 1.
    ''' </summary>
    Public Sub OrderStore(ByVal locSW As Autodesk.AutoCAD.Geometry.Point3d,
                          ByVal locNE As Autodesk.AutoCAD.Geometry.Point3d,
                          ByVal ptCenterView As Autodesk.AutoCAD.Geometry.Point3d,
                          ByVal asPrintScale As Double)

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim tipeKertas As Integer = CInt(Autodesk.AutoCAD.ApplicationServices.Application.GetSystemVariable("CVPORT").ToString())

        If db.TileMode Then
            If locSW.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) And locNE.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) Then
                locSW = db.Extmin
                locNE = db.Extmax
            End If
        ElseIf tipeKertas = 1 Then
            If locSW.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) And locNE.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) Then
                locSW = db.Pextmin
                locNE = db.Pextmax
            End If
        Else
            If locSW.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) And locNE.Equals(New Autodesk.AutoCAD.Geometry.Point3d()) Then
                locSW = db.Extmin
                locNE = db.Extmax
            End If
        End If

        Dim trans As Transaction = db.TransactionManager.StartTransaction
        Try

            Dim acView As Autodesk.AutoCAD.DatabaseServices.ViewTableRecord = doc.Editor.GetCurrentView()
            Try
                Dim acMat As Autodesk.AutoCAD.Geometry.Matrix3d
                Dim ext As Autodesk.AutoCAD.DatabaseServices.Extents3d
                Dim ptCenter As Autodesk.AutoCAD.Geometry.Point2d
                Dim FactorViewfinder As Double, Tinggi As Double, Lebar As Double

                ' Together with the next two lines this builds the view's display-to-world matrix
                ' (view plane, shift to the target, undo the twist), which is inverted below to
                ' map world points into the view.
                acMat = Autodesk.AutoCAD.Geometry.Matrix3d.PlaneToWorld(acView.ViewDirection)
                acMat = Autodesk.AutoCAD.Geometry.Matrix3d.Displacement(acView.Target - Autodesk.AutoCAD.Geometry.Point3d.Origin) * acMat
                acMat = Autodesk.AutoCAD.Geometry.Matrix3d.Rotation(-acView.ViewTwist, acView.ViewDirection, acView.Target) * acMat

                ' A given center point defines the corners from the current view size
                If ptCenterView.DistanceTo(Autodesk.AutoCAD.Geometry.Point3d.Origin) <> 0 Then
                    ' With the centre at (100,50) and a 40 by 20 view, the corners become (80,40)
                    ' and (120,60).
                    locSW = New Autodesk.AutoCAD.Geometry.Point3d(ptCenterView.X - acView.Width / 2, ptCenterView.Y - acView.Height / 2, 0)
                    locNE = New Autodesk.AutoCAD.Geometry.Point3d(acView.Width / 2 + ptCenterView.X, acView.Height / 2 + ptCenterView.Y, 0)
                End If

                ' A temporary Line, never added to the database, turns the two corners into
                ' extents with componentwise min and max whatever order the corners come in.
                Using acLine As Autodesk.AutoCAD.DatabaseServices.Line = New Autodesk.AutoCAD.DatabaseServices.Line(locSW, locNE)
                    ext = New Autodesk.AutoCAD.DatabaseServices.Extents3d(acLine.GeometricExtents.MinPoint, acLine.GeometricExtents.MaxPoint)
                End Using

                ' Width over height of the current view, for example 2 for a 40 by 20 view.
                FactorViewfinder = acView.Width / acView.Height

                ' Transform the extents from WCS to DCS
                acMat = acMat.Inverse()
                ext.TransformBy(acMat)

                ' A given centre keeps the current view size and is moved into view coordinates
                ' only when no scale is given; with a scale it is used as passed.
                If ptCenterView.DistanceTo(Autodesk.AutoCAD.Geometry.Point3d.Origin) <> 0 Then
                    Lebar = acView.Width
                    Tinggi = acView.Height
                    If asPrintScale = 0 Then
                        ptCenterView = ptCenterView.TransformBy(acMat)
                    End If
                    ptCenter = New Autodesk.AutoCAD.Geometry.Point2d(ptCenterView.X, ptCenterView.Y)
                Else
                    ' With extents from (0,0) to (200,50) and an aspect of 2, the width 200
                    ' exceeds 50 × 2, so the next step raises the height to 100.
                    Lebar = ext.MaxPoint.X - ext.MinPoint.X
                    Tinggi = ext.MaxPoint.Y - ext.MinPoint.Y
                    ptCenter = New Autodesk.AutoCAD.Geometry.Point2d((ext.MaxPoint.X + ext.MinPoint.X) * 0.5, (ext.MaxPoint.Y + ext.MinPoint.Y) * 0.5)
                End If

                ' Only the height is enlarged to match the aspect ratio; a window taller than the
                ' ratio keeps its height and width unchanged.
                If Lebar > Tinggi * FactorViewfinder Then
                    Tinggi = Lebar / FactorViewfinder
                End If

                ' Size is written only for a non-zero scale (1.5 turns 200 by 100 into 300 by
                ' 150); with zero, only the centre moves and the view keeps its size.
                If asPrintScale <> 0 Then
                    acView.Height = Tinggi * asPrintScale
                    acView.Width = Lebar * asPrintScale
                End If

                acView.CenterPoint = ptCenter

                ' Update the current view
                doc.Editor.SetCurrentView(acView)

            Finally
                acView.Dispose()
            End Try

            ' Nothing was opened through this transaction; the view change is applied by
            ' SetCurrentView.
            trans.Commit()
        Finally
            trans.Dispose()
        End Try

    End Sub

End Class
