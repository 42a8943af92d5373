' Runs a WinForms dialog for AutoCAD: on load it reads each entity in ContextDictionary.ft inside
' a transaction, sorts the set into one of three cases and preselects one of eight TypeParcel
' entries. Check boxes and radio buttons copy their state into public Boolean fields and into
' ContextDictionary.timerPosition, which keep their values after Close. A digit-only text box is
' held to values from 0 to 12 by restoring the last accepted text. Button3 lets the user pick
' objects in the drawing and copies the first XData value of the first object into TextBox2.
Imports Acdb = Autodesk.AutoCAD.DatabaseServices
Imports Acap = Autodesk.AutoCAD.ApplicationServices
Imports Aced = Autodesk.AutoCAD.EditorInput

Partial Public Class SolutionToken

    Public zf As Boolean
    Public zg As Boolean
    Public zh As Boolean
    ''' <summary>
    ''' Set in the Load handler: 0 when the set has no open polyline and no circle, 1 when there is
    ''' an open polyline but no circle, 2 when there is any circle.
    ''' </summary>
    Public zi As Integer
    Private firstValues As List(Of Object)
    Private secondValues As List(Of Object)
    Private thirdValues As List(Of Object)
    Private fourthValues As List(Of Object)
    Private selectedNumberIndex As Integer
    ''' <summary>
    ''' Last text that DisposePage accepted, restored when new input fails; it starts empty.
    ''' </summary>
    Private lastValidNumber As String

#Region " Form "
    Public Sub New()
        'am Anfang global setzen
        Me.firstValues = New List(Of Object)()
        Me.secondValues = New List(Of Object)()
        Me.thirdValues = New List(Of Object)()
        Me.fourthValues = New List(Of Object)()
        InitializeComponent()
        Me.lastValidNumber = ""
        Me.CheckBox2.Text = ""
        Me.CheckBox1.Text = ""
        Me.CheckBox3.Text = ""

        ' This is attached after InitializeComponent because TypeParcel only exists from then on;
        ' attaching it here also means the SelectedIndex assignments in the Load handler already
        ' raise DetachPage.
        AddHandler Me.TypeParcel.SelectedIndexChanged, AddressOf Me.DetachPage
    End Sub
#End Region

#Region " Event Handlers "

    Private Sub NavigateLine(ByVal o As Object, ByVal x As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' zf becomes True only through this button, and Load resets it to False, so closing the dialog
    ''' any other way leaves it False.
    ''' </summary>
    Private Sub ProcessPartition(ByVal o As Object, ByVal x As EventArgs) Handles Button1.Click

        Me.zf = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' This reads Manual, although Automatic raises the event; in manual mode timerPosition is 0;
    ''' otherwise it takes the checked radio button's number, and it keeps its previous value if
    ''' none is checked.
    ''' </summary>
    Private Sub ExtractPane(ByVal o As Object, ByVal x As EventArgs) Handles Automatic.CheckedChanged
        If Me.Manual.Checked Then
            Me.GroupBox1.Enabled = True
            ContextDictionary.timerPosition = 0
            Me.Automatic.Enabled = True
        Else
            Me.GroupBox1.Enabled = False
            If Me.RadioButton1.Checked Then
                ContextDictionary.timerPosition = 1
            ElseIf Me.RadioButton2.Checked Then
                ContextDictionary.timerPosition = 2
            ElseIf Me.RadioButton3.Checked Then
                ContextDictionary.timerPosition = 3
            End If
            Me.Automatic.Enabled = False
        End If
    End Sub

    Private Sub ChangePciture(ByVal o As Object, ByVal x As EventArgs) Handles CheckBox3.CheckedChanged
        If Me.CheckBox3.Checked Then
            Me.zh = True
        Else
            Me.zh = False
        End If
    End Sub

    Private Sub IncreaseTextFile(ByVal o As Object, ByVal x As EventArgs) Handles CheckBox1.CheckedChanged
        If Me.CheckBox1.Checked Then
            Me.zg = True
        Else
            Me.zg = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking disables only cboNumbers; Label1, TextBox2 and Button3 are switched off by
    ''' FreeStream and UpdateDialog when their radio buttons change.
    ''' </summary>
    Private Sub PublishToolbar(ByVal o As Object, ByVal x As EventArgs) Handles rbtNewXdata.CheckedChanged
        If Me.rbtNewXdata.Checked Then
            Me.cboNumbers.Enabled = True
            Me.Label1.Enabled = True
            Me.TextBox2.Enabled = True
            Me.Button3.Enabled = True
        Else
            Me.cboNumbers.Enabled = False
        End If
    End Sub

    Private Sub FreeStream(ByVal o As Object, ByVal x As EventArgs) Handles rbtExistXdata.CheckedChanged
        Me.Label1.Enabled = False
        Me.TextBox2.Enabled = False
        Me.Button3.Enabled = False
    End Sub

    Private Sub UpdateDialog(ByVal o As Object, ByVal x As EventArgs) Handles rbtNoDelXdata.CheckedChanged
        Me.Label1.Enabled = False
        Me.TextBox2.Enabled = False
        Me.Button3.Enabled = False
    End Sub

    Private Sub ExtractPciture(ByVal o As Object, ByVal x As EventArgs) Handles RadioButton1.CheckedChanged
        ContextDictionary.timerPosition = 1
    End Sub

    Private Sub ReduceBitmap(ByVal o As Object, ByVal x As EventArgs) Handles RadioButton2.CheckedChanged
        ContextDictionary.timerPosition = 2
    End Sub

    Private Sub GenerateImage(ByVal o As Object, ByVal x As EventArgs) Handles RadioButton3.CheckedChanged
        ContextDictionary.timerPosition = 3
    End Sub

    Private Sub AddReference(ByVal o As Object, ByVal x As EventArgs) Handles MyBase.Load
        Dim db As Acdb.Database
        Dim doc As Acap.Document
        Dim id As Acdb.ObjectId
        Dim trans As Acdb.Transaction
        Dim ent As Acdb.Entity
        Dim pline As Acdb.Polyline
        ' The four lists come from the NavigateLine overload that returns a list, using the first
        ' four entries of ContextDictionary.fp.
        Me.firstValues = Me.NavigateLine("", CInt(ContextDictionary.fp(0)))
        Me.secondValues = Me.NavigateLine("", CInt(ContextDictionary.fp(1)))
        Me.thirdValues = Me.NavigateLine("", CInt(ContextDictionary.fp(2)))
        Me.fourthValues = Me.NavigateLine("", CInt(ContextDictionary.fp(3)))
        Me.Label2.Text = Me.Label2.Text & ContextDictionary.ft.Count.ToString() & ""
        Me.zi = 0
        doc = Acap.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        trans = db.TransactionManager.StartTransaction()
        Using trans
            ' A circle always forces 2, but an open polyline only sets 1 while zi is still 0:
            ' [open polyline, circle] gives 1 then 2, and [circle, open polyline] stays 2.
            For Each id In ContextDictionary.ft
                ent = trans.GetObject(id, Acdb.OpenMode.ForRead)
                If TypeOf ent Is Acdb.Polyline Then
                    pline = ent
                    If pline.Closed = False And Me.zi = 0 Then
                        Me.zi = 1
                    End If
                ElseIf TypeOf ent Is Acdb.Circle Then
                    Me.zi = 2
                End If
            Next
            ' The transaction opened objects only for reading, so the commit just ends it.
            trans.Commit()
        End Using
        ContextDictionary.fs = False
        ContextDictionary.timerPosition = 0
        Me.zf = False
        Me.zg = False
        Me.zh = False
        ' All eight entries must exist before SelectedIndex is assigned below, because an index
        ' past the item count throws.
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.TypeParcel.Items.Add("")
        Me.selectedNumberIndex = 0
        ' Each case sets a default index (0, 1 or 5) and may then override it from fq; index 6 is
        ' never chosen here, and fp(7) is only compared when zi is 2.
        If Me.zi = 0 Then
            Me.TypeParcel.SelectedIndex = 0
        ElseIf Me.zi = 1 Then
            Me.TypeParcel.SelectedIndex = 1
            If ContextDictionary.fq = ContextDictionary.fp(4) Then
                Me.TypeParcel.SelectedIndex = 2
            ElseIf ContextDictionary.fq = ContextDictionary.fp(5) Then
                Me.TypeParcel.SelectedIndex = 3
            ElseIf ContextDictionary.fq = ContextDictionary.fp(6) Then
                Me.TypeParcel.SelectedIndex = 4
            End If
        Else
            Me.TypeParcel.SelectedIndex = 5
            If ContextDictionary.fq = ContextDictionary.fp(4) Then
                Me.TypeParcel.SelectedIndex = 2
            ElseIf ContextDictionary.fq = ContextDictionary.fp(5) Then
                Me.TypeParcel.SelectedIndex = 3
            ElseIf ContextDictionary.fq = ContextDictionary.fp(6) Then
                Me.TypeParcel.SelectedIndex = 4
            ElseIf ContextDictionary.fq = ContextDictionary.fp(7) Then
                Me.TypeParcel.SelectedIndex = 7
            End If
        End If
    End Sub

    Private Sub DisposePage(ByVal o As Object, ByVal x As EventArgs) Handles txtNumbers.TextChanged
        Dim ext As Boolean = True
        ' Any character that is not a digit rejects the text, so signs, spaces and decimal points
        ' all fail.
        For i As Integer = 0 To Me.txtNumbers.Text.Length - 1
            If Not Char.IsDigit(Me.txtNumbers.Text.Chars(i)) Then
                ext = False
                Exit For
            End If
        Next
        If ext = True Then
            ' The six-digit cap keeps the CInt conversion below within Integer range, since 999999
            ' is the largest value that can reach it.
            If Me.txtNumbers.Text.Length > 6 Then
                ext = False
            End If
        End If
        If ext = True Then
            ' An emptied box is rejected as well, and so is a value above 12: "13" fails and falls
            ' back, while "07" is accepted.
            If Me.txtNumbers.Text.Trim() = "" Then
                ext = False
            ElseIf CInt(Me.txtNumbers.Text) > 12 Then
                ext = False
            End If
        End If
        If ext = True Then
            Me.lastValidNumber = Me.txtNumbers.Text
        Else
            ' Writing the old text back raises TextChanged again, and that text passes the checks
            ' unless it is still the empty starting value.
            Me.txtNumbers.Text = Me.lastValidNumber
            MessageBox.Show("" & TemplateScope.lockInitialized & "", "")
        End If
    End Sub

    Private Sub DeleteMethod(ByVal o As Object, ByVal x As EventArgs) Handles chkNumber.CheckedChanged
        Me.txtNumbers.Enabled = Me.chkNumber.Checked
        Me.chkNumberChange.Enabled = Me.chkNumber.Checked
    End Sub

    Private Sub SaveTreeNode(ByVal o As Object, ByVal x As EventArgs) Handles cboNumbers.SelectedIndexChanged
        ' The combo choice is recorded only while TypeParcel is on entry 4 or 7.
        If Me.TypeParcel.SelectedIndex = 4 Or Me.TypeParcel.SelectedIndex = 7 Then
            Me.selectedNumberIndex = Me.cboNumbers.SelectedIndex
        End If
    End Sub

    Private Sub UnregisterStub(ByVal o As Object, ByVal x As EventArgs) Handles chkAllWithoutN.CheckedChanged
        ' DeleteMethod also sets txtNumbers.Enabled; here it stays off while chkNumber is unchecked.
        Me.chkNumber.Enabled = Me.chkAllWithoutN.Checked
        Me.txtNumbers.Enabled = Me.chkAllWithoutN.Checked AndAlso Me.chkNumber.Checked
    End Sub

    Private Sub AttachForm(ByVal o As Object, ByVal x As EventArgs) Handles Button3.Click
        Dim db As Acdb.Database
        Dim doc As Acap.Document = Acap.Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim ed As Aced.Editor = doc.Editor
        ' Try/Finally disposes the interaction even when Exit Sub leaves early or a call throws.
        Dim eui As Aced.EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
        Try
            Dim aryList As List(Of Object)
            Dim idList As List(Of Acdb.ObjectId) = FileSite.ReduceProject()
            DriveContext.OrderBookmark(idList)
            ' With nothing selected, the method returns before FileSerializer.ReduceProject is
            ' reached.
            If idList.Count = 0 Then
                Exit Sub
            End If
            ' Only the first value of the XData is read, and only from the first object after
            ' OrderBookmark has processed the list.
            aryList = DomainSerializer.ReadXData("S", idList(0), Nothing, Nothing)
            Me.TextBox2.Text = CStr(aryList(0))
        Finally
            If eui IsNot Nothing Then
                eui.Dispose()
            End If
        End Try

        ' This is reached only when the selection was not empty and the XData read did not throw.
        FileSerializer.ReduceProject(Me)
    End Sub

#End Region

End Class
