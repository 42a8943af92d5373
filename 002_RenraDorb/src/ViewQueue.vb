' Dialog where the user chooses the drawing area for a later operation, along with a few related
' options. On load the region list is filled and previewRegion is reset. Changing the list clears
' previewRegion again. The region button fills it either from a window the user picks or from the
' combined extents of every selectable entity. The confirm button checks that a needed pick
' exists, then closes with OK and leaves previewRegion as the form's result.
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports AcApp = HostMgd.ApplicationServices.Application

Public Class ViewQueue

    ''' <summary>
    ''' Keeps its default value (Nothing) while no area has been picked; FindBookmark compares
    ''' against that default to detect a missing pick.
    ''' </summary>
    Friend previewRegion As Windows.Rect = Nothing

    Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        InitializeComponent()

        ' Добавьте все команды инициализации после вызова InitializeComponent().
    End Sub
    ''' <summary>
    ''' Shared handler for the three radio buttons: the three options are enabled only while
    ''' rbtMegPlanSkvozn is unchecked.
    ''' </summary>
    Private Sub DisableProject(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtKP.Click, rbtMegPlan.Click, rbtMegPlanSkvozn.Click
        chkSpecRelated.Enabled = Not rbtMegPlanSkvozn.Checked
        chkWithOld.Enabled = Not rbtMegPlanSkvozn.Checked

        chkCreateKD.Enabled = Not rbtMegPlanSkvozn.Checked

    End Sub
  
    Private Sub FindBookmark(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim zoomspbalue As Windows.Rect
        ' The all-regions box takes precedence over the list selection.
        If chkRegionAll.Checked Then
            previewRegion = Nothing
        Else
            If cmbRegion.SelectedIndex = 0 Then
                ' Rect.Empty is distinct from the default value, so the two outcomes stay
                ' distinguishable in previewRegion.
                previewRegion = Windows.Rect.Empty
            ElseIf cmbRegion.SelectedIndex = 1 And previewRegion = zoomspbalue Then

                ' Index 1 or 2 with no pick yet: show the hint and return without closing, so the
                ' user can still pick an area.
                Dim result As DialogResult = MessageBox.Show(UserMesages.zoomSp1)
                Exit Sub

            ElseIf cmbRegion.SelectedIndex = 2 And previewRegion = zoomspbalue Then

                Dim result As DialogResult = MessageBox.Show(UserMesages.zoomSp2)
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub IncreasePartition(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbRegion.Items.AddRange(New Object() {userText.currentArea, userText.areaSp1, userText.areaSp2})
        ' Setting the index raises SelectedIndexChanged, which disables btnRegion for index 0.
        cmbRegion.SelectedIndex = 0
        ' All regions is preselected except when dnTestMode is set.
        chkRegionAll.Checked = Not dnTestMode
        previewRegion = Nothing
    End Sub
    Private Sub DisconnectStream(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.SelectedIndexChanged
        ' Any change of mode drops an earlier pick, so an area chosen for one mode is never reused
        ' by another.
        previewRegion = Nothing
        If cmbRegion.SelectedIndex = 1 Or cmbRegion.SelectedIndex = 2 Then
            btnRegion.Enabled = True
            If cmbRegion.SelectedIndex = 1 Then btnRegion.Text = userText.poseok
            If cmbRegion.SelectedIndex = 2 Then btnRegion.Text = userText.parfeevo
        Else
            btnRegion.Enabled = False
        End If
    End Sub
    Private Sub ToggleAssistant(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegionAll.Click
        If chkRegionAll.Checked Then
            cmbRegion.Enabled = False
            btnRegion.Enabled = False
        Else
            cmbRegion.Enabled = True
            ' Unchecking re-enables the button whatever the list index is.
            btnRegion.Enabled = True
        End If
    End Sub
    Private Sub SelectMethod(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        Dim MyDocument As HostMgd.ApplicationServices.Document = AcApp.DocumentManager.MdiActiveDocument
        Dim LeftP, TopP, RightP, BottomP As Double
        ' Sentinels: any real coordinate replaces them in the min/max comparisons below.
        LeftP = Double.MaxValue
        RightP = Double.MinValue
        BottomP = Double.MaxValue
        TopP = Double.MinValue

        If cmbRegion.SelectedIndex = 2 Then

            Dim sel As HostMgd.EditorInput.PromptSelectionResult = MyDocument.Editor.SelectAll()

            If sel.Status = PromptStatus.OK Then

                'Обходим коллекцию элементов
                Dim selSet As HostMgd.EditorInput.SelectionSet = sel.Value
                Using trans As Transaction = MyDocument.TransactionManager.StartTransaction()

                    For i As Integer = 0 To selSet.Count - 1
                        Dim id As ObjectId = selSet(i).ObjectId
                        Dim ent As Entity = trans.GetObject(id, OpenMode.ForRead)
                        Dim Spatial As Teigha.DatabaseServices.Extents3d
                        Try
                            ' Entities whose extents cannot be computed throw and are skipped; the
                            ' sentinels keep the comparisons correct even if entity 0 is the one
                            ' skipped.
                            Spatial = ent.GeometricExtents
                        Catch ex As Teigha.Runtime.Exception
                            Continue For
                        End Try
                        ' Running union of extents: boxes (0,0)-(10,5) and (-2,3)-(4,8) give Left
                        ' -2, Bottom 0, Right 10, Top 8.
                        If i = 0 Then
                            LeftP = Spatial.MinPoint.X
                            RightP = Spatial.MaxPoint.X
                            BottomP = Spatial.MinPoint.Y
                            TopP = Spatial.MaxPoint.Y
                        Else
                            If LeftP > Spatial.MinPoint.X Then

                                LeftP = Spatial.MinPoint.X
                            End If

                            If BottomP > Spatial.MinPoint.Y Then

                                BottomP = Spatial.MinPoint.Y
                            End If

                            If RightP < Spatial.MaxPoint.X Then

                                RightP = Spatial.MaxPoint.X
                            End If

                            If TopP < Spatial.MaxPoint.Y Then

                                TopP = Spatial.MaxPoint.Y
                            End If

                        End If

                    Next

                End Using

                ' Reached only when SelectAll succeeded; on any other status previewRegion keeps
                ' its previous value.
                previewRegion = New Windows.Rect(New Windows.Point(LeftP, BottomP), New Windows.Point(RightP, TopP))
            End If
        ElseIf cmbRegion.SelectedIndex = 1 Then
            Dim findSect As HostMgd.EditorInput.PromptPointResult = MyDocument.Editor.GetPoint(userText.msg1)
            If findSect.Status = PromptStatus.OK Then
                Dim findSectPoint As Point3d = findSect.Value
                ' GetCorner rubber-bands from the first point, so both prompts must succeed before
                ' anything is stored.
                Dim putPoint As PromptPointResult = MyDocument.Editor.GetCorner(userText.msg1, findSectPoint)
                If putPoint.Status = PromptStatus.OK Then
                    Dim putSectPoint As Point3d = putPoint.Value
                    ' Corners are ordered regardless of drag direction: first (10,20) and corner
                    ' (4,30) give Left 4, Right 10, Bottom 20, Top 30.
                    If putSectPoint.X > findSectPoint.X Then
                        LeftP = findSectPoint.X
                        RightP = putSectPoint.X
                    Else
                        LeftP = putSectPoint.X
                        RightP = findSectPoint.X
                    End If
                    If putSectPoint.Y > findSectPoint.Y Then
                        BottomP = findSectPoint.Y
                        TopP = putSectPoint.Y
                    Else
                        BottomP = putSectPoint.Y
                        TopP = findSectPoint.Y
                    End If

                    ' Stored only after both points were given; cancelling either prompt leaves
                    ' previewRegion unchanged, so FindBookmark still reports a missing pick.
                    previewRegion = New Windows.Rect(New Windows.Point(LeftP, BottomP), New Windows.Point(RightP, TopP))

                End If
            End If
        End If
    End Sub

End Class
