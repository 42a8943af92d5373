Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>
''' Binds each static non-public delegate field of a type to one method. The type and the method are
''' given as metadata tokens of this assembly's first module.
''' </summary>
Friend Class SelectionTable

    Private Shared ReadOnly hostModule As ModuleHandle

    Shared Sub New()
        If GetType(MulticastDelegate) IsNot Nothing Then
            hostModule = [Assembly].GetExecutingAssembly().GetModules()(0).ModuleHandle
        End If
    End Sub

    Public Shared Sub NavigateReference(ByVal name%, ByVal token%, ByVal typenum%)
        Dim cls As Type
        Dim method As Object
        Dim mi As System.Reflection.MethodInfo
        Try
            cls = Type.GetTypeFromHandle(hostModule.ResolveTypeHandle(name))
            ' When typenum equals this value, the method is resolved without a declaring-type
            ' handle. Otherwise that handle supplies the generic context.
            If typenum = 16777215 Then
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token))
            Else
                method = MethodBase.GetMethodFromHandle(hostModule.ResolveMethodHandle(token), hostModule.ResolveTypeHandle(typenum))
            End If
            mi = CType(method, System.Reflection.MethodInfo)
        Catch
            Throw
        End Try
        For Each fld As FieldInfo In cls.GetFields(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.GetField)
            ' A field whose delegate type does not fit the method stays unset, and the loop moves
            ' on.
            Try
                Dim dele As [Delegate]
                ' Static methods bind directly. Instance methods need a wrapper whose first
                ' parameter carries the instance.
                If mi.IsStatic Then
                    dele = [Delegate].CreateDelegate(fld.FieldType, mi)
                Else
                    Dim argTypes As ParameterInfo() = mi.GetParameters()
                    Dim argCount As Integer = argTypes.Length + 1
                    Dim args As Type() = New Type(argCount - 1) {}
                    ' A value type's instance goes by reference, so the method acts on the
                    ' caller's storage rather than on a boxed copy.
                    If mi.DeclaringType.IsValueType Then
                        args(0) = mi.DeclaringType.MakeByRefType()
                    Else
                        args(0) = GetType(Object)
                    End If
                    For i As Integer = 1 To argCount - 1
                        args(i) = argTypes(i - 1).ParameterType
                    Next
                    Dim dm As New DynamicMethod(String.Empty, mi.ReturnType, args, cls, True)
                    Dim il As ILGenerator = dm.GetILGenerator()
                    il.Emit(OpCodes.Ldarg_0)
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
                    il.Emit(If(fld.IsFamilyOrAssembly, OpCodes.Callvirt, OpCodes.[Call]), mi)
                    il.Emit(OpCodes.[Ret])
                    dele = dm.CreateDelegate(cls)
                End If
                fld.SetValue(Nothing, dele)
            Catch
            End Try
        Next
    End Sub
End Class
