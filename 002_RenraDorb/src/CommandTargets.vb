' What the 29 commands call and the part lacks: the licence gate, two flags, the dialog call, Rumb_RumbGridRect's opening of its dialog, and targets whose job is in no Sub of this part (they throw NotSupportedException naming the command).

Partial Friend Class RegistryQueue
    Friend Shared pathPosition As Boolean
    Friend Shared Function IsValid() As Boolean
        Return Directory.NavigateReference()
    End Function
End Class

Partial Module DiskFactory
    Friend is3d As Boolean
End Module

Partial Module DatabaseStack
    Friend oldDrawing As Boolean
End Module

Partial Friend Class DomainResolver
    Friend Shared Function ShowForm(ByVal form As System.Windows.Forms.Form) As DialogResult
        Return HostMgd.ApplicationServices.Application.ShowModalDialog(form)
    End Function
End Class

Partial Module PluginQueue
    Friend Sub BuildStream()
        Throw New NotSupportedException("Rumb_Reverse")
    End Sub
    Friend Sub ChangeEditor()
        Throw New NotSupportedException("Rumb_Predobr")
    End Sub
End Module

Partial Module OptionsResolver
    Friend Sub OpenForm()
        Throw New NotSupportedException("Rumb_RumbDrwNumb")
    End Sub
    Friend Sub ChangeEditor()
        Throw New NotSupportedException("Rumb_RumbOrderMap")
    End Sub
    ''' <summary>
    ''' Rumb_RumbGridRect: behind the licence check, the point-lattice dialog frmGridRect
    ''' (004's MenuHelper.ExitDialog opens frmGridRect, whose controls and handlers it has); an
    ''' error in the dialog ends the command quietly, as in the twin.
    ''' </summary>
    Friend Sub BuildStream()
        If Not AddinManager.ee.NavigateReference() Then
            DomainResolver.NavigateReference(AddinManager.ee.aae())
            Exit Sub
        End If
        On Error GoTo ErrExit
        DomainResolver.NavigateReference(New frmGridRect())
ErrExit:
    End Sub
End Module

Partial Module ControlSettings
    Friend Sub ControlEngine()
        Throw New NotSupportedException("Rumb_TextToBlockRefAtrr")
    End Sub
    Friend Sub ClosePendingAlerts()
        Throw New NotSupportedException("Rumb_DeclarRefAtrr")
    End Sub
    Friend Sub ChangeEditor()
        Throw New NotSupportedException("Rumb_DesistRefAtrr")
    End Sub
    Friend Sub BuildStream()
        Throw New NotSupportedException("Rumb_RumbAbutOwn")
    End Sub
    Friend Sub ActivateDocument()
        Throw New NotSupportedException("Rumb_RumbLotData")
    End Sub
End Module

Partial Module ConfigList
    Friend Sub ControlEngine()
        Throw New NotSupportedException("Rumb_Xml_open")
    End Sub
End Module

Partial Module AssemblySet
    Friend Sub ClosePendingAlerts()
        Throw New NotSupportedException("Rumb_Xml_open")
    End Sub
End Module

Partial Module ClientOptions
    Friend Sub ControlEngine()
        Throw New NotSupportedException("Rumb_Csv_open")
    End Sub
End Module

Partial Module ActionSite
    Friend Sub ControlBox(ByVal tableKind As Integer, ByVal flag As Boolean)
        Throw New NotSupportedException("Rumb_Create_Dwg_Table")
    End Sub
End Module

Partial Friend Class WindowStream
    Friend Shared Sub NavigateEditor()
        Throw New NotSupportedException("Rumb_tmp")
    End Sub
    Friend Shared Sub ControlEngine()
        Throw New NotSupportedException("Rumb_tmp_2")
    End Sub
End Class
