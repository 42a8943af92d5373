Imports Teigha.DatabaseServices

Public Class ConnectionManager

    ''' <summary>
    ''' Set True only by the OK button and False by the constructor and the close button, so a
    ''' caller can read it after the form closes to tell a confirm from a cancel.
    ''' </summary>
    Public AbutOwnCapture = False

    ''' <summary>
    ''' InitializeComponent must run first so that cboLandCategory and the buttons exist before they
    ''' are filled or handled.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AbutOwnCapture = False

        Dim scanGraph As New List(Of ObjectId)
        Dim scanLayers As New List(Of Integer)
        Dim rotationColor As New List(Of Object)

        ' When NavigateReference returns False, a Yes/No question is shown; any answer but Yes
        ' leaves the constructor before the group or combo box is set up, and Yes opens the
        ' XmlFileDictionary dialog modally.
        If DatabaseStack.NavigateReference() = False Then
            If MessageBox.Show("Nid oes yna fynegai wedi'i ddewis" & DatabaseStack.pathPosition &
                  "A ddymunwch chi barhau i gofrestru mynegai?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            Using IndexDialog As New XmlFileDictionary()
                IndexDialog.ShowDialog()
            End Using
        End If
        ' Checked again after the dialog, so the rest of the form is built only if
        ' NavigateReference now returns True.
        If DatabaseStack.NavigateReference() = False Then
            Exit Sub
        End If

        Dim ViewReference As [String] = AddinManager.ep(0)

        ' Adds a group keyed by the first element of AddinManager.ep, then reads that group's
        ' member ids back.
        WindowFactory.AddGroup(ViewReference)
        scanGraph = WindowFactory.GetGroupMembers(ViewReference)
        Dim ArrayPanes(5) As String
        Dim ArrayNames(5) As String
        Dim ArrayCategOwn(4) As String
        Dim AbutOwnNumbers(4) As String
        Dim AbutOWnLoc(15) As String
        Dim ColorOwN(5) As String

        Dim EditTex As Boolean = False

        Dim acDoc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Teigha.DatabaseServices.Database = acDoc.Database

        ' Each member is opened read-only inside one transaction, which is committed after all
        ' members are visited.
        Using TR As Transaction = acCurDb.TransactionManager.StartTransaction()
            For Each ScanId As ObjectId In scanGraph
                Dim ScanEntity As Entity = TR.GetObject(ScanId, OpenMode.ForRead)
            Next

            TR.Commit()
        End Using

        ' Ten entries are added, the last one empty.
        cboLandCategory.Items.Add("Diben")
        cboLandCategory.Items.Add("Math o leoliad 1")
        cboLandCategory.Items.Add("Math o leoliad 2")
        cboLandCategory.Items.Add("Math o Abwtment")
        cboLandCategory.Items.Add("Enw Abwtment")
        cboLandCategory.Items.Add("Enw Perchennog")
        cboLandCategory.Items.Add("Math KAD")
        cboLandCategory.Items.Add("Math Prisio'n")
        cboLandCategory.Items.Add("Dosb.Cohort")
        cboLandCategory.Items.Add("")

        ' Index 1 makes the second entry the first selection.
        cboLandCategory.SelectedIndex = 1
    End Sub

    Private Sub ReadAbutment(ByVal abutId As ObjectId, ByRef layerNumbers As System.Collections.Generic.List(Of Integer), ByRef layerValues As System.Collections.Generic.List(Of Object))
    End Sub

    ''' <summary>
    ''' Clears the flag before closing, so the form reports a cancel.
    ''' </summary>
    Private Sub btnAbutOwnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbutOwnClose.Click
        AbutOwnCapture = False
        Me.Close()
    End Sub


    Private Sub btnAbutOwnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbutOwnOK.Click
        AbutOwnCapture = True
        Me.Close()
    End Sub

End Class
