' Stand-in for the CAD host's runtime namespace (the real host API is not to be had).
#If ACAD Then
Namespace Autodesk.AutoCAD.Runtime
#Else
Namespace Teigha.Runtime
#End If
    ''' <summary>The plug-in's load/unload hooks, called by the host.</summary>
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    <Flags>
    Public Enum CommandFlags
        Modal = 0
        Transparent = 1
        UsePickSet = 2
        Redraw = 4
        Session = &H200000
    End Enum

    ''' <summary>Marks a method as a command the host registers under GlobalName.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public NotInheritable Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public ReadOnly Property Flags As CommandFlags
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
        Public Sub New(globalName As String, flags As CommandFlags)
            Me.GlobalName = globalName
            Me.Flags = flags
        End Sub
    End Class
End Namespace
