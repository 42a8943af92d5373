Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Security.Cryptography
Imports System.Windows.Forms

''' <summary>
''' Holds a RijndaelManaged instance that is configured once, in the constructor, through the
''' delegates below.
''' </summary>
Public NotInheritable Class MenuItemProvider

    Private mod1 As RijndaelManaged

    Public Sub New(ByVal path As String)
        mod1 = New RijndaelManaged()
        ' The path is combined with two fixed strings first. Every later step that uses combpath
        ' therefore depends on the path passed in.
        Dim combpath As String = ActionList.NavigateReference(path, DirectorySet.NavigateReference(1120), DirectorySet.NavigateReference(1124))
        Node.NavigateReference(mod1, DirectorySet.NavigateReference(1128))
        StoreService.NavigateReference(mod1, DirectorySet.NavigateReference(1132))
        ' This value is computed from combpath, so this part of the cipher's setup follows the
        ' path given to the constructor.
        DatabaseLayout.NavigateReference(mod1, QueueSettings.NavigateReference(AssistantToken.NavigateReference(), combpath))
        ' CType to an Enum does not check range, so any integer reaches the setter even if it is
        ' not a defined CipherMode.
        ProjectContext.NavigateReference(mod1, CType(DirectorySet.NavigateReference(1136), CipherMode))
    End Sub

End Class


''' <summary>
''' Binds static delegate fields to a factory that runs the given constructor with newobj and
''' returns the new instance.
''' </summary>
Friend Class DockingPane

    Private Shared ReadOnly hostModule As ModuleHandle

    Shared Sub New()
        If GetType(MulticastDelegate) IsNot Nothing Then
            hostModule = [Assembly].GetExecutingAssembly().GetModules()(0).ModuleHandle
        End If
    End Sub

    Public Shared Sub NavigateReference(ByVal name%, ByVal token%, ByVal typenum%)
        Dim cls As Type
        Dim method As Object
        Dim cons As ConstructorInfo
        Try
            cls = Type.GetTypeFromHandle(hostModule.ResolveTypeHandle(name))
            If typenum = 16777215 Then
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token))
            Else
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token), hostModule.ResolveTypeHandle(typenum))
            End If
            cons = CType(method, ConstructorInfo)
        Catch
            Throw
        End Try
        For Each fld As FieldInfo In cls.GetFields(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.GetField)
            Try
                ' Constructor parameters map one to one onto the wrapper's parameters. No instance
                ' argument is needed because newobj creates the instance.
                Dim argTypes As ParameterInfo() = cons.GetParameters()
                Dim argCount As Integer = argTypes.Length
                Dim args As Type() = New Type(argCount - 1) {}
                For i As Integer = 0 To argCount - 1
                    args(i) = argTypes(i).ParameterType
                Next
                Dim dm As New DynamicMethod(String.Empty, cons.DeclaringType, args, cls, True)
                Dim il As ILGenerator = dm.GetILGenerator()
                ' With no parameters nothing is loaded, and the wrapper only constructs.
                If argCount > 0 Then
                    il.Emit(OpCodes.Ldarg_0)    '' loading the arguments onto the stack
                End If
                If argCount > 1 Then
                    il.Emit(OpCodes.Ldarg_1)
                End If
                If argCount > 2 Then
                    il.Emit(OpCodes.Ldarg_2)
                End If
                If argCount > 3 Then
                    il.Emit(OpCodes.Ldarg_3)
                End If
                If argCount > 4 Then
                    Dim i As Integer = 4
                    While i < argCount
                        il.Emit(OpCodes.Ldarg_S, CByte(i))    '' loading onto the stack
                        i += 1
                    End While
                End If
                il.Emit(OpCodes.Newobj, cons)    ''initiating the class
                il.Emit(OpCodes.Ret)

                Dim dele As [Delegate] = dm.CreateDelegate(cls)
                fld.SetValue(Nothing, dele)
            Catch
            End Try
        Next
    End Sub
