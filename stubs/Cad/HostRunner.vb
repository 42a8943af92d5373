' Stand-in for the CAD host program's own work: loads the plug-in, calls its Initialize,
' registers its [CommandMethod] commands, reads the drawing and runs typed commands.
Imports System.IO
Imports System.Reflection
#If ACAD Then
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Namespace Autodesk.AutoCAD.StandIn
#Else
Imports HostMgd.ApplicationServices
Imports Teigha.Runtime
Namespace HostMgd.StandIn
#End If
    Public Module HostRunner
        ''' <summary>Runs the host: returns 0 when standard input ends or QUIT is typed.</summary>
        Public Function Run(plugin As Assembly, drawing As String, input As TextReader, output As TextWriter) As Integer
            input = Application.Open(drawing, input, output)
            Dim commands = Register(plugin, output)
            Do
                output.Write("Command: ")
                Dim line = input.ReadLine()
                If line Is Nothing Then Exit Do
                line = line.Trim()
                If line = "" Then Continue Do
                output.WriteLine(line)
                If line.Equals("QUIT", StringComparison.OrdinalIgnoreCase) Then Exit Do
                If line.Equals("ENTITIES", StringComparison.OrdinalIgnoreCase) Then
                    Application.DocumentManager.MdiActiveDocument.Database.Print(output)
                    Continue Do
                End If
                Dim name = line.TrimStart("_"c, "."c)
                Dim target As MethodInfo = Nothing
                If Not commands.TryGetValue(name, target) Then
                    output.WriteLine("Unknown command """ & line & """.")
                    Continue Do
                End If
                Invoke(target, output)
            Loop
            output.WriteLine()
            Return 0
        End Function

        ''' <summary>Calls Initialize of each IExtensionApplication and collects the commands.</summary>
        Public Function Register(plugin As Assembly, output As TextWriter) As Dictionary(Of String, MethodInfo)
            Dim types As Type()
            Try
                types = plugin.GetTypes()
            Catch ex As ReflectionTypeLoadException
                types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
            End Try
            For Each t In types.Where(Function(x) GetType(IExtensionApplication).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
                Try
                    CType(Activator.CreateInstance(t), IExtensionApplication).Initialize()
                Catch ex As System.Exception
                    output.WriteLine("Initialize of " & t.FullName & " failed: " & Describe(ex))
                End Try
            Next
            Dim commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
            For Each t In types
                For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    For Each a As CommandMethodAttribute In m.GetCustomAttributes(GetType(CommandMethodAttribute), False)
                        commands(a.GlobalName) = m
                    Next
                Next
            Next
            Return commands
        End Function

        Private ReadOnly instances As New Dictionary(Of Type, Object)

        ''' <summary>Runs one command; an exception is reported, as the host does, and the host goes on.</summary>
        Public Sub Invoke(target As MethodInfo, output As TextWriter)
            Try
                Dim self As Object = Nothing
                If Not target.IsStatic AndAlso Not instances.TryGetValue(target.DeclaringType, self) Then
                    self = Activator.CreateInstance(target.DeclaringType, True)
                    instances(target.DeclaringType) = self
                End If
                target.Invoke(self, Nothing)
            Catch ex As System.Exception
                output.WriteLine("Command failed: " & Describe(ex))
            End Try
        End Sub

        Public Function Describe(ex As System.Exception) As String
            While TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing
                ex = ex.InnerException
            End While
            Return ex.GetType().FullName & ": " & ex.Message
        End Function
    End Module
End Namespace
