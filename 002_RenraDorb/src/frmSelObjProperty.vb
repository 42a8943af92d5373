#Region "Imports clauses"
Imports Teigha.DatabaseServices
#End Region

Public Class frmSelObjProperty

    Public matchList As New List(Of ObjectId)
    Public includeDevice As Boolean
    Public embedItem As Boolean
    Public dockContent As Boolean
    Public comparer As String
    Public runIsolate As Integer
    Dim fMatch As New List(Of Object)
    Dim fUrl As New List(Of Object)
    Dim fStr As New List(Of Object)
    Dim line As New List(Of Object)
    Dim lockSet As New List(Of Object)
    Dim urlID As New List(Of Object)
    Dim nodeHandle As New List(Of Object)
    Dim propStore As New List(Of Object)
    Dim cancelCache As New List(Of Object)
    Dim comparison As String = "Exact match"

    Public Sub New()
        InitializeComponent()
        AddHandler TypeParcel.SelectedIndexChanged, AddressOf CloseContext
    End Sub

    Private Sub FormatPackage(ByVal eValue As Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
        If cboNumbers.SelectedItem = comparison Then
            Return
        End If
        If TypeParcel.SelectedIndex = 0 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(0)))
            ElseIf fMatch.Count >= cboNumbers.SelectedIndex Then
                MyClass.matchList = OpenStyle("Building Shape", CStr(AssemblySet.layerNames(0)), fMatch(cboNumbers.SelectedIndex - 1))
            Else
                MyClass.matchList = OpenStyle("Building Shape", CStr(AssemblySet.layerNames(0)), True, fUrl(cboNumbers.SelectedIndex - 1 - fMatch.Count))
            End If
            MyClass.runIsolate = 1
        End If
        If TypeParcel.SelectedIndex = 1 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(1)))
            ElseIf fStr.Count >= cboNumbers.SelectedIndex Then
                MyClass.matchList = OpenStyle("Crossing Shape", CStr(AssemblySet.layerNames(1)), fStr(cboNumbers.SelectedIndex - 1))
            Else
                MyClass.matchList = OpenStyle("Crossing Shape", CStr(AssemblySet.layerNames(1)), True, line(cboNumbers.SelectedIndex - 1 - fStr.Count))
            End If
            MyClass.runIsolate = 2
        End If
        If TypeParcel.SelectedIndex = 2 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(2)))
            End If
            MyClass.runIsolate = 3
        End If
        If TypeParcel.SelectedIndex = 3 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(3)))
            Else
                MyClass.matchList = OpenStyle("Crossing Trace", CStr(AssemblySet.layerNames(3)), propStore(cboNumbers.SelectedIndex - 1))
            End If
            MyClass.runIsolate = 4
        End If
        If TypeParcel.SelectedIndex = 4 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(4)))
            Else
                MyClass.matchList = OpenStyle("Parcel Trace", CStr(AssemblySet.layerNames(4)), True, cancelCache(cboNumbers.SelectedIndex - 1))
            End If
            MyClass.runIsolate = 5
        End If
        If TypeParcel.SelectedIndex = 5 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(5)))
            Else
                MyClass.matchList = OpenStyle("Building Shape", CStr(AssemblySet.layerNames(5)), True, lockSet(cboNumbers.SelectedIndex - 1))
            End If
            MyClass.runIsolate = 6
        End If
        If TypeParcel.SelectedIndex = 6 Then
            If cboNumbers.SelectedIndex = 0 Then
                MyClass.matchList = BitmapTable.SelectOnLayer(CStr(AssemblySet.layerNames(6)))
            Else
                MyClass.matchList = OpenStyle("Building Shape", CStr(AssemblySet.layerNames(6)), True, urlID(cboNumbers.SelectedIndex - 1))
            End If
            MyClass.runIsolate = 7
        End If
        MonitorUtility(Me)
    End Sub

    Private Sub OpenDrive(ByVal eValue As Object, ByVal e As System.EventArgs) Handles Button3.Click
        MonitorUtility(Me)
    End Sub

    Private Sub SaveTreeNode(ByVal eValue As Object, ByVal e As System.EventArgs) Handles CommandButton2.Click
        ExecutionSettings(Me, MyClass.matchList)
        If MyClass.matchList.Count = 0 Then
            Return
        End If
        MyClass.runIsolate = 0
        MonitorUtility(Me)

    End Sub

    Private Sub ClearToolbox(ByVal eValue As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ok As Object
        If Not LayerInfo() Then
            ok = MessageBox.Show("The license of " & PageLayout.pathHeader & " is not activated. Do you want to activate it now?", "License", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
            If Not ok = System.Windows.Forms.DialogResult.Yes Then
                Return
            End If
            Dim result As System.Windows.Forms.DialogResult = (New StubEditor()).ShowDialog()
        End If
        AssemblySet.OpenContext()
        If Not LayerInfo() Then
            Return
        End If
        Dim block As Integer = MyClass.TypeParcel.Items.Add("Building")
        Dim dwg As Integer = MyClass.TypeParcel.Items.Add("Resort")
        Dim origin As Integer = MyClass.TypeParcel.Items.Add("Foyer")
        Dim [type] As Integer = MyClass.TypeParcel.Items.Add("Parcel")
        Dim object1 As Integer = MyClass.TypeParcel.Items.Add("Buildings Feature Line")
        Dim def As Integer = MyClass.TypeParcel.Items.Add("Resort Feature Line")
        Dim info As Integer = MyClass.TypeParcel.Items.Add("Labels")
        Me.fMatch = CreateTextDirectory("Building Shape", CStr(AssemblySet.layerNames(0)))
        Me.fUrl = CreateTextDirectory("Building Shape", CStr(AssemblySet.layerNames(0)), True)
        Me.nodeHandle = CreateTextDirectory("Parcel Shape", CStr(AssemblySet.layerNames(2)))
        Me.propStore = CreateTextDirectory("Crossing Trace", CStr(AssemblySet.layerNames(3)))
        Me.fStr = CreateTextDirectory("Crossing Shape", CStr(AssemblySet.layerNames(1)))
        Me.line = CreateTextDirectory("Crossing Shape", CStr(AssemblySet.layerNames(1)), True)
        Me.cancelCache = CreateTextDirectory("Parcel Trace", CStr(AssemblySet.layerNames(4)), True)
        Me.lockSet = CreateTextDirectory("Building Shape", CStr(AssemblySet.layerNames(5)), True)
        Me.urlID = CreateTextDirectory("Building Shape", CStr(AssemblySet.layerNames(6)), True)
        If Me.fMatch.Count > 0 Or Me.fUrl.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 0
        ElseIf Me.fStr.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 1
        ElseIf Me.line.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 1
        ElseIf Me.nodeHandle.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 2
        ElseIf Me.propStore.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 3
        ElseIf Me.cancelCache.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 4
        ElseIf Me.lockSet.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 5
        ElseIf Me.urlID.Count > 0 Then
            MyClass.TypeParcel.SelectedIndex = 6
        Else
            MyClass.TypeParcel.SelectedIndex = 0
        End If
        MyClass.Label1.Text = "Parcel Type"
    End Sub

End Class
