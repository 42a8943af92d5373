Imports System.Runtime.InteropServices

Namespace CyroLia.c
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Module OutlineDictionary
    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
    Friend ReadOnly Property Settings() As My.MySettings
        Get
            ' Default is the instance wrapped by ApplicationSettingsBase.Synchronized, so access
            ' to settings values through this property is serialized across threads.
            Return My.MySettings.Default
        End Get
    End Property
    
End Module
End Namespace

Namespace CyroLia.c
''' <summary>
''' Each Friend member below picks one of four copies of the same export. NetworkToken.cl True
''' selects the x32 or x64 folder, False selects x32_1 or x64_1, and IntPtr.Size decides the
''' bitness. A DLL is not loaded until the first call through one of its declarations, so a copy
''' that is never chosen need not be present.
''' </summary>
Friend Module ConfigStream
    ''' <summary>
    ''' Every export of the native library is declared four times, once per copy: the x64 and x32
    ''' folders, and the x64_1 and x32_1 folders. A managed name does not stay tied to one folder
    ''' across exports. BatchBuildCommand is the x64_1 copy for Subtract but the x64 copy for Add1
    ''' and tromb, so check the path in each attribute before pointing a wrapper at a name. Subtract
    ''' and Add1 set no CharSet or CallingConvention, so the String from Subtract comes back as an
    ''' ANSI char pointer that the marshaler frees with CoTaskMemFree.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="Subtract")>
    Private Function BatchBuildCommand() As String 
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="Subtract")>
    Private Function UncheckAspect() As String 
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="Subtract")>
    Private Function ChangeMethod() As String 
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="Subtract")>
    Private Function ExitDialog() As String 
    End Function
    
    

    <DllImport("x64\RumbNetC64.dll",EntryPoint:="Add1")>
    Private Function BatchBuildCommand(ByVal userData As Double, ByVal pathDisposed As Double) As Double
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="Add1")>
    Private Function UncheckAspect(ByVal userData As Double, ByVal pathDisposed As Double) As Double
    End Function
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="Add1")>
    Private Function ChangeMethod(ByVal userData As Double, ByVal pathDisposed As Double) As Double
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="Add1")>
    Private Function ExitDialog(ByVal userData As Double, ByVal pathDisposed As Double) As Double
    End Function
    

    ''' <summary>
    ''' AnsiBStr makes the marshaler read the returned BSTR as single-byte text and free it with
    ''' SysFreeString after copying. The native side must therefore allocate it as a BSTR.
    ''' CharSet.Unicode does not change how this return value is read.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function DisableAspect() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FreeSymbol() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function SelectPackage() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FindActivator() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function BatchBuildCommand(ByVal userData As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function UncheckAspect(ByVal userData As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function ChangeMethod(ByVal userData As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function ExitDialog(ByVal userData As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    

    ''' <summary>
    ''' GMST and GMTS return a raw pointer rather than a String, so the marshaler frees nothing and
    ''' the text stays owned by the native library. Because the Integer and Boolean are ByRef, the
    ''' native side can write back into them, and the Boolean travels as a 4-byte Win32 BOOL.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX64(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX32(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX64Alt(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX32Alt(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX64Alt(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX32Alt(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX64(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX32(ByRef userData As Integer, ByRef pathDisposed As Boolean) As IntPtr
    End Function
    

    ''' <summary>
    ''' Boolean arguments here and in the declarations below are passed by value as 4-byte BOOL
    ''' values, so the native parameters must be int-sized. Any nonzero BOOL returned is read as
    ''' True.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub BatchBuildCommand(ByVal userData As Boolean)
    End Sub
    <DllImport("x32\RumbNetC.dll",EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub UncheckAspect(ByVal userData As Boolean)
    End Sub
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub ChangeMethod(ByVal userData As Boolean)
    End Sub
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub ExitDialog(ByVal userData As Boolean)
    End Sub
    

    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function DisableAspect(ByVal userData As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FreeSymbol(ByVal userData As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function SelectPackage(ByVal userData As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FindActivator(ByVal userData As Boolean) As Boolean
    End Function
    

    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function BatchBuildCommand(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Integer
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function UncheckAspect(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Integer
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function ChangeMethod(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Integer
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function ExitDialog(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Integer
    End Function
    
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX64Alt(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX32Alt(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX64(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX32(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    
    <DllImport("x64_1\RumbNetC64.dll",EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function DisableAspect(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll",EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FreeSymbol(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll",EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function SelectPackage(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll",EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function FindActivator(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean
    End Function
    
    
    

    ''' <summary>
    ''' Overloads that share a name each forward to a different export, so the argument types alone
    ''' decide which native function runs. BatchBuildForm maps to Subtract, Add1, Test1, tromb and
    ''' grvn. OrderFunction maps to Test, trombed and grvnNN, and yr, ys and yx map to GMST, GMTS
    ''' and grvnN. For example, BatchBuildForm(1.0, 2.0) reaches Add1, while a String argument
    ''' reaches Test1.
    ''' </summary>
    Friend Function BatchBuildForm() As String

        ' NetworkToken.cl is read on every call. Changing it between calls sends later calls to
        ' the other folder, and a library already loaded from the first folder stays loaded
        ' alongside it.
        If NetworkToken.cl = True Then

            ' IntPtr.Size is 4 only in a 32-bit process. A 64-bit process cannot load the 32-bit
            ' library, so this test follows the bitness of the host process, not of the machine.
            If IntPtr.Size = 4 Then
                Return ExitDialog()
            Else
                Return ChangeMethod()
            End If
        Else

            If IntPtr.Size = 4 Then
                Return UncheckAspect()
            Else
                Return BatchBuildCommand()
            End If

        End If

    End Function
    Friend Function BatchBuildForm(ByVal userData As Double, ByVal pathDisposed As Double) As Double

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then
                Return UncheckAspect(userData, pathDisposed)
            Else
                Return BatchBuildCommand(userData, pathDisposed)
            End If
        Else
            If IntPtr.Size = 4 Then
                Return ExitDialog(userData, pathDisposed)
            Else
                Return ChangeMethod(userData, pathDisposed)
            End If
        End If

    End Function
    Friend Function OrderFunction() As String

        If NetworkToken.cl = True Then
            If IntPtr.Size = 4 Then
                Return FindActivator()
            Else
                Return SelectPackage()
            End If
        Else
            If IntPtr.Size = 4 Then
                Return FreeSymbol()
            Else
                Return DisableAspect()
            End If
        End If

    End Function
    ''' <summary>
    ''' Under CharSet.Unicode the String argument reaches Test1 as a UTF-16 pointer, while the
    ''' result comes back as single-byte text. Nothing is passed as a null pointer.
    ''' </summary>
    Friend Function BatchBuildForm(ByVal userData As String) As String

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then
                Return ExitDialog(userData)
            Else
                Return ChangeMethod(userData)
            End If
        Else

            If IntPtr.Size = 4 Then
                Return UncheckAspect(userData)
            Else
                Return BatchBuildCommand(userData)
            End If

        End If

    End Function
    Friend Function yr(ByRef userData As Integer, ByRef pathDisposed As Boolean) As String

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then

                ' PtrToStringAnsi copies up to the terminating zero and returns Nothing when the
                ' pointer is zero. The native buffer only has to stay valid until this copy is
                ' made. Values the call writes into userData and pathDisposed reach the caller
                ' because both are ByRef here as well.
                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmstX32(userData, pathDisposed))
            Else

                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmstX64(userData, pathDisposed))
            End If
        Else
            If IntPtr.Size = 4 Then
                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmstX32Alt(userData, pathDisposed))
            Else

                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmstX64Alt(userData, pathDisposed))
            End If
        End If

    End Function
    Friend Function ys(ByRef userData As Integer, ByRef pathDisposed As Boolean) As String

        If NetworkToken.cl = True Then
            If IntPtr.Size = 4 Then

                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmtsX32(userData, pathDisposed))

            Else

                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmtsX64(userData, pathDisposed))
            End If
        Else
            If IntPtr.Size = 4 Then
                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmtsX32Alt(userData, pathDisposed))

            Else
                Return Runtime.InteropServices.Marshal.PtrToStringAnsi(GmtsX64Alt(userData, pathDisposed))
            End If
        End If

    End Function
    Friend Sub BatchBuildForm(ByVal userData As Boolean)

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then
                UncheckAspect(userData)
            Else
                BatchBuildCommand(userData)
            End If
        Else

            If IntPtr.Size = 4 Then
                ExitDialog(userData)
            Else
                ChangeMethod(userData)
            End If

        End If

    End Sub
    Friend Function OrderFunction(ByVal userData As Boolean) As Boolean

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then
                Return FindActivator(userData)
            Else
                Return SelectPackage(userData)
            End If
        Else

            If IntPtr.Size = 4 Then
                Return FreeSymbol(userData)
            Else
                Return DisableAspect(userData)
            End If
        End If

    End Function
    Friend Function BatchBuildForm(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Integer

        If NetworkToken.cl = True Then

            If IntPtr.Size = 4 Then
                Return ExitDialog(userData, pathDisposed)
            Else
                Return ChangeMethod(userData, pathDisposed)
            End If
        Else
            If IntPtr.Size = 4 Then
                Return UncheckAspect(userData, pathDisposed)
            Else
                Return BatchBuildCommand(userData, pathDisposed)
            End If
        End If

    End Function
    Friend Function yx(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean

        If NetworkToken.cl = True Then
            If IntPtr.Size = 4 Then

                Return GrvnNX32(userData, pathDisposed)
            Else

                Return GrvnNX64(userData, pathDisposed)
            End If
        Else
            If IntPtr.Size = 4 Then

                Return GrvnNX32Alt(userData, pathDisposed)
            Else

                Return GrvnNX64Alt(userData, pathDisposed)
            End If
        End If

    End Function
    Friend Function OrderFunction(ByVal userData As Integer, ByVal pathDisposed As Boolean) As Boolean

        If NetworkToken.cl = True Then
            If IntPtr.Size = 4 Then

                Return FindActivator(userData, pathDisposed)
            Else

                Return SelectPackage(userData, pathDisposed)
            End If
        Else
            If IntPtr.Size = 4 Then

                Return FreeSymbol(userData, pathDisposed)
            Else

                Return DisableAspect(userData, pathDisposed)
            End If
        End If

    End Function
End Module
End Namespace
