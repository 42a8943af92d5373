' A dialog that lets the user choose drawing entities by layer. When the form closes, the
' ComboBox1 text is in _Answer and the chosen ids are in ObjectsCreated. The constructor checks
' each configured layer name and fills ComboBox1 with the non-empty ones. It then gathers
' per-layer lists through EntityTools.Collect and preselects a TypeParcel entry from the first
' layer that yielded anything. CommandButton4 closes with an empty answer, and CommandButton2
' hands selection to MethodLoader.PickEntities. CommandButton5 maps the TypeParcel and cboNumbers
' positions onto the gathered lists.
Imports Teigha.DatabaseServices
Imports Teigha.BoundaryRepresentation
Imports Teigha.Colors
Imports Teigha.Geometry

Partial Public Class WindowLayout

    ''' <summary>
    ''' Set to ComboBox1.Text by CommandButton2 and CommandButton5, and reset to empty by
    ''' CommandButton4.
    ''' </summary>
    Public _Answer As String = ""
    ''' <summary>
    ''' CommandButton5 replaces this list with the result of a selection call rather than adding to
    ''' it, while CommandButton2 passes it to MethodLoader.PickEntities and then checks its Count.
    ''' </summary>
    Public ObjectsCreated As New List(Of ObjectId)
    ''' <summary>
    ''' These lists are filled once in the constructor and come in pairs per layer, such as
    ''' prefixes_parcels_list and layers_list, which both come from layerNames(0) with the second
    ''' call adding True; CommandButton5 indexes them by cboNumbers position minus one.
    ''' </summary>
    Dim prefixes_parcels_list As New List(Of Object)
    Dim layers_list As New List(Of Object)
    Dim centroids_list As New List(Of Object)
    Dim lines_list As New List(Of Object)
    Dim raster_ros_list As New List(Of Object)
    Dim parcels_list As New List(Of Object)
    Dim layers_list2 As New List(Of Object)
    Dim points_list As New List(Of Object)
    Dim blocks_list As New List(Of Object)
    ''' <summary>
    ''' When cboNumbers has this item selected, CommandButton5 returns before selecting anything and
    ''' the form stays open.
    ''' </summary>
    Dim rosext As String = "ast"

    Public Sub New()
        InitializeComponent()
        _Answer = ""
        Dim a As String
        ' Empty slots are skipped, so ComboBox1 positions need not match AssemblySet.layerNames indices.
        ' Slot 6 is never offered.
        If AssemblySet.layerNames(0) <> "" Then
            a = CStr(AssemblySet.layerNames(0))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If AssemblySet.layerNames(1) <> "" Then
            a = CStr(AssemblySet.layerNames(1))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If AssemblySet.layerNames(2) <> "" Then
            a = CStr(AssemblySet.layerNames(2))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If AssemblySet.layerNames(3) <> "" Then
            a = CStr(AssemblySet.layerNames(3))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If AssemblySet.layerNames(4) <> "" Then
            a = CStr(AssemblySet.layerNames(4))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If AssemblySet.layerNames(5) <> "" Then
            a = CStr(AssemblySet.layerNames(5))
            BitmapTable.CheckLayer(a)
            ComboBox1.Items.Add(a)
        End If
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = 0
        End If
        ' Seven entries, one for each index 0 to 6 tested in CommandButton5_Click against
        ' AssemblySet.layerNames(0) to (6).
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        ' Every list is gathered here at construction and reused later by CommandButton5;
        ' layerNames(6) is collected too, even though it is never offered in ComboBox1.
        Me.prefixes_parcels_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(0)))
        Me.layers_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(0)), True)
        Me.layers_list2 = EntityTools.Collect("", CStr(AssemblySet.layerNames(2)))
        Me.points_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(3)))
        Me.centroids_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(1)))
        Me.lines_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(1)), True)
        Me.blocks_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(4)), True)
        Me.raster_ros_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(5)), True)
        Me.parcels_list = EntityTools.Collect("", CStr(AssemblySet.layerNames(6)), True)
        ' The earliest layer with any items wins. For example, if layer 0 yields nothing but layer
        ' 1 has only lines, entry 1 is chosen; if every list is empty, entry 0 is kept.
        If prefixes_parcels_list.Count > 0 Or layers_list.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf centroids_list.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf lines_list.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf layers_list2.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf points_list.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf blocks_list.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        ElseIf raster_ros_list.Count > 0 Then
            TypeParcel.SelectedIndex = 5
        ElseIf parcels_list.Count > 0 Then
            TypeParcel.SelectedIndex = 6
        Else
            TypeParcel.SelectedIndex = 0
        End If
        ' The handler is attached only after the initial SelectedIndex is assigned, so that
        ' assignment does not raise it.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf TypeParcel_SelectedIndexChanged
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        _Answer = ""
        Me.Close()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' _Answer is updated either way, but the form closes only when at least one id came back,
        ' so an empty pick leaves the dialog open for another try.
        MethodLoader.PickEntities(Me, ObjectsCreated)
        _Answer = ComboBox1.Text
        If ObjectsCreated.Count = 0 Then
            Return
        End If
        Me.Close()
    End Sub

    Private Sub CommandButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        _Answer = ComboBox1.Text
        If cboNumbers.SelectedItem = rosext Then
            Return
        End If
        ' With no cboNumbers selection there is nothing to map, so the form stays open and
        ' ObjectsCreated is unchanged.
        If cboNumbers.SelectedIndex < 0 Then
            Return
        End If
        ' Entry 0 means everything on the layer. Entries 1 to the first list's Count take that
        ' list's item at index minus one, and later entries fall through to the second list. For
        ' example, with 3 prefixes, entry 2 gives prefixes_parcels_list(1) and entry 5 gives
        ' layers_list(5 - 1 - 3) = layers_list(1).
        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(0)))
            ElseIf prefixes_parcels_list.Count >= cboNumbers.SelectedIndex Then
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(0)), CStr(prefixes_parcels_list(cboNumbers.SelectedIndex - 1)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(0)), True, layers_list(cboNumbers.SelectedIndex - 1 - prefixes_parcels_list.Count))
            End If
        End If
        ' Uses the same two-list scheme as type 0, with centroids_list first and lines_list after
        ' it.
        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(1)))
            ElseIf centroids_list.Count >= cboNumbers.SelectedIndex Then
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(1)), CStr(centroids_list(cboNumbers.SelectedIndex - 1)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(1)), True, lines_list(cboNumbers.SelectedIndex - 1 - centroids_list.Count))
            End If
        End If
        If TypeParcel.SelectedIndex = 2 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(2)))
            End If
        End If
        ' From here on each type has a single list, so entry n maps directly to item n - 1.
        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(3)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(3)), CStr(points_list(cboNumbers.SelectedIndex - 1)))
            End If
        End If
        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(4)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(4)), True, blocks_list(cboNumbers.SelectedIndex - 1))
            End If
        End If
        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(5)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(5)), True, raster_ros_list(cboNumbers.SelectedIndex - 1))
            End If
        End If
        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.ObjectsCreated = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(6)))
            Else
                Me.ObjectsCreated = EntityTools.Collect("", CStr(AssemblySet.layerNames(6)), True, parcels_list(cboNumbers.SelectedIndex - 1))
            End If
        End If
        ' The form closes after any mapped choice, whatever ObjectsCreated now holds, unlike
        ' CommandButton2, which stays open on an empty result.
        Me.Close()
    End Sub
End Class
