' Command targets of AspectTable whose job this version lacks: each throws NotSupportedException naming its command, except the grid command, whose form is here.

Partial Module StoreSettings
    Public Sub ReduceProject()
        Throw New NotSupportedException("Rumb_Xml_open")
    End Sub
End Module

Partial Module DockingPaneService
    Public Sub ReduceProject()
        Throw New NotSupportedException("Rumb_Csv_open")
    End Sub
End Module

Partial Module TextFileDesigner
    Public Sub UnregisterProject()
        Throw New NotSupportedException("Rumb_Predobr")
    End Sub

    Public Sub DisposeAspect()
        Throw New NotSupportedException("Rumb_Reverse")
    End Sub
End Module

Partial Module ConfigEditor
    Public Sub ReduceProject()
        Throw New NotSupportedException("Rumb_TextToBlockRefAtrr")
    End Sub

    Public Sub OrderBookmark()
        Throw New NotSupportedException("Rumb_DeclarRefAtrr")
    End Sub

    Public Sub UnregisterProject()
        Throw New NotSupportedException("Rumb_DesistRefAtrr")
    End Sub

    Public Sub DisposeAspect()
        Throw New NotSupportedException("Rumb_RumbAbutOwn")
    End Sub

    Public Sub CloneMemory()
        Throw New NotSupportedException("Rumb_RumbLotData")
    End Sub
End Module

Partial Module PathConverter
    Public Sub ReduceProject()
        Throw New NotSupportedException("Rumb_RumbDrwNumb")
    End Sub

    Public Sub UnregisterProject()
        Throw New NotSupportedException("Rumb_RumbOrderMap")
    End Sub

    ''' <summary>
    ''' The point-lattice command: shows the rectangular grid form. Its readable twin (part 004,
    ''' MenuHelper.ExitDialog) shows its frmGridRect, which has the same controls (cboGridScaleDrw
    ''' and txtGridCell); the command has run the licence check before.
    ''' </summary>
    Public Sub DisposeAspect()
        On Error GoTo ErrExit
        Dim dr As DialogResult = DeploymentEventArgs.ReduceProject(New frmGridRect())
ErrExit:
    End Sub
End Module

Partial Module PaneService
    Public Sub ReduceProject(ByVal kind As Integer, ByVal flag As Boolean)
        Throw New NotSupportedException("Rumb_Create_Dwg_Table")
    End Sub
End Module
