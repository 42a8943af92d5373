' Shows a dialog where the user picks one of seven categories in TypeParcel and then an entry in
' cboNumbers, and turns that choice into a list of ObjectIds in UpdateCobra. On load it checks
' ComponentInvoker.FreeView, can show ConnectionType, and calls ContextDictionary.acm. It then
' caches each category's id and name lists from DeploymentLoader.FreeView over
' ContextDictionary.fp(0) to fp(6). The constructor wires TypeParcel's selection change to
' SelectWindow. Each accepting button closes the form with UpdateCobra filled, and pullReleaser
' records the route taken: 0 to 6 for the category, 7 for the PcitureType.FreeView route.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry


Partial Public Class ToolboxAttribute

    ''' <summary>
    ''' Filled either by CommandButton1_Click from the cached lists or by PcitureType.FreeView in
    ''' CommandButton2_Click, and read from this public field once the form has closed.
    ''' </summary>
    Public UpdateCobra As New List(Of ObjectId)
    Public cutPath As Boolean
    Public Decreasing As Boolean
    Public voltageFlat As Boolean
    Public serviceHider As String
    ''' <summary>
    ''' Holds the category index 0 to 6 after CommandButton1_Click, or 7 after a non-empty
    ''' CommandButton2_Click; Button3 closes the form without changing it.
    ''' </summary>
    Public pullReleaser As Integer

    ''' <summary>
    ''' These lists are filled once in ToolboxAttribute_Load. The cboNumbers index k reaches them at
    ''' k - 1, because index 0 stands for the whole category.
    ''' </summary>
    Private firstTypeIds As New List(Of Object)
    Private firstTypeNames As New List(Of Object)
    Private secondTypeIds As New List(Of Object)
    Private secondTypeNames As New List(Of Object)
    Private sixthTypeNames As New List(Of Object)
    Private seventhTypeNames As New List(Of Object)
    Private thirdTypeIds As New List(Of Object)
    Private fourthTypeIds As New List(Of Object)
    Private fifthTypeNames As New List(Of Object)
    Private noSelectionItem As String = ""

    ''' <summary>
    ''' The handler is added after InitializeComponent so that TypeParcel exists; every later
    ''' SelectedIndex change, including the one made in the Load handler, runs SelectWindow.
    ''' </summary>
    Sub New()
        InitializeComponent()
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf SelectWindow
    End Sub

    ''' <summary>
    ''' Maps the TypeParcel and cboNumbers pair to one FreeView or acv call, sets pullReleaser to
    ''' the category index, and closes the form even when no branch assigned UpdateCobra.
    ''' </summary>
    Private Sub CommandButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton1.Click
        If cboNumbers.SelectedItem = noSelectionItem Then
            Exit Sub
        End If
        If cboNumbers.SelectedIndex < 0 Then Exit Sub

        ' Worked example: with 3 ids and 2 names, index 0 takes the whole category through acv,
        ' indexes 1 to 3 take ids(0) to ids(2), and index 4 takes names(0).
        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(0)))
            ElseIf firstTypeIds.Count >= cboNumbers.SelectedIndex Then
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(0)), CInt(firstTypeIds(cboNumbers.SelectedIndex - 1)))
            Else
                ' Names follow the ids in the combo, so the ids count is subtracted as well as the
                ' leading whole-category entry.
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(0)), True, CStr(firstTypeNames(cboNumbers.SelectedIndex - 1 - firstTypeIds.Count)))
            End If
            pullReleaser = 0
        End If

        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(1)))
            ElseIf secondTypeIds.Count >= cboNumbers.SelectedIndex Then
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(1)), CInt(secondTypeIds(cboNumbers.SelectedIndex - 1)))
            Else
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(1)), True, CStr(secondTypeNames(cboNumbers.SelectedIndex - 1 - secondTypeIds.Count)))
            End If
            pullReleaser = 1
        End If

        If TypeParcel.SelectedIndex = 2 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(2)))
            End If
            pullReleaser = 2
        End If

        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(3)))
            Else
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(3)), CInt(fourthTypeIds(cboNumbers.SelectedIndex - 1)))
            End If
            pullReleaser = 3
        End If

        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(4)))
            Else
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(4)), True, CStr(fifthTypeNames(cboNumbers.SelectedIndex - 1)))
            End If
            pullReleaser = 4
        End If

        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(5)))
            Else
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(5)), True, CStr(sixthTypeNames(cboNumbers.SelectedIndex - 1)))
            End If
            pullReleaser = 5
        End If

        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                Me.UpdateCobra = SolutionSettings.acv(PathLoader.DetachTreeNode(ContextDictionary.fp(6)))
            Else
                Me.UpdateCobra = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(6)), True, CStr(seventhTypeNames(cboNumbers.SelectedIndex - 1)))
            End If
            pullReleaser = 6
        End If

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub CommandButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CommandButton2.Click
        ' If PcitureType.FreeView leaves UpdateCobra empty, the form stays open and pullReleaser
        ' keeps its earlier value.
        PcitureType.FreeView(Me, UpdateCobra)
        If UpdateCobra.Count = 0 Then
            Exit Sub
        End If
        pullReleaser = 7
        Me.Close()
    End Sub

    Private Sub ToolboxAttribute_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim answer As Object
        ' When the first check fails, the user either opens ConnectionType or leaves the Load
        ' handler with TypeParcel empty.
        If Not ComponentInvoker.FreeView() Then
            answer = MessageBox.Show("" & ComponentInvoker.uriDisposed & "", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If answer = DialogResult.Yes Then
                Dim registration As DialogResult = New ConnectionType().ShowDialog()
            Else
                Exit Sub
            End If
        End If
        ContextDictionary.acm()
        ' The check runs again after ContextDictionary.acm and the optional ConnectionType dialog.
        ' If it still fails, TypeParcel stays empty.
        If Not ComponentInvoker.FreeView() Then Exit Sub

        ' Seven entries are added so that indexes 0 to 6 line up with ContextDictionary.fp(0) to
        ' fp(6) and with the branches in CommandButton1_Click.
        Dim base As Integer = TypeParcel.Items.Add("")
        Dim level As Integer = TypeParcel.Items.Add("")
        Dim detail As Integer = TypeParcel.Items.Add("")
        Dim serial As Integer = TypeParcel.Items.Add("")
        Dim client As Integer = TypeParcel.Items.Add("")
        Dim service As Integer = TypeParcel.Items.Add("")
        Dim services As Integer = TypeParcel.Items.Add("")

        ' The lists must be filled before SelectedIndex is set below, because that assignment runs
        ' SelectWindow.
        Me.firstTypeIds = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(0)))
        Me.firstTypeNames = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(0)), True)
        Me.thirdTypeIds = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(2)))
        Me.fourthTypeIds = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(3)))
        Me.secondTypeIds = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(1)))
        Me.secondTypeNames = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(1)), True)
        Me.fifthTypeNames = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(4)), True)
        Me.sixthTypeNames = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(5)), True)
        Me.seventhTypeNames = DeploymentLoader.FreeView("", PathLoader.DetachTreeNode(ContextDictionary.fp(6)), True)

        ' The first category with any cached ids or names is preselected; categories 0 and 1 count
        ' both their ids and their names.
        If firstTypeIds.Count > 0 Or firstTypeNames.Count > 0 Then
            TypeParcel.SelectedIndex = 0
        ElseIf secondTypeIds.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf secondTypeNames.Count > 0 Then
            TypeParcel.SelectedIndex = 1
        ElseIf thirdTypeIds.Count > 0 Then
            TypeParcel.SelectedIndex = 2
        ElseIf fourthTypeIds.Count > 0 Then
            TypeParcel.SelectedIndex = 3
        ElseIf fifthTypeNames.Count > 0 Then
            TypeParcel.SelectedIndex = 4
        ElseIf sixthTypeNames.Count > 0 Then
            TypeParcel.SelectedIndex = 5
        ElseIf seventhTypeNames.Count > 0 Then
            TypeParcel.SelectedIndex = 6
        Else
            ' When every list is empty, category 0 is still selected so that SelectWindow runs
            ' once.
            TypeParcel.SelectedIndex = 0
        End If

        Label1.Text = ""

    End Sub

End Class
