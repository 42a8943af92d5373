' 004_DaldaTor as the host program joins it: Initialize on load, then the 29 commands, each reaching its handler.
Imports System.IO
Imports System.Reflection
Imports Xunit

Namespace Part004
    Public Class HostJobs
        Private Shared ReadOnly Plugin As Assembly = GetType(DaldaTor.RumbCommands).Assembly

        Private Shared Function RunHost(ParamArray commands As String()) As String
            Dim output As New StringWriter()
            Dim drawing = Path.Combine(AppContext.BaseDirectory, "drawing004.txt")
            File.WriteAllText(drawing, "LINE 0,0 100,0" & vbLf & "POINT 10,10" & vbLf)
            Dim input = String.Join(vbLf, commands) & vbLf & "QUIT" & vbLf
            Dim code = HostMgd.StandIn.HostRunner.Run(Plugin, drawing, New StringReader(input), output)
            Assert.Equal(0, code)
            Return output.ToString()
        End Function

        <Fact>
        Public Sub HostLoadsThePlugInAndRunsItsInitialize()
            Dim output = RunHost()
            Assert.DoesNotContain("Initialize of", output)
        End Sub

        ''' <summary>
        ''' Every command of 002's list is registered and reaches its 004 handler, which stops at 002's
        ''' string or number table (no resource in the build) or at the licence check's native DLL (not to be had);
        ''' a form whose load stops there is disposed before it shows.
        ''' </summary>
        <Fact>
        Public Sub EveryCommandReachesItsHandlerAndStopsAtTheTableOrTheLicenceDll()
            Dim commands = HostMgd.StandIn.HostRunner.Register(Plugin, TextWriter.Null)
            Dim names = commands.Keys.ToArray()
            Assert.Equal(29, names.Length)
            Assert.All(commands.Values, Sub(m) Assert.Equal(GetType(DaldaTor.RumbCommands), m.DeclaringType))

            Dim output = RunHost(names)
            Assert.DoesNotContain("Unknown command", output)
            Dim failures = output.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("Command failed:")).ToList()
            Assert.NotEmpty(failures)
            Assert.All(failures, Sub(l) Assert.True(
                l.Contains("TypeInitializationException: The type initializer for 'RenraDor.b.DeviceSite'") OrElse
                l.Contains("TypeInitializationException: The type initializer for 'RenraDor.b.DirectorySet'") OrElse
                l.Contains("DllNotFoundException") AndAlso l.Contains("RumbNetC") OrElse
                l.Contains("ObjectDisposedException"), l))
        End Sub
    End Class
End Namespace
