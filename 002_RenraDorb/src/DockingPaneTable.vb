' Picks the CAD host's API at compile time and aliases its Application as AcadApp, so the form
' code below uses one set of names. The form lists group names in a combo box and reads a number
' from txtZone42. On calculate, it walks the chosen group's members in one transaction. For block
' references with a specific name, it reads two values, derives two results with AddinManager.eg
' and writes them into tagged attributes. DiskFactory reports progress and its ez flag stops the
' run, and edits are kept only when the transaction is committed after the loop.
#If AutoCAD = "True" Then
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports RenraDor.a

#ElseIf ProgCAD = "ZWCAD" Then

Imports ZwSoft.ZwCAD.ApplicationServices
Imports ZwSoft.ZwCAD.DatabaseServices
Imports ZwSoft.ZwCAD.Geometry
Imports ZwSoft.ZwCAD.EditorInput
Imports AcadApp = ZwSoft.ZwCAD.ApplicationServices.Application
Imports RenraDor.I

#Else
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports Teigha.Colors
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.Geometry
Imports AcadApp = HostMgd.ApplicationServices.Application

Imports System.Windows.Forms


Imports RenraDor.si
#End If


Partial Public Class DockingPaneTable : Inherits System.Windows.Forms.Form
    Dim textValue As String = ""

    ''' <summary>
    ''' Fills the combo with the group names. If there are none, it adds one fallback entry, so
    ''' SelectedIndex = 0 never points past an empty list. It then hooks ResolveDirectory to run on
    ''' every edit of txtZone42.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Thêm bất kỳ mã khởi tạo nào sau lệnh InitializeComponent().
        For Each layerName As String In WindowFactory.GetGroupNames()
            cboGroupAtr.Items.Add(layerName)
        Next
        If cboGroupAtr.Items.Count = 0 Then
            cboGroupAtr.Items.Add(DeviceSite.NavigateReference(33528))
        End If
        cboGroupAtr.SelectedIndex = 0
        textValue = ""
        AddHandler txtZone42.TextChanged, AddressOf ResolveDirectory
    End Sub

    Private Sub BtnCalcLBClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCalcLBClose.Click
        Me.Close()
    End Sub

    Private Sub btnCalcLB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalcLB.Click
        Dim invalid As Boolean
        Dim value1 As Double
        Dim blockName As String
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim ids As List(Of ObjectId)
        Dim layerName As String
        Dim inputText As String = ""
        ' The combo's Text is used rather than SelectedItem, so whatever text the combo shows is
        ' the group looked up.
        layerName = cboGroupAtr.Text
        Dim value2 As Double
        Dim count As Long = 0
        ids = New List(Of ObjectId)
        ids = WindowFactory.GetGroupMembers(layerName)
        doc = AcadApp.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim labelText As String
        Dim coord1, coord2 As Double
        Using ui As EditorUserInteraction = DriveLayout.StartUserInteraction(Me)
            ' When ez is already set, the method returns before any transaction is opened.
            If DiskFactory.ez = True Then
                Return
            End If
            ' Starts progress reporting with the member total as the range.
            DiskFactory.NavigateReference(DeviceSite.NavigateReference(33253), DirectorySet.NavigateReference(119128), ids.Count)
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                For Each id As ObjectId In ids
                    Dim ent As Entity = CType(tr.GetObject(id, OpenMode.ForRead), Entity)
                    If TypeOf ent Is BlockReference Then
                        Dim blockRef As Object = ent
                        Dim btrObject As BlockTableRecord
                        Dim btrId As ObjectId
                        Dim btr As BlockTableRecord
                        Dim attrs As AttributeCollection
                        Dim attRef As AttributeReference
                        Dim attId As ObjectId
                        ' On the matching host version, the name comes from the block table record
                        ' found through the reference. If that lookup throws, blockName stays
                        ' empty and the member is skipped. Otherwise a single late-bound property
                        ' supplies the name.
                        If DriveLayout.VersionMajor = DirectorySet.zv(119136) And DriveLayout.VersionMinor = DirectorySet.zv(119144) Then
                            blockName = ""
                            Try
                                btrObject = CType(CallByName(CallByName(blockRef, DeviceSite.NavigateReference(33338), CallType.Get), DeviceSite.NavigateReference(33385), CallType.Get, OpenMode.ForRead), BlockTableRecord)
                                btrId = CallByName(blockRef, DeviceSite.NavigateReference(33338), CallType.Get)
                                btr = CType(tr.GetObject(btrId, OpenMode.ForRead, False), BlockTableRecord)
                                blockName = btr.Name
                            Catch ex As System.Exception
                            End Try
                        Else
                            blockName = CStr(CallByName(blockRef, DeviceSite.NavigateReference(3286), CallType.Get))
                        End If
                        ' Only references with this block name are edited and counted, and every
                        ' other member passes through untouched.
                        If blockName = DeviceSite.NavigateReference(9232) Then
                            coord1 = CDbl(CallByName(blockRef, DeviceSite.NavigateReference(33404), CallType.Get, DirectorySet.NavigateReference(119200)))
                            coord2 = CDbl(CallByName(blockRef, DeviceSite.NavigateReference(33404), CallType.Get, DirectorySet.NavigateReference(119212)))
                            ' When invalid comes back True, the user is warned, progress is closed
                            ' and the method returns. Leaving the Using blocks disposes the
                            ' transaction uncommitted, so edits to earlier blocks are dropped.
                            ExitCommand(invalid)
                            If invalid Then
                                txtZone42.Focus()
                                MessageBox.Show(DeviceSite.NavigateReference(33172), DeviceSite.NavigateReference(33421), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Me.Show()
                                DiskFactory.NavigateReference()
                                Return
                            End If
                            inputText = txtZone42.Text
                            ' coord2 is passed before coord1 in both calls. CDbl follows the
                            ' current culture and throws on text it cannot parse.
                            value1 = AddinManager.eg.PublishBuilder(coord2, coord1, CDbl(inputText))
                            value2 = AddinManager.eg.EnableControl(coord2, coord1, CDbl(inputText))
                            labelText = DeviceSite.NavigateReference(33468) & inputText
                            ' Each attribute is opened for write, but only the three matching tags
                            ' are changed. CStr renders the doubles in the current culture.
                            attrs = CType(CallByName(blockRef, DeviceSite.NavigateReference(33489), CallType.Get), AttributeCollection)
                            For Each attId In attrs
                                attRef = CType(tr.GetObject(attId, OpenMode.ForWrite), AttributeReference)
                                If attRef.Tag = DeviceSite.NavigateReference(16242) Then
                                    attRef.TextString = CStr(value2)
                                ElseIf attRef.Tag = DeviceSite.NavigateReference(16239) Then
                                    attRef.TextString = CStr(value1)
                                ElseIf attRef.Tag = DeviceSite.NavigateReference(14726) Then
                                    attRef.TextString = labelText
                                End If
                            Next
                            ' count holds matched blocks only. With 5 members of which 3 match,
                            ' progress shows 1, 2 and 3 of 5, and the summary reports 3.
                            count += 1
                            DiskFactory.NavigateReference(DeviceSite.NavigateReference(33253), DirectorySet.NavigateReference(119260), ids.Count, count)
                            ' A stop request made during the loop also returns without Commit, so
                            ' nothing from this run is saved.
                            If DiskFactory.ez = True Then
                                DiskFactory.NavigateReference()
                                Return
                            End If
                        End If
                    End If
                Next
                ' Reached only after every member is visited, which makes all attribute changes
                ' land together.
                tr.Commit()
            End Using
        End Using
        ' Shows a summary that includes DatabaseStack.pathPosition and the count, then closes
        ' progress and the form.
        MessageBox.Show(CStr(DeviceSite.NavigateReference(14773) & DatabaseStack.pathPosition & DeviceSite.NavigateReference(14836) & count & DeviceSite.NavigateReference(14849)), DeviceSite.NavigateReference(14077), MessageBoxButtons.OK, MessageBoxIcon.Information)
        DiskFactory.NavigateReference()
        Me.Close()
    End Sub
End Class
