' Runs a designer form of action buttons for a HostMgd drawing session. Each button records an
' action code in SelectedAction, fetched from DirectorySet by a numeric key, then hands the form
' to AssemblyProvider.NavigateReference. Button10 lets the user work in the editor over a list of
' ObjectIds and stores the chosen id in ActivityFactory.pathPosition. The constructor and Button11
' read that id back, so a choice made during one showing carries into the next.
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput

Public Class MemoryTable

    ''' <summary>
    ''' Every path sets this before the form is handed to AssemblyProvider, but Button10's
    ''' AssistantList branch leaves it unchanged.
    ''' </summary>
    Public SelectedAction As Integer
    ''' <summary>
    ''' Only Button10 and Button11 write this; the other buttons leave whatever value it already
    ''' held.
    ''' </summary>
    Friend SelectedObjectId As ObjectId

    Public Sub New()
        InitializeComponent()
        ' When this check is false, the form goes to AssemblyProvider from inside the constructor,
        ' and the ObjectId check below still runs afterwards.
        If Directory.NavigateReference() Then
            SelectedAction = DirectorySet.NavigateReference(1068)
        Else
            AssemblyProvider.NavigateReference(Me)
            SelectedAction = DirectorySet.NavigateReference(1072)
        End If
        Dim currentId As ObjectId = ActivityFactory.pathPosition.NavigateReference()
        Dim emptyId As ObjectId = Nothing
        ' Button11 is changed only when the stored id passes ProjectLoader's comparison with a
        ' default ObjectId; otherwise it keeps its designer state.
        If ProjectLoader.NavigateReference(currentId, emptyId) Then
            DriveAttribute.NavigateReference(Me.Button11, DirectorySet.NavigateReference(1076) <> 0)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelectedAction = DirectorySet.NavigateReference(1016)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SelectedAction = DirectorySet.NavigateReference(1020)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SelectedAction = DirectorySet.NavigateReference(1024)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        SelectedAction = DirectorySet.NavigateReference(1028)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SelectedAction = DirectorySet.NavigateReference(1032)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        SelectedAction = DirectorySet.NavigateReference(1036)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        SelectedAction = DirectorySet.NavigateReference(1040)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        SelectedAction = DirectorySet.NavigateReference(1044)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        SelectedAction = DirectorySet.NavigateReference(1048)
        AssemblyProvider.NavigateReference(Me)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim ids As List(Of ObjectId) = StoreTable.NavigateReference()
        ' The Using block disposes the interaction object as soon as PublishBuilder returns or
        ' throws, before the result is tested.
        Using interaction As EditorUserInteraction = DriveLayout.StartUserInteraction(Me)
            MethodLoader.PublishBuilder(ids)
        End Using
        ' One result of Server.NavigateReference routes the form to AssistantList and records
        ' nothing; any other result picks one id from the list.
        If Server.NavigateReference(ids) = DirectorySet.NavigateReference(1052) Then
            AssistantList.NavigateReference(Me)
        Else
            SelectedAction = DirectorySet.NavigateReference(1056)
            SelectedObjectId = BookmarkEventArgs.NavigateReference(ids, DirectorySet.NavigateReference(1060))
            ' Writing the id here is what Button11 and the next constructor's Button11 check later
            ' read.
            ActivityFactory.pathPosition.NavigateReference(SelectedObjectId)
            AssemblyProvider.NavigateReference(Me)
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        SelectedAction = DirectorySet.NavigateReference(1064)
        ' Reuses the id saved by Button10 instead of asking the user again.
        SelectedObjectId = ActivityFactory.pathPosition.NavigateReference()
        AssemblyProvider.NavigateReference(Me)
    End Sub

End Class
