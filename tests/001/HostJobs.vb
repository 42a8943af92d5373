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
    End Class
End Namespace
