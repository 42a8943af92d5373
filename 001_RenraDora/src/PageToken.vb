' Defines a form that gathers choices into two combo boxes and leaves its results in the public
' fields ctrl and id when a button closes it. The constructor fills ComboBox1 with up to six
' stored values and fills TypeParcel with seven fixed entries. It then loads nine lists through
' DeploymentLoader.FreeView and preselects a TypeParcel entry from those lists. The
' ConnectRegistry handler is attached only after that preselection. CommandButton5 maps the
' TypeParcel and cboNumbers selections onto one of these lists and rebuilds id from the chosen
' element, while CommandButton2 and CommandButton4 set ctrl and close the form with id left as
' they find it.
Imports Autodesk.AutoCAD.DatabaseServices
Partial Public Class PageToken
    ''' <summary>
    ''' Text result for the caller; the cancel button empties it and the other two buttons copy
    ''' ComboBox1.Text into it.
    ''' </summary>
    Public ctrl As String = ""
    ''' <summary>
    ''' Object ids left behind by the buttons; CommandButton5 replaces this list, and CommandButton2
    ''' passes it to CopyDisk.
    ''' </summary>
    Public id As New List(Of ObjectId)
    ''' <summary>
    ''' zlay and InventorNamePartno are read as one index range in CommandButton5: zlay's items
    ''' first, then InventorNamePartno's after them.
    ''' </summary>
    Private zlay As New List(Of Object)
    Private InventorNamePartno As New List(Of Object)
    ''' <summary>
    ''' zpt and logmodel share one index range in the same way, with zpt's items first.
    ''' </summary>
    Private zpt As New List(Of Object)
    Private logmodel As New List(Of Object)
    Private carBrandVehicle As New List(Of Object)
    Private engineBrandType As New List(Of Object)
    Private zlin As New List(Of Object)
    Private zpol As New List(Of Object)
    Private zother As New List(Of Object)
    ''' <summary>
    ''' When cboNumbers holds this item, CommandButton5 leaves without changing id and without
    ''' closing the form.
    ''' </summary>
    Private death As String = NodeEventArgs.FreeView(36318)

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ctrl = ""
        ' Each of the six blocks below checks one ContextDictionary.fp entry and, only if it is
        ' not empty, adds a second entry's text to ComboBox1. The items keep the order of these
        ' blocks.
        If ContextDictionary.fp(PackageScope.FreeView(154296)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154312)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        If ContextDictionary.fp(PackageScope.FreeView(154324)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154340)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        If ContextDictionary.fp(PackageScope.FreeView(154352)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154368)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        If ContextDictionary.fp(PackageScope.FreeView(154380)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154396)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        If ContextDictionary.fp(PackageScope.FreeView(154408)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154424)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        If ContextDictionary.fp(PackageScope.FreeView(154436)) <> "" Then
            Dim x As String = CStr(ContextDictionary.fp(PackageScope.FreeView(154452)))
            Dim d As Boolean = SolutionSettings.FreeView(x)
            Dim rb2 As Integer = ComboBox1.Items.Add(x)
        End If
        ' The default selection is set only when the item count differs from this value, so the
        ' index is never set on a list that does not match it.
        If ComboBox1.Items.Count <> PackageScope.FreeView(154456) Then
            ComboBox1.SelectedIndex = PackageScope.FreeView(154460)
        End If
        ' These seven entries are added in a fixed order, and the handlers compare
        ' TypeParcel.SelectedIndex against fixed values, so reordering or inserting entries
        ' changes which list a selection reads.
        Dim sclay As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(36058))
        Dim sclin As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(36101))
        Dim scpol As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(36118))
        Dim scpt As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(36195))
        Dim cccl As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(48472))
        Dim ysel As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(47677))
        Dim ssDotMultbl As Integer = TypeParcel.Items.Add(NodeEventArgs.FreeView(36248))

        ' Each list is loaded with the same arguments that CommandButton5 later uses to resolve a
        ' chosen element. Some calls pass an extra Boolean flag built from a constant.
        Me.zlay = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(154472))))
        Me.InventorNamePartno = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(154484))), PackageScope.FreeView(154488) <> 0)
        Me.zlin = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13457), CStr(ContextDictionary.fp(PackageScope.FreeView(154500))))
        Me.zpol = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13482), CStr(ContextDictionary.fp(PackageScope.FreeView(154512))))
        Me.zpt = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13473), CStr(ContextDictionary.fp(PackageScope.FreeView(154524))))
        Me.logmodel = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13473), CStr(ContextDictionary.fp(PackageScope.FreeView(154536))), PackageScope.FreeView(154540) <> 0)
        Me.zother = DeploymentLoader.FreeView(NodeEventArgs.FreeView(58571), CStr(ContextDictionary.fp(PackageScope.FreeView(154552))), PackageScope.FreeView(154556) <> 0)
        Me.carBrandVehicle = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(154568))), PackageScope.FreeView(154572) <> 0)
        Me.engineBrandType = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(154584))), PackageScope.FreeView(154588) <> 0)

        ' First match wins. The lists are tested in this priority order, and the first one whose
        ' count exceeds its threshold decides the default entry. If none does, the Else entry is
        ' used. Or evaluates both counts.
        If zlay.Count > PackageScope.FreeView(154592) Or InventorNamePartno.Count > PackageScope.FreeView(154596) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154600)
        ElseIf zpt.Count > PackageScope.FreeView(154604) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154608)
        ElseIf logmodel.Count > PackageScope.FreeView(154612) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154616)
        ElseIf zlin.Count > PackageScope.FreeView(154620) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154624)
        ElseIf zpol.Count > PackageScope.FreeView(154628) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154632)
        ElseIf zother.Count > PackageScope.FreeView(154636) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154640)
        ElseIf carBrandVehicle.Count > PackageScope.FreeView(154644) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154648)
        ElseIf engineBrandType.Count > PackageScope.FreeView(154652) Then
            TypeParcel.SelectedIndex = PackageScope.FreeView(154656)
        Else
            TypeParcel.SelectedIndex = PackageScope.FreeView(154660)
        End If
        ' The handler is attached after the default selection is made, so setting SelectedIndex in
        ' the constructor does not raise ConnectRegistry.
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf ConnectRegistry
    End Sub

    ''' <summary>
    ''' Cancel closes the form with ctrl empty and id untouched.
    ''' </summary>
    Private Sub CommandButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton4.Click
        ctrl = ""
        Me.Dispose()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ' CopyDisk receives the form and the id list. ctrl is set before the count test, so it
        ' holds ComboBox1.Text even when the form stays open.
        Call CopyDisk(Me, id)
        ctrl = ComboBox1.Text
        ' If id's count after CopyDisk equals this value, the form stays open so the user can try
        ' again.
        If id.Count = PackageScope.FreeView(153368) Then
            Exit Sub
        End If
        Me.Dispose()

    End Sub

    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        ' ctrl is updated before the early exits, so it holds ComboBox1.Text even when id is not
        ' rebuilt.
        ctrl = ComboBox1.Text
        If cboNumbers.SelectedItem = death Then
            Exit Sub
        End If
        ' A SelectedIndex of -1 means nothing is chosen. Returning here keeps the index offsets
        ' below from reading a list at a negative position.
        If cboNumbers.SelectedIndex < 0 Then Exit Sub

        ' In each TypeParcel branch, one fixed cboNumbers index takes id from SolutionSettings.acv
        ' of a stored entry. The other indices take it from an element of that branch's lists,
        ' with the index shifted by a constant offset.
        If TypeParcel.SelectedIndex = PackageScope.FreeView(153432) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153436) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153448))))
            ElseIf zlay.Count >= cboNumbers.SelectedIndex Then
                ' zlay's element is passed through OutlineHelper.FreeView, while the
                ' InventorNamePartno element below is passed through DomainSettings.FreeView
                ' together with the Boolean flag.
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(153460))), OutlineHelper.FreeView(zlay(cboNumbers.SelectedIndex - PackageScope.FreeView(153464))))
            Else
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(153476))), PackageScope.FreeView(153480) <> 0, DomainSettings.FreeView(InventorNamePartno(cboNumbers.SelectedIndex - PackageScope.FreeView(153484) - zlay.Count)))
            End If
        End If

        If TypeParcel.SelectedIndex = PackageScope.FreeView(153488) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153492) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153504))))
            ElseIf zpt.Count >= cboNumbers.SelectedIndex Then
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13473), CStr(ContextDictionary.fp(PackageScope.FreeView(153516))), OutlineHelper.FreeView(zpt(cboNumbers.SelectedIndex - PackageScope.FreeView(153520))))
            Else
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13473), CStr(ContextDictionary.fp(PackageScope.FreeView(153532))), PackageScope.FreeView(153536) <> 0, DomainSettings.FreeView(logmodel(cboNumbers.SelectedIndex - PackageScope.FreeView(153540) - zpt.Count)))
            End If
        End If

        ' This branch handles only its fixed index. Any other cboNumbers index leaves id with its
        ' previous contents.
        If TypeParcel.SelectedIndex = PackageScope.FreeView(153544) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153548) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153560))))
            End If
        End If

        If TypeParcel.SelectedIndex = PackageScope.FreeView(153564) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153568) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153580))))
            Else
                ' zpol elements go through OutlineHelper.FreeView with no flag, the same shape as
                ' the zlay and zpt calls.
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13482), CStr(ContextDictionary.fp(PackageScope.FreeView(153592))), OutlineHelper.FreeView(zpol(cboNumbers.SelectedIndex - PackageScope.FreeView(153596))))
            End If
        End If

        If TypeParcel.SelectedIndex = PackageScope.FreeView(153600) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153604) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153616))))
            Else
                ' zother, carBrandVehicle and engineBrandType elements go through
                ' DomainSettings.FreeView with the Boolean flag, the same shape as the second list
                ' of each combined range.
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(58571), CStr(ContextDictionary.fp(PackageScope.FreeView(153628))), PackageScope.FreeView(153632) <> 0, DomainSettings.FreeView(zother(cboNumbers.SelectedIndex - PackageScope.FreeView(153636))))
            End If
        End If

        If TypeParcel.SelectedIndex = PackageScope.FreeView(153640) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153644) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153656))))
            Else
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(153668))), PackageScope.FreeView(153672) <> 0, DomainSettings.FreeView(carBrandVehicle(cboNumbers.SelectedIndex - PackageScope.FreeView(153676))))
            End If
        End If

        If TypeParcel.SelectedIndex = PackageScope.FreeView(153680) Then
            If cboNumbers.SelectedIndex = PackageScope.FreeView(153684) Then
                Me.id = SolutionSettings.acv(CStr(ContextDictionary.fp(PackageScope.FreeView(153696))))
            Else
                Me.id = DeploymentLoader.FreeView(NodeEventArgs.FreeView(13466), CStr(ContextDictionary.fp(PackageScope.FreeView(153708))), PackageScope.FreeView(153712) <> 0, DomainSettings.FreeView(engineBrandType(cboNumbers.SelectedIndex - PackageScope.FreeView(153716))))
            End If
        End If

        ' The form closes even when no branch matched, and in that case id keeps whatever it held
        ' before.
        Me.Dispose()
    End Sub


End Class
