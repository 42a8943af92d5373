' Targets of ProcessService commands whose handler is in no file of this part under the name
' called: each stops with NotSupportedException naming its command, except the grid command,
' whose form is in the part under another name.

''' <summary>The attribute and lot-data commands; their handlers are in no file of this part.</summary>
Friend Module QueueScope
    Public Sub ReduceProject()
        Throw New NotSupportedException("Quaberia_TextToBlockRefAtrr")
    End Sub

    Public Sub OrderBookmark()
        Throw New NotSupportedException("Quaberia_DeclarRefAtrr")
    End Sub

    Public Sub UnregisterProject()
        Throw New NotSupportedException("Quaberia_DesistRefAtrr")
    End Sub

    Public Sub DisposeAspect()
        Throw New NotSupportedException("Quaberia_QuaberiaAbutOwn")
    End Sub

    Public Sub CloneMemory()
        Throw New NotSupportedException("Quaberia_QuaberiaLotData")
    End Sub
End Module

Partial Module OptionsSerializer
    Public Sub UnregisterProject()
        Throw New NotSupportedException("Quaberia_Predobr")
    End Sub

    Public Sub DisposeAspect()
        Throw New NotSupportedException("Quaberia_Reverse")
    End Sub
End Module

Partial Module DeploymentSerializer
    Public Sub ReduceProject()
        Throw New NotSupportedException("Quaberia_QuaberiaDrwNumb")
    End Sub

    Public Sub UnregisterProject()
        Throw New NotSupportedException("Quaberia_QuaberiaOrderMap")
    End Sub

    ''' <summary>
    ''' The point-lattice command: after the licence check, shows the rectangular grid form. Its
    ''' readable twin (part 004, MenuHelper.ExitDialog) shows frmGridRect, whose form in this part
    ''' is ControlStack (the other build's copy, same controls cboGridScaleDrw and txtGridCell).
    ''' </summary>
    Public Sub DisposeAspect()
        If ContextDictionary.fe.ReduceProject() = False Then
            Dim loginPrompt As DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            Exit Sub
        End If
        On Error GoTo ErrExit
        Dim result As DialogResult = AspectProvider.ReduceProject(New ControlStack())
ErrExit:
    End Sub
End Module

Partial Module EditorHelper
    Public Sub ReduceProject()
        Throw New NotSupportedException("Quaberia_Xml_open")
    End Sub
End Module

Partial Module PluginSite
    Public Sub ReduceProject()
        Throw New NotSupportedException("Quaberia_Csv_open")
    End Sub
End Module

Partial Module EmulatorProvider
    Public Sub ReduceProject(ByVal offset As Integer, ByVal flag As Boolean)
        Throw New NotSupportedException("Quaberia_Create_Dwg_Table")
    End Sub
End Module
