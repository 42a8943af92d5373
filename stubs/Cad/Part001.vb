' Stand-in additions to the AutoCAD-style host API that part 001 calls and the core lacks (the real host API is not to be had).
#If ACAD Then
Namespace Autodesk.AutoCAD.Runtime
    ''' <summary>The host's progress bar: counts the steps of a long job; the stand-in only keeps the count.</summary>
    Public NotInheritable Class ProgressMeter
        Implements System.IDisposable
        Public ReadOnly Property Message As String
        Public ReadOnly Property Limit As Integer
        Public ReadOnly Property Position As Integer
        Public Sub Start(message As String)
            _Message = message
            _Position = 0
        End Sub
        Public Sub SetLimit(limit As Integer)
            _Limit = limit
        End Sub
        Public Sub MeterProgress()
            _Position += 1
        End Sub
        Public Sub [Stop]()
        End Sub
        Public Sub Dispose() Implements System.IDisposable.Dispose
        End Sub
    End Class
End Namespace
#End If
