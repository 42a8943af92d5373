Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.DatabaseServices

Public Class frmSelObjProperty
    Public selSet As New List(Of ObjectId)
    Public OK As Boolean
    Public IsCmdDiesel As Boolean
    Public IsCmdPlusbuss As Boolean
    Public CWriter As String
    Public Store2 As Integer
    Private Hunting As New List(Of Object)
    Private Keys As New List(Of Object)
    Private Monument As New List(Of Object)
    Private Editionname As New List(Of Object)
    Private logo As New List(Of Object)
    Private profileObject As New List(Of Object)
    Private reasonSet As New List(Of Object)
    Private sellerID As New List(Of Object)
    Private windowHeader As New List(Of Object)
    Private clearPoint As String = ""

    Public Sub New()
        InitializeComponent()
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf TypeParcel_SelectedIndexChanged
    End Sub

    Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        ' When the selection equals clearPoint, the method returns without hiding. The dialog
        ' stays open and Store2 is not changed.
        If cboNumbers.SelectedItem = clearPoint Then Exit Sub
        If cboNumbers.SelectedIndex < 0 Then Exit Sub

        ' The index in cboNumbers is mapped as follows. Index 0 gathers everything. Indices 1 to
        ' Hunting.Count pick from Hunting, and the rest pick from Keys. For example, with 3
        ' Hunting values and 2 Keys, index 2 gives Hunting(1) and index 5 gives Keys(1).
        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(0))
            ElseIf Hunting.Count >= cboNumbers.SelectedIndex Then
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(0), Hunting(cboNumbers.SelectedIndex - 1))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(0), True, Keys(cboNumbers.SelectedIndex - 1 - Hunting.Count))
            End If
            ' Store2 = 1 tells the caller that a gathering ran. It is set only when the category
            ' index is 0 to 6.
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(1))
            ElseIf Monument.Count >= cboNumbers.SelectedIndex Then
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(1), Monument(cboNumbers.SelectedIndex - 1))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(1), True, Editionname(cboNumbers.SelectedIndex - 1 - Monument.Count))
            End If
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 2 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(2))
            End If
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(3))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(3), sellerID(cboNumbers.SelectedIndex - 1))
            End If
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(4))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(4), True, windowHeader(cboNumbers.SelectedIndex - 1))
            End If
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(5))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(5), True, logo(cboNumbers.SelectedIndex - 1))
            End If
            Store2 = 1
        End If

        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                selSet = ConditionFactory.SelectAll(Builder.fp(6))
            Else
                selSet = TemplateProvider.GetParcelBlockIds("", Builder.fp(6), True, profileObject(cboNumbers.SelectedIndex - 1))
            End If
            Store2 = 1
        End If

        ' Hide ends a modal ShowDialog but leaves the form alive, so the caller can still read
        ' selSet and Store2.
        Me.Hide()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' This leaves Store2 and selSet as they were.
        Me.Hide()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        MenuItemList.SelectObjects(Me, selSet)
        ' The dialog stays open while nothing has been picked.
        If selSet.Count = 0 Then Exit Sub
        Store2 = 1
        Me.Hide()
    End Sub

    Private Sub FillComboBox(ByVal o As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim answer As Object
        If Not MenuInfo.IsRegistered() Then
            answer = MessageBox.Show("" & MenuInfo.UserCode & "", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer = DialogResult.Yes Then
                Dim result As DialogResult = New ProjectService().ShowDialog()
            Else
                Exit Sub
            End If
        End If

        ' Registration is checked again after Builder.acm, so a registration made in the dialog
        ' above lets loading continue.
        Builder.acm()
        If Not MenuInfo.IsRegistered() Then Exit Sub

        ' There are seven entries. Their positions 0 to 6 must match the Builder.fp indices
        ' used in the Click branches.
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")
        TypeParcel.Items.Add("")

        Hunting = TemplateProvider.GetParcelValues("", Builder.fp(0))
        Keys = TemplateProvider.GetParcelValues("", Builder.fp(0), True)
        reasonSet = TemplateProvider.GetParcelValues("", Builder.fp(2))
        sellerID = TemplateProvider.GetParcelValues("", Builder.fp(3))
        Monument = TemplateProvider.GetParcelValues("", Builder.fp(1))
        Editionname = TemplateProvider.GetParcelValues("", Builder.fp(1), True)
        windowHeader = TemplateProvider.GetParcelValues("", Builder.fp(4), True)
        logo = TemplateProvider.GetParcelValues("", Builder.fp(5), True)
        profileObject = TemplateProvider.GetParcelValues("", Builder.fp(6), True)

        ' The first category with values is preselected, and category 0 is the fallback. Setting
        ' SelectedIndex raises the handler added in New.
        If Hunting.Count > 0 Or Keys.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf Monument.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf Editionname.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf reasonSet.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf sellerID.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf windowHeader.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        ElseIf logo.Count > 0 Then
            TypeParcel.SelectedIndex = 5
        ElseIf profileObject.Count > 0 Then
            TypeParcel.SelectedIndex = 6
        Else
            TypeParcel.SelectedIndex = 0
        End If

        Label1.Text = ""
    End Sub
End Class
