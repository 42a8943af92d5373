' Drives a WinForms dialog that collects options for numbering a set of selected AutoCAD entities,
' with the choices left in public fields and shared module variables such as NumberingMode. On
' load it reads each selected entity in a read-only transaction to pick a default object type. It
' then fills TypeParcel and selects an entry from that type and CurrentParam. Control handlers
' keep dependent controls enabled or disabled and check the typed number. Button3 hands the form
' to the drawing editor so the user can pick an object whose value fills TextBox2.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports World

Imports Autodesk.AutoCAD.Windows


Public Class PartitionEditor

  ''' <summary>
  ''' Set True only by Button1; Button2 closes the form and leaves the False assigned on load.
  ''' </summary>
  Public IsAccepted As Boolean
  Public RenameObjects As Boolean
  Public InteractiveNumbering As Boolean
  Public ObjType As Integer

  Private CDocument As New List(Of Object)
  Private LineTypeNames As New List(Of Object)
  Private TextStyleNames As New List(Of Object)
  Private layerNames As New List(Of Object)

  ''' <summary>
  ''' Changed only while TypeParcel shows entry 1 or 5; reset to 0 on load.
  ''' </summary>
  Private SelectedNumber As Integer
  ''' <summary>
  ''' Last accepted content of txtNumbers, restored when new input fails the check; starts empty so
  ''' a first bad entry clears the box.
  ''' </summary>
  Private lastNumbers As String

  Public Sub New()
    InitializeComponent()

    lastNumbers = ""
    CheckBox2.Text = ""
    CheckBox1.Text = ""
    CheckBox3.Text = ""

    ' Wired here rather than with Handles; it also fires while the load handler sets
    ' SelectedIndex.
    AddHandler TypeParcel.SelectedIndexChanged, AddressOf DetachPage
  End Sub

  Private Sub NavigateLine(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles Button2.Click
    Me.Close()
  End Sub

  Private Sub ProcessPartition(ByVal o As System.Object, _
   ByVal x As System.EventArgs) Handles Button1.Click
    IsAccepted = True
    Me.Close()
  End Sub

  Private Sub ExtractPane(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles Automatic.CheckedChanged
    ' Manual mode gives NumberingMode 0, and the group is disabled so no radio button can set
    ' another mode.
    If Manual.Checked Then
      GroupBox1.Enabled = False
      NumberingMode = 0
    Else
      GroupBox1.Enabled = True
      If RadioButton1.Checked Then
        NumberingMode = 1
      ElseIf RadioButton2.Checked Then
        NumberingMode = 2
      ElseIf RadioButton3.Checked Then
        NumberingMode = 3
      End If
      Automatic.Enabled = True
    End If
  End Sub

  Private Sub ChangePciture(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles CheckBox3.CheckedChanged
    If CheckBox3.Checked Then
      InteractiveNumbering = True
    Else
      InteractiveNumbering = False
    End If
  End Sub


  Private Sub IncreaseTextFile(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles CheckBox1.CheckedChanged
    If CheckBox1.Checked Then
      RenameObjects = True
    Else
      RenameObjects = False
    End If
  End Sub

  Private Sub PublishToolbar(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles rbtNewXdata.CheckedChanged
    If rbtNewXdata.Checked Then
      cboNumbers.Enabled = True : Label1.Enabled = True
      TextBox2.Enabled = True : Button3.Enabled = True
    Else
      cboNumbers.Enabled = False
    End If
  End Sub

  Private Sub FreeStream(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles rbtExistXdata.CheckedChanged
    Label1.Enabled = False : TextBox2.Enabled = False : Button3.Enabled = False
  End Sub

  Private Sub UpdateDialog(ByVal o As System.Object, _
   ByVal x As System.EventArgs) Handles rbtNoDelXdata.CheckedChanged
    Label1.Enabled = False : TextBox2.Enabled = False : Button3.Enabled = False
  End Sub

  Private Sub ExtractPciture(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles RadioButton1.CheckedChanged
    NumberingMode = 1
  End Sub

  Private Sub ReduceBitmap(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles RadioButton2.CheckedChanged
    NumberingMode = 2
  End Sub

  Private Sub GenerateImage(ByVal o As System.Object, _
   ByVal x As System.EventArgs) Handles RadioButton3.CheckedChanged
    NumberingMode = 3
  End Sub

  Private Sub AddReference(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles MyBase.Load

    Dim acCurDb As Autodesk.AutoCAD.DatabaseServices.Database
    Dim cDoc As Autodesk.AutoCAD.ApplicationServices.Document
    Dim curObjId As Autodesk.AutoCAD.DatabaseServices.ObjectId
    Dim ObjTr As Transaction
    Dim ObjEnt As Autodesk.AutoCAD.DatabaseServices.Entity
    Dim Pl1 As Autodesk.AutoCAD.DatabaseServices.Polyline

    ' Each list is loaded through the two-argument NavigateLine, given a .dwg name and Params(0).
    CDocument = NavigateLine("\Classif.dwg", CStr(Params(0)))
    LineTypeNames = NavigateLine("\LineTypeNames.dwg", CStr(Params(0)))
    TextStyleNames = NavigateLine("\TextStyleNames.dwg", CStr(Params(0)))
    layerNames = NavigateLine("\layerNames.dwg", CStr(Params(0)))
    Label2.Text = Label2.Text & SelectedIds.Count.ToString() & ""
    ' 3 is the starting value; the loop below lowers it to 1 for a closed polyline or sets 2 for a
    ' circle.
    ObjType = 3

    cDoc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
    acCurDb = cDoc.Database
    ObjTr = acCurDb.TransactionManager.StartTransaction()

    Using ObjTr
      For Each curObjId In SelectedIds
        ObjEnt = ObjTr.GetObject(curObjId, OpenMode.ForRead)

        If TypeOf ObjEnt Is Polyline Then
          Pl1 = ObjEnt
          ' A closed polyline changes the type only while it is still 3, but a circle sets 2 at
          ' any point, so a circle always wins. For example, circle then closed polyline gives 2,
          ' and closed polyline then circle also gives 2. Open polylines and other entities change
          ' nothing.
          If Pl1.Closed = True And ObjType = 3 Then
            ObjType = 1
          End If
        ElseIf TypeOf ObjEnt Is Circle Then
          ObjType = 2
        End If

      Next
      ObjTr.Commit()
    End Using

    FormLoaded = True
    NumberingMode = 1
    IsAccepted = False
    RenameObjects = False
    InteractiveNumbering = False

    ' Eight entries must exist before SelectedIndex is set below, because an index outside 0 to 7
    ' would throw.
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")
    TypeParcel.Items.Add("")

    SelectedNumber = 0

    ' Type 1 selects entry 0 and type 2 selects entry 1. Any other type selects entry 5. A match
    ' between CurrentParam and Params(1) to Params(4) then replaces that choice, so for type 2 a
    ' match on Params(2) gives entry 3.
    If ObjType = 1 Then
      TypeParcel.SelectedIndex = 0
    ElseIf ObjType = 2 Then
      TypeParcel.SelectedIndex = 1
      If CurrentParam = Params(1) Then
        TypeParcel.SelectedIndex = 2
      ElseIf CurrentParam = Params(2) Then
        TypeParcel.SelectedIndex = 3
      ElseIf CurrentParam = Params(3) Then
        TypeParcel.SelectedIndex = 4
      End If
    Else
      TypeParcel.SelectedIndex = 5
      If CurrentParam = Params(1) Then
        TypeParcel.SelectedIndex = 6
      ElseIf CurrentParam = Params(2) Then
        TypeParcel.SelectedIndex = 7
      ElseIf CurrentParam = Params(3) Then
        TypeParcel.SelectedIndex = 4
      ElseIf CurrentParam = Params(4) Then
        TypeParcel.SelectedIndex = 0
      End If
    End If

  End Sub

  Private Sub DisposePage(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles txtNumbers.TextChanged
    Dim isValid As Boolean = True

    ' A value is accepted only if it is all digits, at most six characters, and no more than
    ' 100000. For example, "123456" passes the first two checks but fails the range check and is
    ' reverted.
    For i As Integer = 0 To Len(txtNumbers.Text) - 1
      If Not Char.IsDigit(txtNumbers.Text.Chars(i)) Then
        isValid = False
        Exit For
      End If
    Next

    If isValid Then
      If Len(txtNumbers.Text) > 6 Then
        isValid = False
      End If
    End If

    If isValid Then
      ' An empty box is accepted, and it is never passed to CInt.
      If Trim(txtNumbers.Text) = "" Then
        isValid = True
      ElseIf CInt(txtNumbers.Text) > 100000 Then
        isValid = False
      End If
    End If

    If isValid Then
      lastNumbers = txtNumbers.Text
    Else
      ' Restoring the text raises TextChanged again. The restored value passed this check before,
      ' so it is accepted without a second message.
      txtNumbers.Text = lastNumbers
      MessageBox.Show("" & NumberHint & "", "")
    End If
  End Sub

  Private Sub DeleteMethod(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles chkNumber.CheckedChanged
    txtNumbers.Enabled = chkNumber.Checked
    chkNumberChange.Enabled = chkNumber.Checked
  End Sub

  Private Sub SaveTreeNode(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles cboNumbers.SelectedIndexChanged
    ' A choice in cboNumbers is kept only while TypeParcel shows entry 1 or 5.
    If TypeParcel.SelectedIndex = 1 Or TypeParcel.SelectedIndex = 5 Then
      SelectedNumber = cboNumbers.SelectedIndex
    End If
  End Sub

  Private Sub UnregisterStub(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles chkAllWithoutN.CheckedChanged
    chkNumber.Enabled = chkAllWithoutN.Checked
    ' The number box is usable only when both chkAllWithoutN and chkNumber are checked.
    txtNumbers.Enabled = chkAllWithoutN.Checked AndAlso chkNumber.Checked
  End Sub

  Private Sub AttachForm(ByVal o As System.Object, _
    ByVal x As System.EventArgs) Handles Button3.Click
    Dim acCurDb As Autodesk.AutoCAD.DatabaseServices.Database
    Dim cDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
    acCurDb = cDoc.Database
    Dim ed As Editor = cDoc.Editor

    ' StartUserInteraction hides the form while the user picks in the drawing, and disposing ui
    ' brings it back.
    Using ui As EditorUserInteraction = ed.StartUserInteraction(Me)
      Dim values As List(Of Object)
      Dim ids As New List(Of ObjectId)
      SelectObjects(ids)
      ' On an empty selection the method returns inside the Using block, so the interaction still
      ' ends but Me.Activate is skipped.
      If ids.Count = 0 Then
        Exit Sub
      End If

      ' Only the first picked object is used, and only the first element of the returned list
      ' reaches TextBox2.
      values = FormQueue.ReduceProject("", ids(0), Nothing, Nothing)
      TextBox2.Text = CStr(values(0))
    End Using

    Me.Activate()
  End Sub

End Class
