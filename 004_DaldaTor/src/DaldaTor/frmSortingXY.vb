Imports Teigha.DatabaseServices
Imports CyroLia

Namespace DaldaTor
Public Class frmSortingXY
    'valor inicial
    Public Sorting As Integer
    'objectid
    Friend ad As ObjectId

    Public Sub New()

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        If c.Connection.BatchBuildCommand() = True Then
            'valor
            Sorting = 10
        Else
            Me.Close()
            'valor
            Sorting = -100
        End If

        If c.DirectoryList.userData.GetDigitObjectId() <> Nothing Then
            Me.ConnectPackage.Enabled = True
        End If
    End Sub


    Private Sub PublishEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles UncheckAspect.Click
        'Esquina Superior Izquierda
        Sorting = 7
        Me.Close()
    End Sub

    Private Sub NavigateDeployment(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeMethod.Click
        'Esquina Superior Derecha aquí se corrigió de acuerdo a lo que aparece en el diálogo de VSUM 100
        Sorting = 1
        Me.Close()
    End Sub

    Private Sub BatchBuildStub(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitDialog.Click
        'Esquina Inferior Izquierda
        Sorting = 3
        Me.Close()
    End Sub

    Private Sub QuoteProject(ByVal sender As Object, ByVal e As System.EventArgs) Handles BatchBuildForm.Click
        'Esquina Superior Derecha
        Sorting = 5
        Me.Close()
    End Sub

    Private Sub BatchBuildActivity(ByVal sender As Object, ByVal e As System.EventArgs) Handles BatchBuildCommand.Click
        Sorting = 10
        Me.Close()
    End Sub

    Private Sub ExtractBookmark(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisableAspect.Click
        'Esquina Inferior Derecha
        Sorting = 2
        Me.Close()
    End Sub

    Private Sub CloseImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles FreeSymbol.Click
        Sorting = 6
        Me.Close()
    End Sub

    Private Sub SaveNetwork(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectPackage.Click
        Sorting = 4
        Me.Close()
    End Sub

    Private Sub ToggleEmulator(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindActivator.Click
        Sorting = 8
        Me.Close()
    End Sub

    Private Sub CleanView(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrderFunction.Click
        Dim fileManager As New List(Of ObjectId)
        'Mo12 -Preguntar por la manija
        Using userDefinedAction As HostMgd.EditorInput.EditorUserInteraction = c.DeviceEditor.BatchBuildCommand(Me)
            c.FileHelper.ChangeMethod(fileManager)
        End Using
        If fileManager.Count = 0 Then Me.Show() : Exit Sub
        'value
        Sorting = 12
        'objectid
        ad = fileManager(0)
        'objectid
        c.DirectoryList.userData.SetDigitObjectId(ad)
        Me.Close()
    End Sub

    Private Sub ClonePage(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectPackage.Click
        'Traer la numeración según se fijó en el nanocad
        'valor botón
        Sorting = 12
        'objectid
        ad = c.DirectoryList.userData.GetDigitObjectId()
        Me.Close()
    End Sub


End Class
End Namespace
