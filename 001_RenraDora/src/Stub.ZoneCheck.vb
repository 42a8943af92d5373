' Stub's zone-box check, and its txtZone42 handler, which throws NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class Stub

    ''' <summary>
    ''' Sets hasError when the zone box holds nothing but the character
    ''' OutlineProvider.ReduceProject(1) strips (frmCalcLB.CheckZoneEmpty in part 004; the
    ''' registration window strips the same text with the same call), or when reading it fails.
    ''' It only ever sets the flag.
    ''' </summary>
    Private Sub EditCommand(ByRef hasError As Boolean)
        On Error GoTo L0
        If txtZone42.Text.Replace(OutlineProvider.ReduceProject(1), "") = "" Then
            hasError = True
        End If
        Exit Sub
L0:
        hasError = True
    End Sub

    ''' <summary>
    ''' The txtZone42 handler that New attaches. Without this member the name bound to the
    ''' command Sub ProcessService.QuoteDialog; the zone check's messages are in no file of this
    ''' part.
    ''' </summary>
    Private Sub QuoteDialog(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("Stub.QuoteDialog: the txtZone42 handler is in no file of this part")
    End Sub

End Class
