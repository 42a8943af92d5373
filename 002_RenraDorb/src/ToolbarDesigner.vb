' A Windows Forms dialog that writes computed values into the attributes of block references
' belonging to a chosen group. The constructor fills cboGroupAtr with group names from
' WindowFactory, selects the first one and attaches CheckReference to edits of txtZone42. The
' calculate button runs FormatAddin, which parses the height typed in txtZone42, then walks the
' group members inside one transaction. For each block reference with a matching name, it derives
' a grid height and a bottom value through SolutionDictionary.Engine and stores them in its
' attributes, reporting progress through DeviceInvoker. The close button and a finished run both
' close the form.
Imports HostMgd.ApplicationServices
Imports Teigha.DatabaseServices
Imports HostMgd.EditorInput

Partial Public Class ToolbarDesigner
    Inherits System.Windows.Forms.Form
    Dim cboStr As String = ""

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        '**********************************
        'ENTREES DANS GROUPE ATTRIBUTS
        '***********************************
        Dim strGroup As String

        For Each strGroup In WindowFactory.GetGroupNames()
            cboGroupAtr.Items.Add(strGroup)
        Next strGroup

        ' Adding a blank entry when no group exists keeps SelectedIndex = 0 below from throwing on
        ' an empty list.
        If cboGroupAtr.Items.Count = 0 Then
            cboGroupAtr.Items.Add("")
        End If

        '*********************************
        'GRSELECT - PREMIER ATTRIBUTS
        '****************************************
        cboGroupAtr.SelectedIndex = 0
        cboStr = ""

        AddHandler txtZone42.TextChanged, AddressOf CheckReference
    End Sub

    Private Sub DisposeContext(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcLBClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every value written depends on the group text in cboGroupAtr and the height text in
    ''' txtZone42, both read at click time.
    ''' </summary>
    Private Sub FormatAddin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcLB.Click

        Dim blnJ6 As Boolean
        Dim dblGrdHt As Double
        Dim objNamebt As String
        Dim db As Teigha.DatabaseServices.Database
        Dim doc As Document
        Dim selColl As List(Of ObjectId)
        Dim strCatAtr As String
        Dim str As String = ""
        strCatAtr = cboGroupAtr.Text
        Dim dblBtm As Double
        Dim dblHt As Double
        Dim exitTxtZone20 As Long = 0
        selColl = New List(Of ObjectId)
        selColl = WindowFactory.GetGroupMembers(strCatAtr)

        '*****************************************************************
        'OUVERTURE DE LA BASE DE DONNEES DU FICHIER COURANT EN ACTIVITE
        '*****************************************************************
        doc = Application.DocumentManager.MdiActiveDocument
        db = doc.Database
        Dim numrScale As String
        Dim minY, maxY As Double

        ' The Using block disposes the interaction scope on each Exit Sub as well as on normal
        ' completion.
        Using edBox As EditorUserInteraction = DriveLayout.StartUserInteraction(Me)
            If DeviceInvoker.CancelRequested = True Then
                Exit Sub
            End If
            ' TryParse follows the current culture. On failure the method leaves before
            ' ProgressStart, so no ProgressEnd call is needed on this path.
            If Not Double.TryParse(txtZone42.Text, dblHt) Then
                Dim frmMsgBox2 As Boolean = txtZone42.Focus()
                Dim rMsgBox2 As DialogResult = MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Activate()
                Exit Sub
            End If
            DeviceInvoker.ProgressStart("", 0, selColl.Count)

            'DEBUT TRANSACTION!
            Using tTxtAb As Transaction = db.TransactionManager.StartTransaction()

                ' Only BlockReference entities are handled, and any other member of the group is
                ' skipped without counting.
                For Each idAtt1 As ObjectId In selColl
                    Dim entb As Entity = CType(tTxtAb.GetObject(idAtt1, OpenMode.ForRead), Entity)

                    If TypeOf entb Is BlockReference Then
                        ' Declaring br as Object makes BlockId, Name, Position and
                        ' AttributeCollection late-bound, so they are resolved at run time.
                        Dim br As Object = entb
                        Dim btr1 As BlockTableRecord
                        Dim btrId As ObjectId
                        Dim btr As BlockTableRecord
                        Dim ac As AttributeCollection
                        Dim idAttbtRef As AttributeReference
                        Dim idAtt As ObjectId

                        ' For version 3.5 the name is read through the block table record. If that
                        ' lookup throws, objNamebt stays empty and the block fails the name test.
                        If DriveLayout.VersionMajor = 3 And DriveLayout.VersionMinor = 5 Then
                            objNamebt = ""
                            Try
                                btr1 = CType(br.BlockId.GetObject(OpenMode.ForRead), BlockTableRecord)
                                btrId = CType(br.BlockId, ObjectId)

                                btr = CType(tTxtAb.GetObject(btrId, OpenMode.ForRead, False), BlockTableRecord)
                                objNamebt = btr.Name  'recupere le nom du bloc
                            Catch ex As Exception
                            End Try
                        Else
                            objNamebt = CStr(br.Name)
                        End If

                        If objNamebt = "FNPrixV" Then
                            ' minY takes the first coordinate and maxY the second of the block
                            ' position, and both feed the two engine calculations below.
                            minY = CDbl(br.Position(0))
                            maxY = CDbl(br.Position(1))

                            DisposeContext(blnJ6)
                            ' Leaving here skips Commit. Disposing the transaction then rolls back
                            ' attributes already written for earlier blocks in this run.
                            If blnJ6 = True Then
                                Dim frmMsgBox1 As Boolean = txtZone42.Focus()
                                Dim rMsgBox1 As DialogResult = MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Me.Activate()
                                DeviceInvoker.ProgressEnd()
                                Exit Sub
                            End If

                            ' The height typed in txtZone42 was parsed in the current culture
                            ' into dblHt before the progress display started.
                            str = txtZone42.Text
                            '***************************************************
                            'CALCULE RESULTAT HAUTEUR DE TEXTE
                            '*********************************
                            dblGrdHt = SolutionDictionary.Engine.CalculateGridHeight(maxY, minY, dblHt)
                            dblBtm = SolutionDictionary.Engine.CalculateBottom(maxY, minY, dblHt)
                            ' numrScale keeps the text exactly as typed, not the parsed dblHt.
                            numrScale = "" & str

                            ac = CType(br.AttributeCollection, AttributeCollection)

                            For Each idAtt In ac

                                ' Each attribute is opened for write in the same transaction. Its
                                ' tag decides which value it receives, and a tag matching no
                                ' branch is left unchanged.
                                idAttbtRef = CType(tTxtAb.GetObject(idAtt, OpenMode.ForWrite), AttributeReference)

                                If idAttbtRef.Tag = "" Then
                                    ' CStr formats with the current culture, so 2.5 becomes "2,5"
                                    ' under a French culture.
                                    idAttbtRef.TextString = CStr(dblBtm)
                                ElseIf idAttbtRef.Tag = "" Then
                                    idAttbtRef.TextString = CStr(dblGrdHt)
                                ElseIf idAttbtRef.Tag = "" Then
                                    idAttbtRef.TextString = numrScale
                                End If

                            Next

                            ' The counter advances only for blocks that passed the name test, so
                            ' the bar can stop short of selColl.Count.
                            exitTxtZone20 = exitTxtZone20 + 1
                            DeviceInvoker.ProgressStep("", 0, selColl.Count, exitTxtZone20)
                            ' Cancelling here also exits before Commit, discarding every change
                            ' made in this run.
                            If DeviceInvoker.CancelRequested = True Then
                                DeviceInvoker.ProgressEnd()
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                'TERMINE TRANSACTION
                tTxtAb.Commit()

            End Using
        End Using

        ' The count shown is the number of blocks actually updated.
        MessageBox.Show(CStr("" & CommandEventArgs.Result & "" & exitTxtZone20 & ""), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        DeviceInvoker.ProgressEnd()

        Me.Close()
    End Sub

End Class
