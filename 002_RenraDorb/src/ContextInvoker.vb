' Lets the user pick an entry from configured names and choose the drawing area to work on, then
' hands both back through the public path and range fields. The constructor fills ComboBox1 from
' 配置文件 settings. The region controls decide how range is built: the whole drawing (range left as a
' zero Rect), a window from two picked points, the extents of selected entities, or the result of
' MainFuncs.FindRange. The OK handler checks that the chosen mode produced a non-zero range before
' setting DialogResult.OK.
Imports HostMgd.EditorInput
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports System.Windows


Friend Class ContextInvoker
    ''' <summary>
    ''' Holds ComboBox1's text only after OK; cancel clears it.
    ''' </summary>
    Public path As String = ""
    ''' <summary>
    ''' A default Rect (zero position and size) means no area has been chosen. The OK handler
    ''' compares against it, and when chkRegionAll is checked range is left at that value.
    ''' </summary>
    Friend range As Rect = New Rect

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        path = ""
        range = New Rect
        ' Each of the six blocks below works the same way: when a Prepare key in the
        ' ScanToolConfig section is non-empty, the value of its paired Replacement key is added to
        ' ComboBox1.
        If 配置文件.IniReadValue("ScanToolConfig", "PrepareName") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplacementName"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        If 配置文件.IniReadValue("ScanToolConfig", "Prepare") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplacementPath"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        If 配置文件.IniReadValue("ScanToolConfig", "PrepareExpire") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplacementExpire"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        If 配置文件.IniReadValue("ScanToolConfig", "PrepareExpirePath") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplacementExpirePath"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        If 配置文件.IniReadValue("ScanToolConfig", "PrepareBash") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplacementBash"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        If 配置文件.IniReadValue("ScanToolConfig", "PrepareCutData") <> "" Then
            Dim newName As String
            newName = CStr(配置文件.IniReadValue("ScanToolConfig", "ReplaceCutData"))
            Dim i As Boolean = GetAssemblyFile(newName)
            Dim result As Integer = ComboBox1.Items.Add(newName)
        End If

        ' Preselecting the first entry makes ComboBox1.Text non-empty on OK whenever any entry was
        ' added.
        If ComboBox1.Items.Count <> 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult.OK, and clears path so it carries no stale value.
    ''' </summary>
    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton5.Click
        path = ""
        Me.Dispose()
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton4.Click
        path = ComboBox1.Text
        Dim s As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        ' A fresh Rect equals the default range value, so comparing against it detects a mode
        ' whose area was never picked.
        Dim emptyRect As Rect = New Rect
        If Me.chkRegionAll.Checked Then
            range = New Rect
        ElseIf cmbRegion.SelectedIndex = 2 Then
            range = MainFuncs.FindRange()
        Else
            ' For indices 1 and 0 the area must already have been set through btnRegion. If it is
            ' still zero, a message is shown and the dialog stays open. For example, a selection
            ' in which no entity reports extents leaves range at (0,0)-(0,0) and is refused here.
            If cmbRegion.SelectedIndex = 1 And range = emptyRect Then
                Dim result As DialogResult = System.Windows.Forms.MessageBox.Show(TreeNodeSerializer.NavigateCondition(47418))
                Return
            End If
            If cmbRegion.SelectedIndex = 0 And range = emptyRect Then
                Dim result As DialogResult = System.Windows.Forms.MessageBox.Show(TreeNodeSerializer.NavigateCondition(47469))
                Return
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Dispose()

    End Sub


    ''' <summary>
    ''' Hiding the region controls matches the whole-drawing mode, where range is reset to zero on
    ''' OK.
    ''' </summary>
    Private Sub chkRegionAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRegionAll.CheckedChanged
        If Me.chkRegionAll.Checked Then
            cmbRegion.Visible = False
            btnRegion.Visible = False
        Else
            cmbRegion.Visible = True
            btnRegion.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The order of these three entries fixes the meaning of the indices used elsewhere: 0 is the
    ''' two-point window, 1 is the selection extents, and 2 is FindRange.
    ''' </summary>
    Private Sub ContextInvoker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbRegion.Items.AddRange(New Object() {TreeNodeSerializer.NavigateCondition(47512), TreeNodeSerializer.NavigateCondition(47527), TreeNodeSerializer.NavigateCondition(47538)})

        ' Setting the index raises SelectedIndexChanged, which resets range and sets the button
        ' caption before the checkbox change hides the controls.
        cmbRegion.SelectedIndex = 0
        Me.chkRegionAll.Checked = True
        range = New Rect
    End Sub

    ''' <summary>
    ''' Any change of mode discards an area picked for the previous mode, so OK never uses bounds
    ''' from another mode.
    ''' </summary>
    Private Sub cmbRegion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRegion.SelectedIndexChanged
        range = New Rect
        If cmbRegion.SelectedIndex = 0 Or cmbRegion.SelectedIndex = 1 Then
            btnRegion.Visible = True
            If cmbRegion.SelectedIndex = 0 Then
                btnRegion.Text = TreeNodeSerializer.NavigateCondition(47549)
            End If
            If cmbRegion.SelectedIndex = 1 Then
                btnRegion.Text = TreeNodeSerializer.NavigateCondition(47527)
            End If

        Else
            btnRegion.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds range from editor input for the current mode. A cancelled prompt leaves range
    ''' unchanged.
    ''' </summary>
    Private Sub btnRegion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRegion.Click
        Dim s As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim minx As Double = 0, miny As Double = 0, maxx As Double = 0, maxy As Double = 0
        If cmbRegion.SelectedIndex = 1 Then
            Dim psr As PromptSelectionResult = s.Editor.GetSelection()
            If psr.Status = PromptStatus.OK Then

                Dim ss As HostMgd.EditorInput.SelectionSet = psr.Value
                Dim count As Integer = ss.Count

                ' Entities are only opened for read inside this transaction, and it is disposed
                ' without a commit.
                Using objtr As Teigha.DatabaseServices.Transaction = s.TransactionManager.StartTransaction()
                    Dim objid As Teigha.DatabaseServices.ObjectId
                    Dim acent As Teigha.DatabaseServices.Entity
                    Dim extImage As Teigha.DatabaseServices.Extents3d
                    Dim seeded As Boolean = False


                    For i = 0 To count - 1
                        objid = ss(i).ObjectId
                        acent = DirectCast(objtr.GetObject(objid, Teigha.DatabaseServices.OpenMode.ForRead), Teigha.DatabaseServices.Entity)
                        Try
                            ' Entities whose GeometricExtents throws are skipped and do not affect
                            ' the bounds.
                            extImage = acent.GeometricExtents
                        Catch ex As Teigha.Runtime.Exception
                            Continue For
                        End Try

                        ' The first entity with extents seeds the bounds and later ones only widen
                        ' them. For example, extents (0,0)-(10,5) and (-2,3)-(4,8) give (-2,0)-(10,8).
                        If Not seeded Then
                            seeded = True
                            minx = extImage.MinPoint.X
                            maxx = extImage.MaxPoint.X
                            miny = extImage.MinPoint.Y
                            maxy = extImage.MaxPoint.Y
                        Else
                            If minx > extImage.MinPoint.X Then
                                minx = extImage.MinPoint.X
                            End If
                            If miny > extImage.MinPoint.Y Then
                                miny = extImage.MinPoint.Y
                            End If

                            If maxx < extImage.MaxPoint.X Then
                                maxx = extImage.MaxPoint.X
                            End If
                            If maxy < extImage.MaxPoint.Y Then
                                maxy = extImage.MaxPoint.Y
                            End If

                        End If


                    Next

                End Using

                ' Only X and Y are kept, so Z is dropped. If no entity had extents, the bounds
                ' stay at zero and the Rect equals the default one.
                Me.range = New Rect(New System.Windows.Point(minx, miny), New System.Windows.Point(maxx, maxy))

            End If
        ElseIf cmbRegion.SelectedIndex = 0 Then
            ' The window is picked in two steps: GetPoint takes the first corner, then GetCorner
            ' takes the opposite corner relative to it. Cancelling either prompt leaves range as
            ' it was.
            Dim pr As HostMgd.EditorInput.PromptPointResult = s.Editor.GetPoint(TreeNodeSerializer.NavigateCondition(38193))
            If pr.Status = PromptStatus.OK Then
                Dim point3D As Teigha.Geometry.Point3d = pr.Value
                Dim pr2 As HostMgd.EditorInput.PromptPointResult = s.Editor.GetCorner(TreeNodeSerializer.NavigateCondition(38193), point3D)
                If pr2.Status = PromptStatus.OK Then
                    Dim endPoint As Teigha.Geometry.Point3d = pr2.Value
                    ' Orders the corners so the min values are the smaller ones. For example,
                    ' corners (10,8) then (2,3) give minx 2, maxx 10, miny 3 and maxy 8.
                    If endPoint.X > point3D.X Then
                        minx = point3D.X
                        maxx = endPoint.X
                    Else
                        minx = endPoint.X
                        maxx = point3D.X
                    End If
                    If endPoint.Y > point3D.Y Then
                        miny = point3D.Y
                        maxy = endPoint.Y
                    Else
                        miny = endPoint.Y
                        maxy = point3D.Y
                    End If
                    range = New Rect(New System.Windows.Point(minx, miny), New System.Windows.Point(maxx, maxy))
                End If
            End If
        End If


    End Sub
End Class
