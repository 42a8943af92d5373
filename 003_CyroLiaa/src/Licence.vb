' The licence check as the commands reach it: the gate, the licence object Builder.fe and the checks of MenuInfo.
' Each answers from the program's own check (DialogList, which sets the flag Builder.fo); the machine key of the
' other version is not in the project, so its members throw and the check stays unmet.

Friend Module ActivityDesigner
    ''' <summary>The command gate: runs the program's licence check.</summary>
    Friend Function ReduceProject() As Boolean
        Return DialogList.ReduceProject()
    End Function

    Friend Function ReduceProject(ByVal first As Boolean, ByVal second As Boolean) As String
        Throw New NotSupportedException("ActivityDesigner: the machine key is not in the project")
    End Function

    Friend Function ReduceProject(ByVal value As Object) As String
        Throw New NotSupportedException("ActivityDesigner: the machine key is not in the project")
    End Function

    Friend Function UnregisterProject(ByVal value As Object) As String
        Throw New NotSupportedException("ActivityDesigner: the machine key is not in the project")
    End Function

    Friend ReadOnly Property lockInitialized As Integer
        Get
            Throw New NotSupportedException("ActivityDesigner: the machine key is not in the project")
        End Get
    End Property
End Module

Partial Module MenuInfo
    ''' <summary>The licence state that the program's check left in Builder.fo.</summary>
    Public Function ReduceProject() As Boolean
        Return Builder.fo
    End Function

    Public Function IsRegistered() As Boolean
        Return Builder.fo
    End Function

    Public ReadOnly Property UserCode As String
        Get
            Throw New NotSupportedException("MenuInfo.UserCode: the machine key is not in the project")
        End Get
    End Property
End Module

Partial Public Class ControlConverter
    ''' <summary>The job gate: runs the program's licence check.</summary>
    Public Function ReduceProject() As Boolean
        Return DialogList.ReduceProject()
    End Function

    ''' <summary>The registration dialog shown when the gate fails.</summary>
    Public Function aan() As System.Windows.Forms.Form
        Return New ProjectService()
    End Function
End Class

''' <summary>The registration check of another version, answered by the program's own check.</summary>
Friend Module Registration
    Friend Function CheckRegistration() As Boolean
        Return MenuInfo.IsRegistered()
    End Function

    Friend ReadOnly Property StatusText As String
        Get
            Throw New NotSupportedException("Registration.StatusText")
        End Get
    End Property
End Module
