' Fills angle attributes on the block references of a chosen group. The constructor loads the
' group names into the combo box, and the calculate button walks the blocks of the selected group
' inside one transaction. For each block it reads the insertion point and computes two angles for
' the zone typed into the text box. It then writes the angles and a zone label into the block's
' attributes. A progress indicator tracks the loop and can cancel it, and the edits are kept only
' if the whole loop finishes and the transaction commits.
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry

Partial Public Class frmCalcLB

    Dim DiffSizePoint As String = ""

    Public Sub New()
        InitializeComponent()
        ' Group names come from Groups. If there are none, a placeholder entry is added, so the
        ' combo box is never empty and setting SelectedIndex to 0 cannot fail.
        For Each GroupName As String In Groups.GetGroupNames()
            cboGroupAtr.Items.Add(GroupName)
        Next
        If cboGroupAtr.Items.Count = 0 Then
            cboGroupAtr.Items.Add("(нет групп)")
        End If
        cboGroupAtr.SelectedIndex = 0
        DiffSizePoint = ""
        ' The text-changed handler is attached here in code rather than through a Handles clause.
        AddHandler txtZone42.TextChanged, AddressOf txtZone42_TextChanged
    End Sub

    Private Sub BtnCalcLBClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnCalcLBClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only BlockReference entities with a resolvable name are updated. The counter hh counts these
    ''' blocks, and the final message reports that count.
    ''' </summary>
    Private Sub btnCalcLB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalcLB.Click

        Dim ErrZone As Boolean
        Dim Aang As Double
        Dim ResName As String
        Dim Zone As String = ""
        Dim GroupLB As String = ""

        GroupLB = cboGroupAtr.Text

        Dim AangB As Double
        Dim hh As Long = 0
        Dim ObjSet As New List(Of ObjectId)
        ' The combo text is used as the group name, so the placeholder entry is passed to Groups
        ' as well.
        ObjSet = Groups.GetGroupBlocks(GroupLB)

        Dim doc = acadApp.DocumentManager.MdiActiveDocument
        Dim db = doc.Database
        Dim Adim As String
        Dim PosX, PosY As Double

        Using UI As EditorUserInteraction = AcadInfo.StartInteraction(Me)
            If SymbolInvoker.IsCancelled() Then
                Exit Sub
            End If

            ' The progress range runs from 0 to the number of objects in the group, although
            ' non-block entities never advance it.
            SymbolInvoker.Start("Создание аннотаций...", 0, ObjSet.Count)

            ' The transaction is committed only after the loop. Returning early from the Using
            ' blocks disposes it uncommitted, which discards every attribute edit made so far.
            Using tr As Transaction = db.TransactionManager.StartTransaction()

                For Each ObjId As ObjectId In ObjSet
                    Dim ob As Entity = CType(tr.GetObject(ObjId, OpenMode.ForRead), Entity)

                    If TypeOf ob Is BlockReference Then
                        ' brf is typed as Object, so Name, Position, DynamicBlockTableRecord and
                        ' AttributeCollection are resolved through late binding.
                        Dim brf As Object = ob
                        ' For version 18.0, the name comes from the dynamic block definition. If
                        ' reading it fails, ResName stays empty and the block is skipped.
                        If AcadInfo.AcadVer = 18 And AcadInfo.AcadSubVer = 0 Then
                            ResName = ""
                            Try
                                Dim btr As BlockTableRecord = CType(brf.DynamicBlockTableRecord.GetObject(OpenMode.ForRead), BlockTableRecord)
                                Dim btrId As ObjectId = CType(brf.DynamicBlockTableRecord, ObjectId)
                                Dim btr2 As BlockTableRecord = CType(tr.GetObject(btrId, OpenMode.ForRead, False), BlockTableRecord)
                                ResName = btr2.Name
                            Catch ex As System.Exception
                            End Try
                        Else
                            ResName = CStr(brf.Name)
                        End If

                        If ResName <> "" Then

                            PosX = CDbl(brf.Position(0))
                            PosY = CDbl(brf.Position(1))

                            ' The zone is validated for every block. CheckZone reports the result
                            ' through ErrZone, and an invalid zone aborts the whole run.
                            CheckZone(ErrZone)
                            If ErrZone Then
                                txtZone42.Focus()
                                MessageBox.Show("Неверно указан номер зоны.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Me.Activate()
                                SymbolInvoker.Finish()
                                Return
                            End If

                            Zone = txtZone42.Text
                            ' Y is passed before X to both Geodesy angle calculations, together
                            ' with the zone number converted to a double.
                            Aang = Builder.Geodesy.CalcAngle(PosY, PosX, CDbl(Zone))
                            AangB = Builder.Geodesy.CalcAngleB(PosY, PosX, CDbl(Zone))

                            ' For example, zone 12 gives the DIM text "Zmyth12".
                            Adim = "Zmyth" & Zone
                            Dim AtrColl As AttributeCollection = CType(brf.AttributeCollection, AttributeCollection)
                            ' Only attributes tagged ANGLEB, ANGLE or DIM are changed. The tag
                            ' comparison is case-sensitive, so any other tag keeps its text.
                            For Each ObjIdAtr As ObjectId In AtrColl
                                Dim Atr As AttributeReference = CType(tr.GetObject(ObjIdAtr, OpenMode.ForWrite), AttributeReference)
                                If Atr.Tag = "ANGLEB" Then
                                    Atr.TextString = CStr(AangB)
                                ElseIf Atr.Tag = "ANGLE" Then
                                    Atr.TextString = CStr(Aang)
                                ElseIf Atr.Tag = "DIM" Then
                                    Atr.TextString = Adim
                                End If
                            Next

                            hh = hh + 1
                            SymbolInvoker.Update("Создание аннотаций...", 0, ObjSet.Count, hh)
                            ' Cancelling stops the run before the commit, so no block keeps its
                            ' new values.
                            If SymbolInvoker.IsCancelled() Then
                                SymbolInvoker.Finish()
                                Return
                            End If

                        End If
                    End If
                Next

                tr.Commit()

            End Using
        End Using

        ' The message is shown before Finish closes the progress display, and the form then
        ' closes.
        MessageBox.Show("Создание аннотаций завершенно." & Common.NL & "Создано надписей: " & hh & ".", "Информация", MessageBoxButtons.OK, MessageBoxIcon.Information)
        SymbolInvoker.Finish()
        Me.Close()
        Return

    End Sub
End Class
