Imports System.Windows.Forms
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Public Class DeviceInvoker

#Region "Declaration des variables"

    Public myIntsNumbers As New List(Of ObjectId) 'Liste qui contiendra le résultat de la fonction de recherche d'entité
    Public myBool As Boolean 'Valider la boite de dialog
    Public idx As Boolean, idxa As Boolean 'Valider la boite de dialog
    Public myString As String 'Valider l'exécution du program
    Public myint As Integer 'Valider la derniere opération
#End Region

    Dim myList As New List(Of Object)
    Dim myListCountCircle As New List(Of Object)
    Dim myListLine As New List(Of Object)
    Dim myListComputeArea As New List(Of Object)
    Dim myListCountPoint As New List(Of Object)
    Dim myListScopeMesure As New List(Of Object)

    Dim myListTroisPoints As New List(Of Object)
    Dim myListQuatrePoints As New List(Of Object)
    Dim myListCinqPoints As New List(Of Object)
    Dim myAuthor As String = ""

    Sub New()
        InitializeComponent()
    End Sub


    'CET EVENEMENT SE DECLANCHE SI ON CLIQUE DANS LA FENETRE DE DIALOGUE,
    Private Sub AxCommande(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click

        ' Selecting the entry equal to myAuthor closes nothing and leaves the result untouched.
        If cboNumbers.SelectedItem = myAuthor Then Exit Sub
        If cboNumbers.SelectedIndex < 0 Then Exit Sub

        If TypeParcel.SelectedIndex = 0 Then

            If cboNumbers.SelectedIndex = 0 Then

                myIntsNumbers = SelectAllEntities(EntityFilters(0))
            ElseIf myList.Count >= cboNumbers.SelectedIndex Then

                ' Index 0 of the number list means "all"; indices 1 to myList.Count map to
                ' myList(index - 1). Example: with 3 entries in myList, index 2 gives myList(1).
                myIntsNumbers = SelectEntities("Poline", EntityFilters(0), myList(cboNumbers.SelectedIndex - 1))

            Else
                ' Indices past myList.Count map into myListCountCircle. Example: with 3 entries in
                ' myList, index 5 gives myListCountCircle(1). The number list must hold myList
                ' entries before myListCountCircle entries, in that order.
                myIntsNumbers = SelectEntities("Poline", EntityFilters(0), True, CStr(myListCountCircle(cboNumbers.SelectedIndex - 1 - myList.Count)))
            End If
            ' myint records which category produced myIntsNumbers; on-screen picking sets 10
            ' instead.
            myint = 0
        End If


        If TypeParcel.SelectedIndex = 1 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(1))
            ElseIf myListLine.Count >= cboNumbers.SelectedIndex Then
                myIntsNumbers = SelectEntities("Polygon", EntityFilters(1), myListLine(cboNumbers.SelectedIndex - 1))
            Else
                ' Same layout as above: myListLine entries first, then myListComputeArea entries.
                myIntsNumbers = SelectEntities("Polygon", EntityFilters(1), True, CStr(myListComputeArea(cboNumbers.SelectedIndex - 1 - myListLine.Count)))
            End If
            myint = 1
        End If

        ' Here only index 0 sets a result; any other number leaves myIntsNumbers as it was, yet
        ' myint is still set to 2.
        If TypeParcel.SelectedIndex = 2 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(2))
            End If
            myint = 2
        End If


        If TypeParcel.SelectedIndex = 3 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(3))
            Else
                myIntsNumbers = SelectEntities("SanchoPedro", EntityFilters(3), myListQuatrePoints(cboNumbers.SelectedIndex - 1))
            End If
            myint = 3

        End If

        If TypeParcel.SelectedIndex = 4 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(4))
            Else
                myIntsNumbers = SelectEntities("Line", EntityFilters(4), True, CStr(myListCinqPoints(cboNumbers.SelectedIndex - 1)))
            End If
            myint = 4
        End If


        If TypeParcel.SelectedIndex = 5 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(5))
            Else
                myIntsNumbers = SelectEntities("Poline", EntityFilters(5), True, CStr(myListCountPoint(cboNumbers.SelectedIndex - 1)))
            End If
            myint = 5
        End If

        If TypeParcel.SelectedIndex = 6 Then


            If cboNumbers.SelectedIndex = 0 Then
                myIntsNumbers = SelectAllEntities(EntityFilters(6))
            Else
                myIntsNumbers = SelectEntities("Poline", EntityFilters(6), True, CStr(myListScopeMesure(cboNumbers.SelectedIndex - 1)))
            End If
            myint = 6
        End If

        Me.Close()

    End Sub

    Private Sub CloseDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Close()

    End Sub

    Private Sub PickOnScreen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton2.Click

        PickEntities(Me, myIntsNumbers)
        ' An empty pick keeps the dialog open so the user can choose again.
        If myIntsNumbers.Count = 0 Then Exit Sub
        myint = 10
        Me.Close()

    End Sub

    Private Sub DeviceInvoker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim myResult

        If Not (IsRegistered) Then

            myResult = MessageBox.Show(CStr("Ce programme n'est pas enregistré (" & RegistrationKey & "). Voulez-vous l'enregistrer ?"), "Enregistrement", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            ' Declining leaves Load before the category list is filled, so both combos stay empty.
            If Not (myResult = DialogResult.OK) Then Exit Sub
            Dim myRegistration As DialogResult = New StreamLayout().ShowDialog()

        End If

        ' Run again after the registration dialog so IsRegistered reflects what the user just
        ' entered.
        CheckRegistration()

        'SI ENREGISTREMENT VALIDE, ALORS ON AFFICHE L'OPERATION EN COURS

        If Not (IsRegistered) Then Exit Sub

        ' Item positions 0 to 6 are the SelectedIndex values tested in AxCommande and the
        ' EntityFilters index used there; reordering these adds changes which filter each name
        ' uses.
        Dim myCountParcel As Integer = TypeParcel.Items.Add("Parcelle")
        Dim myCountPoline As Integer = TypeParcel.Items.Add("Poline")
        Dim myCountPolygon As Integer = TypeParcel.Items.Add("Polygon")
        Dim myCountCircle As Integer = TypeParcel.Items.Add("Circle")
        Dim myCountSanchoPedro As Integer = TypeParcel.Items.Add("SanchoPedro")
        Dim myCountLine As Integer = TypeParcel.Items.Add("Line")
        Dim myCountScopeMesure As Integer = TypeParcel.Items.Add("ScopeMesure")

        myList = GetEntityValues("Poline", EntityFilters(0))
        myListCountCircle = GetEntityValues("Poline", EntityFilters(0), True)
        myListTroisPoints = GetEntityValues("Circle", EntityFilters(2))
        myListQuatrePoints = GetEntityValues("SanchoPedro", EntityFilters(3))
        myListLine = GetEntityValues("Polygon", EntityFilters(1))
        myListComputeArea = GetEntityValues("Polygon", EntityFilters(1), True)
        myListCinqPoints = GetEntityValues("Line", EntityFilters(4), True)
        myListCountPoint = GetEntityValues("Poline", EntityFilters(5), True)
        myListScopeMesure = GetEntityValues("Poline", EntityFilters(6), True)

        ' Preselects the first category that has values, in this order; if all lists are empty it
        ' falls back to index 0.
        If myList.Count > 0 _
        Or myListCountCircle.Count > 0 Then
            TypeParcel.SelectedIndex = 0

        ElseIf myListLine.Count > 0 Then
            TypeParcel.SelectedIndex = 1

        ElseIf myListComputeArea.Count > 0 Then
            TypeParcel.SelectedIndex = 1

        ElseIf myListTroisPoints.Count > 0 Then
            TypeParcel.SelectedIndex = 2

        ElseIf myListQuatrePoints.Count > 0 Then
            TypeParcel.SelectedIndex = 3

        ElseIf myListCinqPoints.Count > 0 Then
            TypeParcel.SelectedIndex = 4

        ElseIf myListCountPoint.Count > 0 Then
            TypeParcel.SelectedIndex = 5

        ElseIf myListScopeMesure.Count > 0 Then
            TypeParcel.SelectedIndex = 6

        Else

            TypeParcel.SelectedIndex = 0
        End If

        Label1.Text = "Sélectionnez le type et le numéro"

    End Sub

End Class
