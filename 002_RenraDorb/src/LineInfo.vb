' A dialog that collects options and hands them back to its caller through public fields and
' through AddinManager once it is hidden. On load it fills four lists from the shared
' AddinManager.ep entries, scans the objects in AddinManager.et to preselect a parcel type, and
' resets the shared flags. Check boxes and radio buttons then mirror their state into those fields
' and into AddinManager.uriDisposed. Button1 hides the form with execution set to True, while
' Button2 hides it with execution left False from Load, so the caller reads execution after the
' dialog closes. Button3 lets the user pick in the drawing and puts the result in TextBox2.
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports AcadApp = HostMgd.ApplicationServices.Application

Partial Public Class LineInfo

    ''' <summary>
    ''' Mirrors CheckBox1, and Load resets it to False.
    ''' </summary>
    Public valBuildTPlin As Boolean
    ''' <summary>
    ''' Becomes True only through Button1, and Load resets it to False.
    ''' </summary>
    Public execution As Boolean
    ''' <summary>
    ''' Mirrors CheckBox3, and Load resets it to False.
    ''' </summary>
    Public valInfoTPlin As Boolean
    ''' <summary>
    ''' Set in Load to 0 when the selection has no circle and no bulged polyline, 1 when it has a
    ''' bulged polyline but no circle, and 2 when it has any circle.
    ''' </summary>
    Public valInfoPrclNumber As Integer
    Dim listParcelNumbers As New List(Of Object)
    Dim listUtilTrue As New List(Of Object)
    Dim listSta As New List(Of Object)
    Dim listDist As New List(Of Object)
    ''' <summary>
    ''' Holds the cboNumbers index, taken only while TypeParcel is at index 0 or 3, and Load resets
    ''' it to 0.
    ''' </summary>
    Dim valCheckBlock As Integer
    ''' <summary>
    ''' Holds the last txtNumbers text that passed validation, which is restored when a new entry
    ''' fails.
    ''' </summary>
    Dim valParcelNumber As String

    Public Sub New()
        InitializeComponent()
        ' Seeds the fallback that txtNumbers_LostFocus restores before any valid entry exists.
        valParcelNumber = ""
        CheckBox2.Text = "Parcels fitting to number"
        CheckBox1.Text = "All parcels in selection"
        CheckBox3.Text = "All polylines in selection"
        ' SelectionChangeCommitted is raised only by user choices, so setting SelectedIndex in
        ' Load does not trigger this handler.
        AddHandler TypeParcel.SelectionChangeCommitted, AddressOf CleanPciture
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        execution = True
        Me.Hide()

    End Sub

    Private Sub Automatic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Automatic.CheckedChanged
        ' Stores 0 for manual mode, or 1 to 3 for whichever radio button is checked.
        If Manual.Checked Then
            GroupBox1.Enabled = False
            AddinManager.uriDisposed = 0
        Else
            GroupBox1.Enabled = True
            If RadioButton1.Checked Then
                AddinManager.uriDisposed = 1
            ElseIf RadioButton2.Checked Then
                AddinManager.uriDisposed = 2
            ElseIf RadioButton3.Checked Then
                AddinManager.uriDisposed = 3
            End If
            Automatic.Enabled = True
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            valInfoTPlin = True
        Else
            valInfoTPlin = False
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            valBuildTPlin = True
        Else
            valBuildTPlin = False
        End If
    End Sub

    Private Sub rbtNewXdata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNewXdata.CheckedChanged
        ' When this button is cleared only cboNumbers changes, because the other two handlers
        ' disable Label1, TextBox2 and Button3.
        If rbtNewXdata.Checked Then
            cboNumbers.Enabled = False
            Label1.Enabled = True
            TextBox2.Enabled = True
            Button3.Enabled = True
        Else
            cboNumbers.Enabled = True
        End If
    End Sub

    Private Sub rbtExistXdata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtExistXdata.CheckedChanged
        ' This runs on both check and uncheck.
        Label1.Enabled = False
        TextBox2.Enabled = False
        Button3.Enabled = False
    End Sub

    Private Sub rbtNoDelXdata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNoDelXdata.CheckedChanged
        Label1.Enabled = False
        TextBox2.Enabled = False
        Button3.Enabled = False
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        AddinManager.uriDisposed = 1
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        AddinManager.uriDisposed = 2
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        AddinManager.uriDisposed = 3
    End Sub

    Private Sub LineInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim id As ObjectId
        Dim tr As Transaction
        Dim ent As Entity
        Dim pl As Polyline
        ' Each list is built from a key name and one of the first four AddinManager.ep entries.
        listParcelNumbers = RebuildPackage("PARCELNO", SolutionScope.CloseToolbox(AddinManager.ep(0)))
        listUtilTrue = RebuildPackage("UTILTRUE", SolutionScope.CloseToolbox(AddinManager.ep(1)))
        listSta = RebuildPackage("STA", SolutionScope.CloseToolbox(AddinManager.ep(2)))
        listDist = RebuildPackage("DIST", SolutionScope.CloseToolbox(AddinManager.ep(3)))
        ' The count is appended to whatever text Label2 already holds.
        Label2.Text = Label2.Text & AddinManager.et.Count.ToString() & " objects"
        'Determinate the type Parcel Line, Parcel Arc or Circle
        valInfoPrclNumber = 0
        doc = AcadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        ' This transaction is a read-only pass, and committing it ends it without changes.
        tr = db.TransactionManager.StartTransaction()
        Using tr
            For Each id In AddinManager.et
                ent = CType(tr.GetObject(id, OpenMode.ForRead), Entity)
                If TypeOf ent Is Polyline Then
                    pl = CType(ent, Polyline)
                    ' The = 0 guard keeps a bulged polyline from replacing a 2 set by an earlier
                    ' circle, so a circle always wins. For example, a bulged polyline then a
                    ' circle gives 1 then 2, while a circle then a bulged polyline stays at 2.
                    If pl.HasBulges = True And valInfoPrclNumber = 0 Then
                        valInfoPrclNumber = 1
                    End If
                ElseIf TypeOf ent Is Circle Then
                    valInfoPrclNumber = 2
                End If
            Next
            tr.Commit()
        End Using
        ' Resets the shared and public state so values from a previous run do not carry over.
        AddinManager.es = False
        AddinManager.uriDisposed = 1
        execution = False
        valBuildTPlin = False
        valInfoTPlin = False
        ' The order of these items fixes the indices used below and in
        ' cboNumbers_SelectionChangeCommitted, where 0 is Lines and 3 is Lines with block.
        TypeParcel.Items.Add("Lines")
        TypeParcel.Items.Add("Arcs")
        TypeParcel.Items.Add("Circle")
        TypeParcel.Items.Add("Lines with block")
        TypeParcel.Items.Add("Arcs with block")
        TypeParcel.Items.Add("Arcs and lines")
        TypeParcel.Items.Add("Circle with block")
        TypeParcel.Items.Add("Circle and lines")
        valCheckBlock = 0
        ' The default index comes from the geometry, then matching AddinManager.eq against ep(4)
        ' to ep(7) refines it. For example, a value of 1 with eq equal to ep(5) ends at index 4,
        ' Arcs with block, while a value of 2 with the same eq ends at index 7, Circle and lines.
        If valInfoPrclNumber = 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf valInfoPrclNumber = 1 Then
            TypeParcel.SelectedIndex = 1
            If AddinManager.eq = AddinManager.ep(4) Then
                TypeParcel.SelectedIndex = 3
            ElseIf AddinManager.eq = AddinManager.ep(5) Then
                TypeParcel.SelectedIndex = 4
            ElseIf AddinManager.eq = AddinManager.ep(6) Then
                TypeParcel.SelectedIndex = 5
            End If
        Else
            TypeParcel.SelectedIndex = 2
            If AddinManager.eq = AddinManager.ep(4) Then
                TypeParcel.SelectedIndex = 6
            ElseIf AddinManager.eq = AddinManager.ep(5) Then
                TypeParcel.SelectedIndex = 7
            ElseIf AddinManager.eq = AddinManager.ep(6) Then
                TypeParcel.SelectedIndex = 3
            ElseIf AddinManager.eq = AddinManager.ep(7) Then
                TypeParcel.SelectedIndex = 4
            End If
        End If

    End Sub

    'change letter of parcal from A to B, C and so on
    Private Sub txtNumbers_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumbers.LostFocus
        Dim cond As Boolean
        Dim i As Integer
        cond = True
        ' Empty text skips this loop and is then rejected by the blank check. Char.IsLetter
        ' accepts any Unicode letter, not only A to Z, so "AB1" fails at '1' while "ÄB" passes.
        For i = 0 To Len(txtNumbers.Text) - 1
            If Char.IsLetter(txtNumbers.Text.Chars(i)) = False Then
                cond = False
                Exit For
            End If
        Next
        If cond = True Then
            If Len(txtNumbers.Text) > 10 Then
                cond = False
            End If
        End If
        If cond = True Then
            If Trim(txtNumbers.Text) = "" Then
                cond = False
            ElseIf txtNumbers.Text.Length > 12 Then
                cond = False
            End If
        End If
        If cond = True Then
            valParcelNumber = txtNumbers.Text
        Else
            ' Puts back the last accepted value, or the empty starting value if none was accepted
            ' yet.
            txtNumbers.Text = valParcelNumber
            MessageBox.Show("Enter character A to Z, Without numbers And it should have maximum " & DatabaseStack.pathPosition & " letters", "Error")
        End If

    End Sub

    Private Sub chkNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNumber.CheckedChanged
        txtNumbers.Enabled = chkNumber.Checked
        chkNumberChange.Enabled = chkNumber.Checked
    End Sub

    Private Sub cboNumbers_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNumbers.SelectionChangeCommitted
        ' For other parcel types the choice is ignored and valCheckBlock keeps its previous value.
        If TypeParcel.SelectedIndex = 0 Or TypeParcel.SelectedIndex = 3 Then
            valCheckBlock = cboNumbers.SelectedIndex

        End If

    End Sub


    ''' <summary>
    ''' This enables txtNumbers as well, but only while chkNumber is checked, as
    ''' chkNumber_CheckedChanged does.
    ''' </summary>
    Private Sub chkAllWithoutN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllWithoutN.CheckedChanged
        ' chkNumberChange is not touched here, so it keeps the state chkNumber_CheckedChanged last
        ' gave it.
        chkNumber.Enabled = chkAllWithoutN.Checked
        txtNumbers.Enabled = chkAllWithoutN.Checked AndAlso chkNumber.Checked
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim acCurDb As Teigha.DatabaseServices.Database
        Dim ThisDrawing As Document = AcadApp.DocumentManager.MdiActiveDocument
        acCurDb = ThisDrawing.Database
        Dim Ed As Editor = ThisDrawing.Editor
        ' This lets the user work in the drawing while the dialog waits, and disposing it at End
        ' Using returns to the dialog, including on Exit Sub.
        Using userInteraction As EditorUserInteraction = Ed.StartUserInteraction(Me)
            Dim listEntities As List(Of Object)
            'Pick the block to Edit
            Dim selectedIds As List(Of ObjectId) = New List(Of ObjectId)
            ' selectedIds is expected to be filled by this call, and an empty list means nothing
            ' was picked and nothing changes.
            MethodLoader.CloseToolbox(selectedIds)
            If selectedIds.Count = 0 Then
                Exit Sub
            End If
            Dim blockName As String = "BLOCK"
            ' Only the first picked id is used.
            Dim blockId As ObjectId = selectedIds(0)

            Dim level As List(Of Integer) = Nothing
            Dim listBlockReferences As List(Of Object) = Nothing

            ' level and listBlockReferences start as Nothing, and element 0 of the returned list
            ' is what TextBox2 shows.
            listEntities = DetermineBlockInformation(blockName, blockId, level, listBlockReferences)

            TextBox2.Text = CStr(listEntities(0))
        End Using

        ' Brings the dialog back to the front after picking, which the early exit skips.
        Me.Activate()
    End Sub

End Class
