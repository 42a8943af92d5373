Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports AcAp = Autodesk.AutoCAD.ApplicationServices.Application

Public Class ConnectionDesigner

    ''' <summary>
    ''' This value is read by the caller after the dialog closes, together with ObjID.
    ''' </summary>
    Public ramal_name As String = ""
    Public ObjID As New List(Of ObjectId)
    Dim list_type1 As New List(Of Object)
    Dim list_type1_alt As New List(Of Object)
    Dim list_type2 As New List(Of Object)
    Dim list_type2_alt As New List(Of Object)
    Dim list_type6 As New List(Of Object)
    Dim list_type7 As New List(Of Object)
    Dim list_type3 As New List(Of Object)
    Dim list_type4 As New List(Of Object)
    Dim list_type5 As New List(Of Object)
    Dim separator_item As String = ""

    Public Sub New()
        InitializeComponent()
        ramal_name = ""
        Dim layer_name As String
        ' Slots 1 to 6 of layer_table are branch layers. Empty slots are skipped, and each name is
        ' passed to check_layer before it is listed.
        If layer_table(1) <> "" Then
            layer_name = CStr(layer_table(1))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If layer_table(2) <> "" Then
            layer_name = CStr(layer_table(2))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If layer_table(3) <> "" Then
            layer_name = CStr(layer_table(3))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If layer_table(4) <> "" Then
            layer_name = CStr(layer_table(4))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If layer_table(5) <> "" Then
            layer_name = CStr(layer_table(5))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If layer_table(6) <> "" Then
            layer_name = CStr(layer_table(6))
            check_layer(layer_name)
            ComboBox1.Items.Add(layer_name)
        End If
        If ComboBox1.Items.Count <> 0 Then
            ComboBox1.SelectedIndex = 0
        End If

        TypeParcel.Items.Add("Tipo 1")
        TypeParcel.Items.Add("Tipo 2")
        TypeParcel.Items.Add("Tipo 3")
        TypeParcel.Items.Add("Tipo 4")
        TypeParcel.Items.Add("Tipo 5")
        TypeParcel.Items.Add("Tipo 6")
        TypeParcel.Items.Add("Tipo 7")

        list_type1 = get_block_values("BLOCK_A", CStr(layer_table(7)))
        list_type1_alt = get_block_values("BLOCK_A", CStr(layer_table(7)), True)
        list_type3 = get_block_values("BLOCK_C", CStr(layer_table(8)))
        list_type4 = get_block_values("BLOCK_D", CStr(layer_table(9)))
        list_type2 = get_block_values("BLOCK_B", CStr(layer_table(10)))
        list_type2_alt = get_block_values("BLOCK_B", CStr(layer_table(10)), True)
        list_type5 = get_block_values("BLOCK_E", CStr(layer_table(11)), True)
        list_type6 = get_block_values("BLOCK_A", CStr(layer_table(12)), True)
        list_type7 = get_block_values("BLOCK_A", CStr(layer_table(13)), True)

        ' The first type that has block values wins, in this order. Tipo 2 is chosen from either
        ' of its two lists. If nothing is found, Tipo 1 is the default.
        If list_type1.Count > 0 Or list_type1_alt.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf list_type2.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf list_type2_alt.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf list_type3.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf list_type4.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf list_type5.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        ElseIf list_type6.Count > 0 Then
            TypeParcel.SelectedIndex = 5
        ElseIf list_type7.Count > 0 Then
            TypeParcel.SelectedIndex = 6
        Else
            TypeParcel.SelectedIndex = 0
        End If
        ' The handler is attached after the default type is set, so that first choice does not
        ' reach it through this subscription.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf TypeParcel_SelectedIndexChanged
    End Sub

    Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        ' Cancel clears the name, so the caller sees an empty ramal_name.
        ramal_name = ""
        Me.Close()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        update_selection(Me, ObjID)
        ramal_name = ComboBox1.Text
        ' The dialog closes only when the selection is not empty. ramal_name is already set either
        ' way.
        If ObjID.Count = 0 Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        ramal_name = ComboBox1.Text
        ' Picking the separator entry leaves the dialog open and ObjID untouched.
        If cboNumbers.SelectedItem = separator_item Then
            Exit Sub
        End If
        If cboNumbers.SelectedIndex < 0 Then Exit Sub

        ' Service types map to layer_table slots: Tipo 1 to 7, Tipo 2 to 10, Tipo 3 to 8, Tipo 4
        ' to 9, Tipo 5 to 11, Tipo 6 to 12, Tipo 7 to 13.
        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(7)))
            ElseIf list_type1.Count >= cboNumbers.SelectedIndex Then
                ObjID = select_blocks("BLOCK_A", CStr(layer_table(7)), CStr(list_type1(cboNumbers.SelectedIndex - 1)))
            Else
                ObjID = select_blocks("BLOCK_A", CStr(layer_table(7)), True, list_type1_alt(cboNumbers.SelectedIndex - 1 - list_type1.Count))
            End If
        End If

        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(10)))
            ElseIf list_type2.Count >= cboNumbers.SelectedIndex Then
                ObjID = select_blocks("BLOCK_B", CStr(layer_table(10)), CStr(list_type2(cboNumbers.SelectedIndex - 1)))
            Else
                ObjID = select_blocks("BLOCK_B", CStr(layer_table(10)), True, list_type2_alt(cboNumbers.SelectedIndex - 1 - list_type2.Count))
            End If
        End If

        If TypeParcel.SelectedIndex = 2 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(8)))
            End If
        End If

        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(9)))
            Else
                ObjID = select_blocks("BLOCK_D", CStr(layer_table(9)), CStr(list_type4(cboNumbers.SelectedIndex - 1)))
            End If
        End If

        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(11)))
            Else
                ObjID = select_blocks("BLOCK_E", CStr(layer_table(11)), True, list_type5(cboNumbers.SelectedIndex - 1))
            End If
        End If

        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(12)))
            Else
                ObjID = select_blocks("BLOCK_A", CStr(layer_table(12)), True, list_type6(cboNumbers.SelectedIndex - 1))
            End If
        End If

        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                ObjID = select_by_layer(CStr(layer_table(13)))
            Else
                ObjID = select_blocks("BLOCK_A", CStr(layer_table(13)), True, list_type7(cboNumbers.SelectedIndex - 1))
            End If
        End If

        Me.Close()
    End Sub

End Class
