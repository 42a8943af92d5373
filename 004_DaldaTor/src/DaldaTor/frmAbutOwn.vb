' A Windows Forms dialog for a Teigha-based drawing host. The constructor may first show a Yes/No
' message box and a modal parameter dialog, both guarded by the MenuSettings.BatchBuildCommand
' flag. If the flag is then True, it collects the object ids of a named group and opens each one
' for read in a single transaction. It then fills the land-category combo box. The OK and Close
' buttons record in isClosed which of them dismissed the form.
Imports Teigha.Core
Imports Teigha.Geometry
Imports Teigha.DatabaseServices


Namespace DaldaTor
Public Class frmAbutOwn

    ''' <summary>
    ''' Set to True at construction and changed to False only by the OK handler, so a form closed
    ''' any other way still reads True.
    ''' </summary>
    Public isClosed = True
    Sub New()

        ' Этот вызов является обязательным.
        InitializeComponent()
        isClosed = True
        ' Добавьте все элементы инициализации, находящиеся после вызова InitializeComponent().
        Dim idStartPointDimCollection As New List(Of ObjectId)
        Dim colorBasePolyDimNewCollection As New List(Of Integer)
        Dim listBasePolyDimCollection As New List(Of Object)

        Dim msgResult As DialogResult
        ' Answering anything but Yes leaves the constructor at once, so the group is not read and
        ' the combo box stays empty.
        If CyroLia.c.MenuSettings.BatchBuildCommand = False Then
            msgResult = MessageBox.Show(CyroLia.c.SolutionStream.BatchBuildCommand(10626) & _
            CyroLia.c.MenuSettings.userData & CyroLia.c.SolutionStream.BatchBuildCommand(10339), CyroLia.c.SolutionStream.BatchBuildCommand(11102), _
             MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If msgResult <> DialogResult.Yes Then Exit Sub
            Dim paramResult As DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(New frmParameter)
        End If

        ' The flag is read again after the dialogs; if it is still False, the rest of the setup is
        ' skipped.
        If CyroLia.c.MenuSettings.BatchBuildCommand = False Then Exit Sub

        Dim groupName As String = CyroLia.c.NetworkToken.cq(27)
        FuncForGroup.IsGroup(groupName)
        idStartPointDimCollection = FuncForGroup.GetGroupSSet(groupName)


        Dim arrAbutName(0), arrAbutOwner(0), arrAbutLocation(0), arrKadSquare(0), arrLandCategory(0), arrKadNumb(0) As String
        Dim ent As Entity
        Dim isFirst As Boolean = True
        Dim db As Database
        Dim doc As HostMgd.ApplicationServices.Document
        doc = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        ' The transaction is committed after every group member has been opened ForRead.
        Using tr = db.TransactionManager.StartTransaction()
            Dim objId As ObjectId
            For Each objId In idStartPointDimCollection
                ent = tr.GetObject(objId, OpenMode.ForRead)


            Next
            tr.Commit()
        End Using

        ' The blank first entry is the one selected by index 0, so the form opens with no land
        ' category chosen.
        cboLandCategory.Items.Add("")
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(31847))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(31896))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32005))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32082))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32496))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32585))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32624))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(32663))
        cboLandCategory.Items.Add(CyroLia.c.SolutionStream.BatchBuildCommand(9502))
        cboLandCategory.SelectedIndex = 0
    End Sub

    Private Sub GetEntityData(ByVal objId As ObjectId, ByRef colorList As List(Of Integer), _
ByRef objList As List(Of Object))


    End Sub

    Private Sub btnAbutOwnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbutOwnClose.Click


        isClosed = True
        Me.Close()
    End Sub

    Private Sub btnAbutOwnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbutOwnOK.Click

        ' The only place isClosed becomes False.
        isClosed = False
        Me.Close()
    End Sub
End Class
End Namespace