End Class

''' <summary>
''' The module's Sub New runs once, on first use of a module member, so both dialogs are built and
''' configured a single time.
''' </summary>
Module PackageService
    Private FileGearFolderMenu As FolderBrowserDialog
    Private SavePackageSolution As SaveFileDialog

    Sub New()
        Dim folderDialog As FolderBrowserDialog = StreamStream.NavigateReference()
        DialogToken.NavigateReference(folderDialog, DeviceSite.NavigateReference(6388))
        ' The fields are assigned only after configuration. If a step throws, the module's
        ' initializer fails, and every later use of the module throws TypeInitializationException.
        FileGearFolderMenu = folderDialog
        Dim saveDialog As SaveFileDialog = AssemblyLoader.NavigateReference()
        ActionToken.NavigateReference(saveDialog, DeviceSite.NavigateReference(6449))
        ' Any nonzero value becomes True.
        IconSet.NavigateReference(saveDialog, DirectorySet.NavigateReference(42432) <> 0)
        PartitionResolver.NavigateReference(saveDialog, DeviceSite.NavigateReference(6496))
        ActionContext.NavigateReference(saveDialog, DirectorySet.NavigateReference(42436))
        SavePackageSolution = saveDialog
    End Sub

End Module

''' <summary>
''' Binds delegate fields to a wrapper that runs the given constructor on an existing instance
''' instead of allocating a new one.
''' </summary>
Friend Class ToolbarScope

    Private Shared ReadOnly hostModule As ModuleHandle

    Shared Sub New()
        If GetType(MulticastDelegate) IsNot Nothing Then
            hostModule = [Assembly].GetExecutingAssembly().GetModules()(0).ModuleHandle
        End If
    End Sub

    Public Shared Sub NavigateReference(ByVal name%, ByVal token%, ByVal typenum%)
        Dim cls As Type
        Dim method As Object
        Dim cons As ConstructorInfo
        Try
            cls = Type.GetTypeFromHandle(hostModule.ResolveTypeHandle(name))
            If typenum = 16777215 Then
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token))
            Else
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token), hostModule.ResolveTypeHandle(typenum))
            End If
            cons = CType(method, ConstructorInfo)
        Catch
            Throw
        End Try
        For Each fld As FieldInfo In cls.GetFields(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.GetField)
            Try
                Dim argTypes As ParameterInfo() = cons.GetParameters()
                ' argCount is at least 1 here, so Ldarg_0 is always emitted.
                Dim argCount As Integer = argTypes.Length + 1
                Dim args As Type() = New Type(argCount - 1) {}
                ' The instance is passed by reference, so the constructor initialises the caller's
                ' storage. This matters for value types.
                args(0) = cons.DeclaringType.MakeByRefType()
                For i As Integer = 1 To argCount - 1
                    args(i) = argTypes(i - 1).ParameterType
                Next
                ' The return type is Nothing: calling a constructor with call leaves no value to
                ' return.
                Dim dm As New DynamicMethod(String.Empty, Nothing, args, cls, True)
                Dim il As ILGenerator = dm.GetILGenerator()
                If argCount > 0 Then
                    il.Emit(OpCodes.Ldarg_0)
                End If
                If argCount > 1 Then
                    il.Emit(OpCodes.Ldarg_1)
                End If
                If argCount > 2 Then
                    il.Emit(OpCodes.Ldarg_2)
                End If
                If argCount > 3 Then
                    il.Emit(OpCodes.Ldarg_3)
                End If
                If argCount > 4 Then
                    Dim i As Integer = 4
                    While i < argCount
                        il.Emit(OpCodes.Ldarg_S, CByte(i))
                        i += 1
                    End While
                End If
                il.Emit(OpCodes.[Call], cons)
                il.Emit(OpCodes.[Ret])
                Dim dele As [Delegate] = dm.CreateDelegate(cls)
                fld.SetValue(Nothing, dele)
            Catch
            End Try
        Next
    End Sub
End Class
