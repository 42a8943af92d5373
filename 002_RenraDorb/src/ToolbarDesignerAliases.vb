' ToolbarDesigner is the French-commented twin of DockingPaneTable (the same grid-height form). Its named helpers
' join what DockingPaneTable calls at the same places: the progress meter and its cancel flag
' (DiskFactory), and the coordinate converter (the global module's eg). The message text, the zone check and its
' text handler are declared nowhere (DockingPaneTable lacks the same two); they throw.

Friend Class DeviceInvoker
    Friend Shared ReadOnly Property CancelRequested As Boolean
        Get
            Return CBool(DiskFactory.ez)
        End Get
    End Property

    Friend Shared Sub ProgressStart(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum)
    End Sub

    Friend Shared Sub ProgressStep(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long, ByVal value As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum, value)
    End Sub

    Friend Shared Sub ProgressEnd()
        DiskFactory.NavigateReference()
    End Sub
End Class

Partial Friend Class SolutionDictionary
    Friend Shared ReadOnly Property Engine As ControlService
        Get
            Return AssemblySet.eg
        End Get
    End Property
End Class

Partial Public Class ControlService
    ' ToolbarDesigner's names for the two conversions DockingPaneTable calls PublishBuilder and EnableControl.
    Public Function CalculateGridHeight(ByVal first As Double, ByVal second As Double, ByVal zone As Double) As Double
        Return PublishBuilder(first, second, zone)
    End Function

    Public Function CalculateBottom(ByVal first As Double, ByVal second As Double, ByVal zone As Double) As Double
        Return EnableControl(first, second, zone)
    End Function
End Class

Partial Module CommandEventArgs
    Public ReadOnly Property Result As String
        Get
            Throw New NotSupportedException("CommandEventArgs.Result")
        End Get
    End Property
End Module

Partial Public Class ToolbarDesigner
    Private Sub DisposeContext(ByRef invalid As Boolean)
        Throw New NotSupportedException("ToolbarDesigner.DisposeContext(zone check)")
    End Sub

    Private Sub CheckReference(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ToolbarDesigner.CheckReference")
    End Sub
End Class
