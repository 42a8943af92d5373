' A form that writes converted coordinates into "LB" blocks of a chosen group. It fills a combo
' box with group names and keeps a zone field restricted to whole numbers from 1 to 32. The
' calculate button opens one transaction over the group's entities and finds block references
' whose name matches a fetched string. For each match it converts the block position using the
' zone and writes the results into the X, Y and "Зона" attributes. It then commits, reports the
' count of updated blocks and closes.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports HostMgd.EditorInput
Imports System.Windows.Forms
Imports Exception = Teigha.Runtime.Exception
Imports System.Collections.Generic
Imports CyroLia

Namespace DaldaTor
Public Class frmCalcLB
    ''' <summary>
    ''' The last zone text that was accepted, or empty, which the text handler restores when new
    ''' input is rejected.
    ''' </summary>
    Dim sZone1 As String = ""
    Public Sub New()
        InitializeComponent()
        Dim sZone As String
        For Each sZone In FuncForGroup.GetGroupNames()
            Dim i As Integer = cboGroupAtr.Items.Add(sZone)
        Next
        ' Adding a placeholder here guarantees at least one item, so setting SelectedIndex to 0
        ' below cannot go out of range.
        If cboGroupAtr.Items.Count = 0 Then
            Dim i As Integer = cboGroupAtr.Items.Add("Немає жодної групи")
        End If
        cboGroupAtr.SelectedIndex = 0
        sZone1 = ""
    End Sub


    '--------------------------------BUTTON EVENTS----------------------------------------
    Private Sub BtnCalcLBClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcLBClose.Click
        Me.Close()
    End Sub

    Private Sub txtZone42_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZone42.TextChanged
        ' Any conversion error ends the handler and restores the last accepted text.
        On Error GoTo L0
        If txtZone42.Text <> "" Then
            ' A parse or conversion failure jumps to L0. For example, "05" gives 5, so the text
            ' becomes "5" and is stored. "40" is rejected with a message, and the text returns to
            ' the stored value.
            Dim zoneNumber As Integer = CInt(c.ViewStack.ParseNumber(txtZone42.Text))
            If (zoneNumber <= 32 And zoneNumber >= 1) Then
                ' Assigning Text raises TextChanged again. That second pass sees an in-range value
                ' and stores it the same way.
                txtZone42.Text = zoneNumber
                sZone1 = txtZone42.Text
            Else
                MessageBox.Show("Невірний номер зони", "Помилка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtZone42.Text = sZone1
            End If
        Else
            sZone1 = ""
        End If
        Exit Sub
L0:
        txtZone42.Text = sZone1
    End Sub
    ''----------------------------Calculations-------------------------------------

    Private Sub btnCalcLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcLB.Click
        '-Проверка-номера-зоны-
        Dim strZone As String = ""
        Dim strGroup As String = cboGroupAtr.Text
        Dim numPoints As Long = 0
        Dim posBegin As Double
        Dim posEnd As Double
        Dim IDSet As New List(Of ObjectId)
        IDSet = FuncForGroup.GetGroupSSet(strGroup)

        Dim oDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim oDB As Database = oDoc.Database
        Dim z42 As Double
        Dim y42 As Double
        Using oUserInteraction As EditorUserInteraction = c.DeviceEditor.BatchBuildCommand(Me)
            Dim isCanceled As Boolean
            '--------------------------------------------------------------------
            If c.ConnectionDictionary.UserExited = True Then Exit Sub
            Call c.ConnectionDictionary.BatchBuildCommand(c.SolutionStream.BatchBuildCommand(33173), 0, IDSet.Count)
            Using oDbTrans As Transaction = oDB.TransactionManager.StartTransaction()
                For Each id As ObjectId In IDSet
                    Dim oEnt As Entity = oDbTrans.GetObject(id, OpenMode.ForRead)
                    If TypeOf oEnt Is BlockReference Then
                        Dim oBlkRec As Object = oEnt
                        Dim blkName As String

                        ' This branch applies only when these two values match. The block name is
                        ' then read from its table record through the transaction, and any failure
                        ' leaves blkName empty. Otherwise the name comes from the late-bound
                        ' RealName member.
                        If c.DeviceEditor.ec = 17.0 And c.DeviceEditor.ed = 0.0 Then
                            blkName = ""
                            Try
                                Dim btrRead As BlockTableRecord = oBlkRec.BlockTableRecord.GetObject(OpenMode.ForRead)
                                Dim idBtr As ObjectId = oBlkRec.BlockTableRecord
                                Dim btr As BlockTableRecord = oDbTrans.GetObject(idBtr, OpenMode.ForRead, False)
                                blkName = btr.Name
                            Catch
                            End Try
                        Else
                            blkName = oBlkRec.RealName
                        End If
                        If blkName = c.SolutionStream.BatchBuildCommand(9232) Then ' name="LB"
                            'get lat-lng from block
                            posBegin = oBlkRec.Position(0)
                            posEnd = oBlkRec.Position(1)


                            ' The zone is checked again for each matching block, so an empty field
                            ' stops the run at the first LB block. CheckZoneEmpty only ever sets
                            ' the flag to True, so it relies on isCanceled starting as False.
                            CheckZoneEmpty(isCanceled)
                            If isCanceled Then
                                Dim dlgResult As DialogResult
                                Dim isFocused As Boolean = txtZone42.Focus
                                dlgResult = MessageBox.Show("Невірний номер зони", c.SolutionStream.BatchBuildCommand(33341), MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Show()
                                Call c.ConnectionDictionary.BatchBuildCommand() 'TO SET ZERO PDATA
                                ' Leaving here disposes the transaction without Commit. Attribute
                                ' values already written for earlier blocks are therefore
                                ' discarded.
                                Exit Sub
                            Else
                                strZone = txtZone42.Text
                            End If
                            z42 = c.NetworkToken.coordTransform.SK42toPlkovo_lat(posEnd, posBegin, CInt(strZone))
                            y42 = c.NetworkToken.coordTransform.SK42toPlkovo_lng(posEnd, posBegin, CInt(strZone))
                            Dim SKZONE As String = "№ зони: " & strZone
                            Dim attCol As AttributeCollection = oBlkRec.AttributeCollection
                            For Each attId As ObjectId In attCol
                                Dim attRef As AttributeReference = oDbTrans.GetObject(attId, OpenMode.ForWrite)
                                Select Case attRef.Tag
                                    Case "X"
                                        ' The "X" tag receives the longitude-named result and "Y"
                                        ' receives the latitude-named result.
                                        attRef.TextString = CStr(y42)
                                    Case "Y"
                                        attRef.TextString = CStr(z42)
                                    Case "Зона"
                                        attRef.TextString = SKZONE
                                End Select
                            Next
                            numPoints += 1
                            Call c.ConnectionDictionary.BatchBuildCommand(c.SolutionStream.BatchBuildCommand(33173), 0, IDSet.Count, numPoints)
                            ' Exiting here also skips the commit, so no changes from this run are
                            ' kept.
                            If c.ConnectionDictionary.UserExited = True Then Call c.ConnectionDictionary.BatchBuildCommand() : Exit Sub
                        End If
                    End If
                Next
                ' Commit is reached only after every entity in the group has been visited without
                ' an exit.
                oDbTrans.Commit()
            End Using
        End Using
        ' numPoints counts only blocks that matched the name, not every entity in the group.
        Dim doneResult As DialogResult = MessageBox.Show(c.SolutionStream.BatchBuildCommand(14773) & c.MenuSettings.userData & c.SolutionStream.BatchBuildCommand(14836) & numPoints & c.SolutionStream.BatchBuildCommand(14849),
                                                          c.SolutionStream.BatchBuildCommand(14077), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call c.ConnectionDictionary.BatchBuildCommand() 'TO SET ZERO PDATA
        Me.Close()

    End Sub
    Private Sub CheckZoneEmpty(ByRef isEmpty As Boolean)

        On Error GoTo L0
        ' The field counts as empty when nothing is left after removing a fetched substring. Any
        ' runtime error also counts as empty.
        If txtZone42.Text.Replace(c.SolutionStream.BatchBuildCommand(4436), "") = "" Then
            isEmpty = True
        End If
        Exit Sub
L0:
        isEmpty = True
    End Sub
End Class
End Namespace
