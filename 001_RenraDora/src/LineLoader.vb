' LineLoader: the progress meter the long jobs drive (start with a message and a limit, step, stop); no file of this part declares it.
Imports Autodesk.AutoCAD.Runtime

Friend Module LineLoader

    ''' <summary>Set by the commands before they run and tested by the jobs that drive the meter.</summary>
    Public fz As Boolean

    Private meter As ProgressMeter

    ''' <summary>Starts the meter with the message and the number of steps.</summary>
    Public Sub ReduceProject(ByVal message As String, ByVal start As Integer, ByVal limit As Long)
        ReduceProject()
        meter = New ProgressMeter()
        meter.Start(message)
        meter.SetLimit(CInt(limit))
    End Sub

    ''' <summary>Moves the meter one step on.</summary>
    Public Sub ReduceProject(ByVal message As String, ByVal start As Integer, ByVal limit As Long, ByVal current As Long)
        If meter Is Nothing Then ReduceProject(message, start, limit)
        meter.MeterProgress()
    End Sub

    ''' <summary>Stops the meter.</summary>
    Public Sub ReduceProject()
        If meter IsNot Nothing Then
            meter.Stop()
            meter.Dispose()
            meter = Nothing
        End If
    End Sub

End Module
