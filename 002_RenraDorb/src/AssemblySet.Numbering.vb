' AssemblySet's members that the files call and no file of any part holds: the point-block erasing written from 004's NetworkToken (its twin); the rest each throws NotSupportedException naming itself.

Partial Module AssemblySet
    ' Rumb_digit's sorting choice for a selection of more than one outline (004's ServerService calls NetworkToken.ExitDialog there): PublishConnection.
    Public Sub EnableControl()
        PublishConnection()
    End Sub

    ' Rumb_digit's run over the picked outlines with the numbering dialog's options: the main run (004's NetworkToken takes frmTabOrder there).
    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal dialog As LineInfo)
        NavigateCondition(ids, dialog)
    End Sub

End Module

Partial Module AssemblySet
    ''' <summary>
    ''' Erases the point block of each point within 0.00001 of pt (with flag, only of points whose
    ''' number reads 0); an erased point stays in the list with number string 8726 at -10000,
    ''' -10000 (004's NetworkToken).
    ''' </summary>
    Public Sub NavigateCondition(ByVal pt As AspectContext, ByRef points As List(Of AspectContext), ByVal flag As Boolean)
        ErasePoints(points, flag, pt, True)
    End Sub

    ''' <summary>The same for every point of the list.</summary>
    Public Sub SearchServer(ByRef points As List(Of AspectContext), ByVal flag As Boolean)
        ErasePoints(points, flag, Nothing, False)
    End Sub

    Private Sub ErasePoints(ByRef points As List(Of AspectContext), ByVal flag As Boolean, ByVal pt As AspectContext, ByVal atPoint As Boolean)
        On Error Resume Next
        If points.Count = 0 Then Exit Sub
        Dim vertex As AspectContext
        Dim numberValue As Object
        Dim ent As Teigha.DatabaseServices.Entity
        Dim db As Teigha.DatabaseServices.Database = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Using trans As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            For k As Integer = 0 To points.Count - 1
                vertex = points(k)
                numberValue = If(flag, ToolboxEditor.aaz(vertex.j), 0)
                If (Not atPoint OrElse (Math.Abs(vertex.pathHeader - pt.pathHeader) < 0.00001 And Math.Abs(vertex.messageEnabled - pt.messageEnabled) < 0.00001)) And numberValue = 0 Then
                    If CType(vertex.h, Teigha.DatabaseServices.ObjectId) <> Teigha.DatabaseServices.ObjectId.Null Then
                        ent = trans.GetObject(vertex.h, Teigha.DatabaseServices.OpenMode.ForWrite, True)
                        If ent.IsErased = False Then
                            ent.Erase()
                            vertex.j = DeviceSite.NavigateReference(8726)
                            vertex.pathHeader = -10000
                            vertex.messageEnabled = -10000
                            points(k) = vertex
                        End If
                    End If
                End If
            Next
            trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' The outlines of others that share a vertex with fset: one of fset's vertices whose
    ''' (uriLength, line: its x0, y0) lies within 0.05 of a vertex of theirs on both axes; each once, by its
    ''' object ak (004's NetworkToken FindTouchingParcels).
    ''' </summary>
    Private Function NavigateCondition(ByVal others As List(Of FunctionSet), ByVal fset As FunctionSet) As List(Of FunctionSet)
        If Not eo Then
            ClientEventArgs.NavigateCondition()
        End If
        If eo Then
            Dim found As New List(Of FunctionSet)
            Dim foundIds As New List(Of Object)
            On Error Resume Next
            If others.Count <> 0 Then
                For Each vertex As AspectContext In fset.pathHeader
                    For Each candidate As FunctionSet In others
                        For Each candidatePoint As AspectContext In candidate.pathHeader
                            If Math.Abs(vertex.uriLength - candidatePoint.pathHeader) < 0.05 And Math.Abs(vertex.line - candidatePoint.messageEnabled) < 0.05 Then
                                If Not foundIds.Contains(candidate.ak) Then
                                    found.Add(candidate)
                                    foundIds.Add(candidate.ak)
                                End If
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If
            Return found
        Else
            Dim licenseAnswer As System.Windows.Forms.DialogResult = LineFactory.NavigateCondition(New ConditionContext())
            Return Nothing
        End If
    End Function

    Private Function NavigateCondition(ByVal cur As Object, ByVal nxt As Object, ByVal kind As Integer, ByVal values As Object, ByVal refLines As List(Of ReferenceDictionary), ByVal modeName As String, ByVal opts As LineInfo) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("AssemblySet.NavigateCondition")
    End Function
End Module

Partial Module AssemblySet
    ' The settings load WindowSet runs before it reads the slots (004's frmSelObjTable: GroupSettings.LoadSettings, the settings module's load).
    Public Sub LoadData()
        Dim loaded As Boolean = DatabaseStack.NavigateReference()
    End Sub
End Module

Partial Module AssemblySet
    Public Sub OrderFile()
        Throw New NotSupportedException("AssemblySet.OrderFile")
    End Sub

    Public Sub ReduceSelection()
        Throw New NotSupportedException("AssemblySet.ReduceSelection")
    End Sub

    Public Function NavigateReference(ByVal groupBy As String) As List(Of MenuItemDictionary)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
    End Function

    Public Sub NavigateReference(ByVal ids As List(Of Teigha.DatabaseServices.ObjectId), ByVal networkId As Teigha.DatabaseServices.ObjectId)
        Throw New NotSupportedException("AssemblySet.NavigateReference")
    End Sub
End Module

Partial Module AssemblySet
    ' MenuItemQueue's connection record (its first element names the layer).
    Public ReadOnly Property ExConnection As Object
        Get
            Throw New NotSupportedException("AssemblySet.ExConnection")
        End Get
    End Property
End Module

Partial Module AssemblySet
    ' frmSelObjProperty's licence reload after the activation dialog.
    Public Sub OpenContext()
        Throw New NotSupportedException("AssemblySet.OpenContext")
    End Sub
End Module
