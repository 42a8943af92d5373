' 001_RenraDora as the host program joins it.
Imports System.IO
Imports System.Reflection
Imports Xunit

Namespace Part001
    Public Class HostJobs
        Private Shared ReadOnly Plugin As Assembly = GetType(RenraDor.a.ProjectCollection).Assembly

        <Fact>
        Public Sub HostLoadsThePlugInAndRunsItsInitialize()
            Dim output As New StringWriter()
            Dim drawing = Path.Combine(AppContext.BaseDirectory, "drawing001.txt")
            File.WriteAllText(drawing, "")
            Dim code = Autodesk.AutoCAD.StandIn.HostRunner.Run(Plugin, drawing, New StringReader("QUIT" & vbLf), output)
            Assert.Equal(0, code)
            Assert.DoesNotContain("Initialize of", output.ToString())
        End Sub

        ''' <summary>
        ''' The host registers the 29 commands of ProcessService. Each typed command reaches its target
        ''' and stops where the first constant is read, in the table reader's type initializer, for
        ''' want of the resource the build does not hold.
        ''' </summary>
        <Fact>
        Public Sub EachCommandReachesItsTargetAndStopsAtTheTableReader()
            Dim commands = Autodesk.AutoCAD.StandIn.HostRunner.Register(Plugin, New StringWriter())
            Assert.Equal(29, commands.Count)
            Dim output As New StringWriter()
            Dim drawing = Path.Combine(AppContext.BaseDirectory, "drawing001.txt")
            File.WriteAllText(drawing, "LINE 0,0 100,0" & vbLf)
            Dim typed = String.Join(vbLf, commands.Keys) & vbLf & "QUIT" & vbLf
            Autodesk.AutoCAD.StandIn.HostRunner.Run(Plugin, drawing, New StringReader(typed), output)
            For Each name In commands.Keys
                Assert.Contains("Command: " & name & vbCrLf & "Command failed: System.TypeInitializationException", output.ToString().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
                Dim ex As Exception = Assert.ThrowsAny(Of TargetInvocationException)(Function() commands(name).Invoke(Nothing, Nothing))
                Dim reader As TypeInitializationException = Nothing
                While ex IsNot Nothing
                    Dim init = TryCast(ex, TypeInitializationException)
                    If init IsNot Nothing AndAlso (init.TypeName = "RenraDor.a.DriveQueue" OrElse init.TypeName = "RenraDor.a.OutlineProvider") Then reader = init
                    ex = ex.InnerException
                End While
                Assert.NotNull(reader)
            Next
        End Sub
    End Class
End Namespace
