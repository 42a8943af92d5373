' Stand-in for the CAD host program (the real CAD programs are not to be had).
' Usage: Host.exe <plug-in.dll> [drawing.txt]   then type command names on standard input.
' The host work itself (Initialize, command registration, the drawing, the prompts) is done by
' the StandIn.HostRunner of the stand-in API that the plug-in is built against.
Imports System.IO
Imports System.Reflection

Namespace Host
    Module Program
        Function Main(args As String()) As Integer
            If args.Length < 1 Then
                Console.Error.WriteLine("usage: Host.exe <plug-in.dll> [drawing.txt]")
                Return 2
            End If
            Dim folder = Path.GetDirectoryName(Path.GetFullPath(args(0)))
            AddHandler AppDomain.CurrentDomain.AssemblyResolve,
                Function(s, e)
                    Dim f = Path.Combine(folder, New AssemblyName(e.Name).Name & ".dll")
                    Return If(File.Exists(f), Assembly.LoadFrom(f), Nothing)
                End Function
            Dim plugin = Assembly.LoadFrom(Path.GetFullPath(args(0)))
            ' The stand-in API the plug-in is built against: a direct reference, or else the one
            ' beside it (a plug-in whose compiled files use no host type yet references none).
            Dim api As Assembly = Nothing
            For Each ref In plugin.GetReferencedAssemblies()
                If ref.Name = "AcadApi" OrElse ref.Name = "NanoApi" Then api = Assembly.Load(ref)
            Next
            If api Is Nothing Then
                Dim beside = {"AcadApi.dll", "NanoApi.dll"}.Select(Function(n) Path.Combine(folder, n)).Where(AddressOf File.Exists).ToList()
                If beside.Count = 1 Then api = Assembly.LoadFrom(beside(0))
            End If
            If api Is Nothing Then
                Console.Error.WriteLine("the plug-in references no stand-in CAD API")
                Return 3
            End If
            Dim runner = api.GetTypes().First(Function(t) t.Name = "HostRunner" AndAlso t.Namespace.EndsWith(".StandIn"))
            Return CInt(runner.GetMethod("Run").Invoke(Nothing, New Object() {plugin, If(args.Length > 1, args(1), Nothing), Console.In, Console.Out}))
        End Function
    End Module
End Namespace
