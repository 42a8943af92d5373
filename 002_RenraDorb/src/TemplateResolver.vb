' Code-behind of a dialog that works on the active drawing through the host's managed API and the
' Teigha database classes. One ListContext overload scans a named group's block references for a
' NUM attribute and returns the next number. Another zooms or pans the current view to given
' corners, a center point or the drawing extents. The package choice decides which numeric fields
' are enabled and what defaults they get, and every edit of those fields is passed through
' AddinManager.PublishBuilder. A button finishes the stored polyline, colors it, moves it into a
' group named from AddinManager.ep, then closes the form.
Option Compare Text

Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostApplication = HostMgd.ApplicationServices.Application


Partial Public Class TemplateResolver

    Public Sub New()
        InitializeComponent()
        AddHandler CopyResource.Click, AddressOf ResolveActivator
        AddHandler DisableProject.Click, AddressOf PublishAspect
        AddHandler DeployBuilder.TextChanged, AddressOf RebuildStream
    End Sub

    ''' <summary>
    ''' Returns the highest NUM attribute value on group a's block references plus one, as text.
    ''' Entities that are not block references are skipped. Values that Val reads as zero or
    ''' negative never raise the maximum, so an empty group or one without numbers gives "1".
    ''' Example: NUM values "3", "7" and "5x" give r = 7 and the result "8".
    ''' </summary>
    Public Function ListContext(ByVal a As String) As String
        Dim s As String = ""
        ' x is not reset for each block, so a block without a NUM attribute re-tests the previous
        ' block's value, which cannot change the maximum.
        Dim x As String = ""
        Dim r As Long = 0
        Dim tempList As List(Of ObjectId) = WindowFactory.GetGroupMembers(a)
        Dim doc As Document = HostApplication.DocumentManager.MdiActiveDocument
        Dim acDb As Teigha.DatabaseServices.Database = doc.Database

        Using tr As Transaction = acDb.TransactionManager.StartTransaction()
            For Each id As ObjectId In tempList
                Dim ent As Entity = CType(tr.GetObject(id, OpenMode.ForRead), Entity)
                If (TypeOf (ent) Is BlockReference) Then

                    Dim bRef As BlockReference = DirectCast(ent, BlockReference)
                    Dim IDs As AttributeCollection = bRef.AttributeCollection

                    For Each id_attr As ObjectId In IDs
                        Dim attRef As AttributeReference = CType(tr.GetObject(id_attr, OpenMode.ForRead), AttributeReference)
                        ' Option Compare Text makes this match case-insensitive, so "num" also
                        ' matches. Only the first matching attribute of each block is read.
                        If attRef.Tag = "NUM" Then
                            x = attRef.TextString
                            Exit For
                        End If
                    Next

                    ' Val reads the leading numeric part, so "12A" gives 12. CLng rounds a .5 to
                    ' the even integer, so "4.5" counts as 4 and "4.6" as 5.
                    If Val(x) > r Then
                        r = CLng(Val(x))
                    End If

                End If

            Next


            Dim s1 As Long = r + 1
            s = s1.ToString()
            tr.Commit()
        End Using

        Return s
    End Function

    ''' <summary>
    ''' Checking adds one leading "*" to ShowView. Unchecking removes a "*" only when the text
    ''' starts with one, so a name that merely contains "*" further in is left alone.
    ''' </summary>
    Private Sub ListContext(ByVal sender As Object, ByVal e As EventArgs) Handles ListBitmap.CheckedChanged
        If ListBitmap.Checked Then
            ShowView.Text = "*" & ShowView.Text
        ElseIf Trim(Strings.Left(ShowView.Text, 1)) = "*" Then
            ShowView.Text = Replace(ShowView.Text, "*", "", 1, 1, CompareMethod.Text)
        End If
    End Sub

    ''' <summary>
    ''' While CloseOptions is checked, ShowView cannot be edited.
    ''' </summary>
    Private Sub BuildTextFile(ByVal sender As Object, ByVal e As EventArgs) Handles CloseOptions.CheckedChanged
        If CloseOptions.Checked Then
            ShowView.Enabled = False
        Else
            ShowView.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each of these handlers writes its field back through AddinManager.PublishBuilder. Assigning
    ''' Text inside TextChanged raises the event again when the value changes, so the handler
    ''' re-enters until PublishBuilder returns its input unchanged.
    ''' </summary>
    Private Sub CloseAction(ByVal sender As Object, ByVal e As EventArgs) Handles LoadEditor.TextChanged
        LoadEditor.Text = AddinManager.PublishBuilder(LoadEditor.Text)
    End Sub

    Private Sub LoadSymbol(ByVal sender As Object, ByVal e As EventArgs) Handles DeployMemory.TextChanged
        DeployMemory.Text = AddinManager.PublishBuilder(DeployMemory.Text)

    End Sub

    Private Sub InsertPane(ByVal sender As Object, ByVal e As EventArgs) Handles UnregisterImage.TextChanged

        UnregisterImage.Text = AddinManager.PublishBuilder(UnregisterImage.Text)

    End Sub

    Private Sub OpenComponent(ByVal sender As Object, ByVal e As EventArgs) Handles DisableMenuItem.TextChanged
        DisableMenuItem.Text = AddinManager.PublishBuilder(DisableMenuItem.Text)

    End Sub

    Private Sub CheckDockingPane(ByVal sender As Object, ByVal e As EventArgs) Handles CloseWindow.TextChanged
        CloseWindow.Text = AddinManager.PublishBuilder(CloseWindow.Text)

    End Sub

    Private Sub ExitRegistry(ByVal sender As Object, ByVal e As EventArgs) Handles InsertClient.TextChanged
        InsertClient.Text = AddinManager.PublishBuilder(InsertClient.Text)

    End Sub

    Private Sub ListQueue(ByVal sender As Object, ByVal e As EventArgs) Handles JoinAspect.TextChanged
        JoinAspect.Text = AddinManager.PublishBuilder(JoinAspect.Text)

    End Sub

    Private Sub BuildProject(ByVal sender As Object, ByVal e As EventArgs) Handles CleanMenuItem.TextChanged
        CleanMenuItem.Text = AddinManager.PublishBuilder(CleanMenuItem.Text)

    End Sub

    ''' <summary>
    ''' The six fields form three pairs, enabled in order by package: Unregister/DisableMenuItem,
    ''' then CloseWindow/InsertClient, then JoinAspect/CleanMenuItem. The last enabled pair starts
    ''' at "0" and earlier pairs at "Zoom Ext"; disabled fields are emptied.
    ''' </summary>
    Private Sub UncheckProcess(ByVal sender As Object, ByVal e As EventArgs) Handles ListPackage.SelectedIndexChanged

        ' Any text other than the two named packages falls to the last branch, which enables all
        ' six fields. That includes an empty selection.
        If ListPackage.Text = "Local" Then
            ' Each Text assignment below also fires that field's TextChanged handler, so these
            ' defaults pass through AddinManager.PublishBuilder too.
            UnregisterImage.Enabled = True
            UnregisterImage.Text = "0"
            CloseWindow.Enabled = False
            CloseWindow.Text = ""
            JoinAspect.Enabled = False
            JoinAspect.Text = ""
            DisableMenuItem.Enabled = True
            DisableMenuItem.Text = "0"

            InsertClient.Enabled = False
            InsertClient.Text = ""

            CleanMenuItem.Enabled = False
            CleanMenuItem.Text = ""

        ElseIf ListPackage.Text = "Local Plus" Then
            UnregisterImage.Enabled = True
            UnregisterImage.Text = "Zoom Ext"

            CloseWindow.Enabled = True
            CloseWindow.Text = "0"

            JoinAspect.Enabled = False
            JoinAspect.Text = ""

            DisableMenuItem.Enabled = True
            DisableMenuItem.Text = "Zoom Ext"

            InsertClient.Enabled = True
            InsertClient.Text = "0"

            CleanMenuItem.Enabled = False
            CleanMenuItem.Text = ""

        Else
            UnregisterImage.Enabled = True
            UnregisterImage.Text = "Zoom Ext"

            CloseWindow.Enabled = True
            CloseWindow.Text = "Zoom Ext"

            JoinAspect.Enabled = True
            JoinAspect.Text = "0"

            DisableMenuItem.Enabled = True
            DisableMenuItem.Text = "Zoom Ext"

            InsertClient.Enabled = True
            InsertClient.Text = "Zoom Ext"

            CleanMenuItem.Enabled = True
            CleanMenuItem.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Polyline finished by the IncreasePartition button. While it is ObjectId.Null, a click only
    ''' closes the form.
    ''' </summary>
    Private containerSteam As ObjectId
    ''' <summary>
    ''' After the first pass, ep(1) and color 1 are used instead of ep(0) and color 3.
    ''' </summary>
    Private secondPass As Boolean
    Private pointText As String
    ''' <summary>
    ''' containerSteam must refer to a Polyline; DirectCast throws for any other entity type.
    ''' </summary>
    Private Sub SelectPlugin(ByVal sender As Object, ByVal e As EventArgs) Handles IncreasePartition.Click
        If containerSteam <> ObjectId.Null Then
            Dim doc As Document = HostApplication.DocumentManager.MdiActiveDocument
            Dim acDb As Teigha.DatabaseServices.Database = doc.Database

            Using tr As Transaction = acDb.TransactionManager.StartTransaction()

                Dim Plin As Polyline = DirectCast(tr.GetObject(containerSteam, OpenMode.ForWrite), Polyline)

                Dim rta As DialogResult = MessageBox.Show("Close the polyline?", "Structure List", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If rta = DialogResult.Yes Then

                    Plin.Closed = True
                Else
                    Plin.Closed = False
                End If
                Dim itemName As String
                ' AutoCAD Color Index 1 is red and 3 is green.
                If secondPass Then
                    itemName = CStr(AddinManager.ep(1))
                    Plin.ColorIndex = 1
                Else
                    itemName = CStr(AddinManager.ep(0))
                    Plin.ColorIndex = 3
                End If
                ' AddGroup runs before MoveToGroup. MoveToGroup then gets no list, only the single
                ' polyline id.
                Dim state As Boolean = WindowFactory.AddGroup(itemName)
                WindowFactory.MoveToGroup(itemName, CType(Nothing, List(Of ObjectId)), containerSteam)
                secondPass = True

                ' Without this commit, the Closed and ColorIndex edits are discarded when the
                ' transaction is disposed, for example if a group call throws.
                tr.Commit()
            End Using
        End If
        ' The form closes even when no polyline was stored.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets the current view. Both corners at the origin mean the drawing extents. A nonzero PtFin
    ''' centers the view on PtFin at the current view size. scale multiplies the final height and
    ''' width, and 0 keeps the size, so the call only recenters.
    ''' </summary>
    Public Sub ListContext(ByVal startPoint As Point3d, ByVal endPoint As Point3d, _
                           ByVal PtFin As Point3d, ByVal scale As Double)
        Dim doc As Document = HostApplication.DocumentManager.MdiActiveDocument
        Dim acDb As Teigha.DatabaseServices.Database = doc.Database
        ' CVPORT 1 means a layout's paper space is active, whose extents are Pextmin/Pextmax.
        ' Model space, tiled or through a layout viewport, uses Extmin/Extmax.
        Dim t As Integer = CInt(HostApplication.GetSystemVariable("CVPORT"))

        If acDb.TileMode Then
            If (startPoint.Equals(New Point3d()) And endPoint.Equals(New Point3d())) Then
                startPoint = acDb.Extmin
                endPoint = acDb.Extmax
            End If
        ElseIf t = 1 Then
            If (startPoint.Equals(New Point3d()) And endPoint.Equals(New Point3d())) Then
                startPoint = acDb.Pextmin
                endPoint = acDb.Pextmax
            End If
        Else
            If (startPoint.Equals(New Point3d()) And endPoint.Equals(New Point3d())) Then
                startPoint = acDb.Extmin
                endPoint = acDb.Extmax
            End If
        End If
        Using tr As Transaction = acDb.TransactionManager.StartTransaction()
            Using tb As ViewTableRecord = doc.Editor.GetCurrentView()
                ' Builds the view-to-world transform from view direction, target and twist. It is
                ' inverted below to bring world points into the view coordinates that CenterPoint,
                ' Width and Height use.
                Dim mat As Matrix3d = Matrix3d.PlaneToWorld(tb.ViewDirection)

                mat = Matrix3d.Displacement(tb.Target - Point3d.Origin) * mat
                mat = Matrix3d.Rotation(-tb.ViewTwist, tb.ViewDirection, tb.Target) * mat

                If PtFin.DistanceTo(Point3d.Origin) <> 0 Then
                    ' The corners become a window of the current view's size around PtFin. For
                    ' example, a 400x200 view and PtFin (1000,500) give (800,400) and (1200,600).
                    startPoint = New Point3d(PtFin.X - tb.Width / 2, PtFin.Y - tb.Height / 2, 0)
                    endPoint = New Point3d(tb.Width / 2 + PtFin.X, tb.Height / 2 + PtFin.Y, 0)
                End If

                Dim acExtents As Extents3d
                ' A temporary line between the corners gives ordered min and max points whichever
                ' corner came first. The line is never added to the database.
                Using acLine As Line = New Line(startPoint, endPoint)
                    acExtents = New Extents3d(acLine.GeometricExtents.MinPoint, acLine.GeometricExtents.MaxPoint)
                End Using

                Dim viewRatio As Double = tb.Width / tb.Height
                mat = mat.Inverse()
                acExtents.TransformBy(mat)

                Dim viewWidth As Double
                Dim viewHeight As Double
                Dim adZoomTo As Point2d

                If PtFin.DistanceTo(Point3d.Origin) <> 0 Then
                    viewWidth = tb.Width
                    viewHeight = tb.Height
                    ' PtFin is converted into view coordinates only when scale is 1. With any
                    ' other scale it is used as given.
                    If scale = 1 Then
                        PtFin = PtFin.TransformBy(mat)
                    End If
                    adZoomTo = New Point2d(PtFin.X, PtFin.Y)
                Else
                    viewWidth = acExtents.MaxPoint.X - acExtents.MinPoint.X
                    viewHeight = acExtents.MaxPoint.Y - acExtents.MinPoint.Y
                    adZoomTo = New Point2d((acExtents.MaxPoint.X + acExtents.MinPoint.X) * 0.5, (acExtents.MaxPoint.Y + acExtents.MinPoint.Y) * 0.5)
                End If

                ' The height grows when the window is wider than the view's ratio. A 400x200 view
                ' (ratio 2) shown a 300x100 window gets height 150, while a 100x100 window keeps
                ' height 100.
                If viewWidth > viewHeight * viewRatio Then
                    viewHeight = viewWidth / viewRatio
                End If

                ' With scale 1.1 the 300x150 example becomes 330 wide and 165 high.
                If scale <> 0 Then
                    tb.Height = viewHeight * scale
                    tb.Width = viewWidth * scale
                End If

                tb.CenterPoint = adZoomTo
                ' The changed record takes effect only once it is written back with
                ' SetCurrentView.
                doc.Editor.SetCurrentView(tb)
            End Using
            tr.Commit()
        End Using
    End Sub

End Class
