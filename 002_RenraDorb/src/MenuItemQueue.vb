Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices

Public Class MenuItemQueue

    ''' <summary>
    ''' Reset to False at the start of construction and set to True by either button handler just
    ''' before the form closes.
    ''' </summary>
    Public result As Object = False
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        result = False

        Dim L3 As New List(Of ObjectId)
        Dim A3 As New List(Of Integer)
        Dim W3 As New List(Of Object)

        ' If the data path check fails, the user is asked whether to open settings. Answering No
        ' leaves the constructor at once, so the category list stays empty.
        If Not PageLayout.CheckDataPath() Then
            Dim errRes As DialogResult = MessageBox.Show("Data path is not available: " & PageLayout.DataPath & ". Open settings?", "Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If errRes <> DialogResult.Yes Then
                Exit Sub
            End If
            Using editor As New StubEditor
                Dim editForm As DialogResult = editor.ShowDialog()
            End Using
        End If

        ' The path is checked again after the settings dialog, because closing that dialog need
        ' not have made the path available.
        If Not PageLayout.CheckDataPath() Then
            Exit Sub
        End If

        Dim EXCON As Object = AssemblySet.ExConnection

        Dim gotErr As Boolean
        ' The first element of ExConnection, converted with CStr, names the layer whose object ids
        ' fill L3.
        Dim targetDept As String = CStr(EXCON(0))
        gotErr = BitmapTable.CheckLayer(targetDept)
        L3 = BitmapTable.GetLayerObjects(targetDept)

        Dim strLayer(5) As String
        Dim AcadLayer(5) As String
        Dim strName(5) As String
        Dim strOwner(5) As String
        Dim strLocation(5) As String
        Dim strSquare(5) As String
        Dim lwPanels As Boolean = False

        Dim activeDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim targetDb As Teigha.DatabaseServices.Database = activeDoc.Database
        ' Each id in L3 is opened ForRead in one transaction. CType throws if an object is not an
        ' Entity, and Finally disposes the transaction whether or not Commit is reached.
        Dim tr As Transaction = targetDb.TransactionManager.StartTransaction()

        Try
            For Each objId As ObjectId In L3
                Dim ent As Entity = CType(tr.GetObject(objId, OpenMode.ForRead), Entity)
            Next

            tr.Commit()
        Finally
            If tr IsNot Nothing Then
                tr.Dispose()
            End If
        End Try

        ' The blank item at index 0 is the default selection, so no category is chosen at first.
        cboLandCategory.Items.Add("")
        cboLandCategory.Items.Add("Category 1")
        cboLandCategory.Items.Add("Category 2")
        cboLandCategory.Items.Add("Category 3")
        cboLandCategory.Items.Add("Category 4")
        cboLandCategory.Items.Add("Category 5")
        cboLandCategory.Items.Add("Category 6")
        cboLandCategory.Items.Add("Category 7")
        cboLandCategory.Items.Add("Category 8")
        cboLandCategory.Items.Add("Category 9")
        cboLandCategory.SelectedIndex = 0

    End Sub

    Private Sub CollectEntityData(ByVal Objid As ObjectId, ByRef fg As List(Of Integer), ByRef ws As List(Of Object))

    End Sub


    ''' <summary>
    ''' This handler and the OK handler behave the same, so result alone does not show which button
    ''' closed the form.
    ''' </summary>
    Private Sub btnAbutOwnClose_Click(sender As Object, e As EventArgs) Handles btnAbutOwnClose.Click
        result = True
        Me.Close()
    End Sub

    Private Sub btnAbutOwnOK_Click(sender As Object, e As EventArgs) Handles btnAbutOwnOK.Click
        result = True
        Me.Close()
    End Sub

End Class
