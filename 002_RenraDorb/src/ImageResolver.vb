Option strict off
Imports System.Runtime.InteropServices

''' <summary>
''' This module routes each call to one of four native builds. AddinManager.ek picks the folder
''' pair: x32/x64 when True, x32_1/x64_1 when False. Comparing FileContext.NavigateReference() with
''' a DirectorySet value then picks RumbNetC.dll on a match and RumbNetC64.dll otherwise, so any
''' value that does not match falls to the 64-bit library.
''' </summary>
Module ImageResolver

    ''' <summary>
    ''' The library is bound on the first call, not when the module loads. A missing DLL, or one
    ''' whose bitness differs from the process, only shows up as DllNotFoundException or
    ''' BadImageFormatException when this branch is reached. With no marshaling attributes, the
    ''' string result is read as an ANSI char* and freed by the marshaler with CoTaskMemFree, so the
    ''' native side must allocate it that way.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Subtract")>
    Private Function SubtractX64_1() As String
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Subtract")>
    Private Function SubtractX32_1() As String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Subtract")>
    Private Function SubtractX64() As String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Subtract")>
    Private Function SubtractX32() As String
    End Function

    ''' <summary>
    ''' The default calling convention applies here, so native Add1 must take two 8-byte doubles by
    ''' value with the platform convention. All four Add1 declarations must keep the same signature,
    ''' since any of them can be chosen at run time.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Add1")>
    Private Function Add1X64(ByVal value1 As Double, ByVal value2 As Double) As Double
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Add1")>
    Private Function Add1X32(ByVal value1 As Double, ByVal value2 As Double) As Double
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Add1")>
    Private Function Add1X64_1(ByVal value1 As Double, ByVal value2 As Double) As Double
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Add1")>
    Private Function Add1X32_1(ByVal value1 As Double, ByVal value2 As Double) As Double
    End Function

    ''' <summary>
    ''' The result is marshaled from an ANSI BSTR, which the marshaler frees after conversion, so
    ''' native Test must return a BSTR. CharSet.Unicode has no effect on this declaration because it
    ''' has no string parameters.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestX64_1() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestX32_1() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestX64() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestX32() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function

    ''' <summary>
    ''' text goes in as a UTF-16 pointer because of CharSet.Unicode, while the result comes back as
    ''' an ANSI BSTR. The two directions use different encodings.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test1X64_1(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test1X32_1(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test1X64(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test1X32(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function

    ''' <summary>
    ''' ByRef passes pointers, so GMST can change both values. Boolean marshals as a 4-byte Win32
    ''' BOOL by default, so the native parameter must be BOOL-sized. The IntPtr result is not freed
    ''' by the marshaler.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX64(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX32(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX64_1(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmstX32_1(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function

    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX64_1(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX32_1(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX64(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GmtsX32(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function

    ''' <summary>
    ''' flag crosses as a 4-byte BOOL, and tromb returns nothing.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub TrombX64(ByVal flag As Boolean)
    End Sub
    <DllImport("x32\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub TrombX32(ByVal flag As Boolean)
    End Sub
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub TrombX64_1(ByVal flag As Boolean)
    End Sub
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub TrombX32_1(ByVal flag As Boolean)
    End Sub

    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TrombedX64_1(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TrombedX32_1(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TrombedX64(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TrombedX32(ByVal flag As Boolean) As Boolean
    End Function

    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnX64_1(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnX32_1(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnX64(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnX32(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function

    ''' <summary>
    ''' grvnN and grvnNN share one signature, so their wrappers need separate names, acz and
    ''' ShowConfig, rather than overloads.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX64_1(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX32_1(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX64(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNX32(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function

    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNNX64_1(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNNX32_1(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNNX64(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNNX32(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function

''' <summary>
''' Each wrapper re-runs both checks on every call, and nothing is cached. A change in
''' AddinManager.ek or in the compared value switches libraries between two calls.
''' </summary>
Friend Function ReduceSelection() As String
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98896) Then
            Return SubtractX32()
        Else
            Return SubtractX64()
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98900) Then
            Return SubtractX32_1()
        Else
            Return SubtractX64_1()
        End If

    End If

End Function
''' <summary>
''' The ReduceSelection overloads reach different entry points by parameter list: Subtract, Add1,
''' Test1, tromb and grvn. Changing a parameter type can route a call to another native function.
''' </summary>
Friend Function ReduceSelection(ByVal value1 As Double, ByVal value2 As Double) As Double
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98904) Then

            Return Add1X32(value1, value2)
        Else

            Return Add1X64(value1, value2)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98908) Then
            Return Add1X32_1(value1, value2)
        Else
            Return Add1X64_1(value1, value2)
        End If
    End If
End Function
''' <summary>
''' Likewise, ShowConfig() calls Test, ShowConfig(Boolean) calls trombed, and ShowConfig(Integer,
''' Boolean) calls grvnNN.
''' </summary>
Friend Function ShowConfig() As String
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98912) Then
            Return TestX32()
        Else

            Return TestX64()
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98916) Then
            Return TestX32_1()
        Else
            Return TestX64_1()
        End If
    End If
End Function
Friend Function ReduceSelection(ByVal text As String) As String
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98920) Then
            Return Test1X32(text)
        Else

            Return Test1X64(text)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98924) Then
            Return Test1X32_1(text)
        Else
            Return Test1X64_1(text)
        End If
    End If
End Function
''' <summary>
''' number and flag are passed through ByRef, so after the call the caller's variables hold whatever
''' GMST left in them. The IntPtr result goes to CommandManager.NavigateReference as is.
''' </summary>
Friend Function act(ByRef number As Integer, ByRef flag As Boolean) As String
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98928) Then
            Return CommandManager.NavigateReference(GmstX32(number, flag))
        Else

            Return CommandManager.NavigateReference(GmstX64(number, flag))
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98932) Then
            Return CommandManager.NavigateReference(GmstX32_1(number, flag))
        Else
            Return CommandManager.NavigateReference(GmstX64_1(number, flag))
        End If
    End If
End Function
''' <summary>
''' This differs from act only in calling GMTS instead of GMST.
''' </summary>
Friend Function acu(ByRef number As Integer, ByRef flag As Boolean) As String
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98936) Then
            Return CommandManager.NavigateReference(GmtsX32(number, flag))
        Else

            Return CommandManager.NavigateReference(GmtsX64(number, flag))
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98940) Then
            Return CommandManager.NavigateReference(GmtsX32_1(number, flag))
        Else
            Return CommandManager.NavigateReference(GmtsX64_1(number, flag))
        End If
    End If
End Function
Friend Sub ReduceSelection(ByVal flag As Boolean)
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98944) Then
            TrombX32(flag)
        Else

            TrombX64(flag)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98948) Then
            TrombX32_1(flag)
        Else
            TrombX64_1(flag)
        End If
    End If
End Sub
Friend Function ShowConfig(ByVal flag As Boolean) As Boolean
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98952) Then

            Return TrombedX32(flag)
        Else
            Return TrombedX64(flag)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98956) Then
            Return TrombedX32_1(flag)
        Else
            Return TrombedX64_1(flag)
        End If
    End If
End Function
Friend Function ReduceSelection(ByVal number As Integer, ByVal flag As Boolean) As Integer
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98960) Then
            Return GrvnX32(number, flag)
        Else
            Return GrvnX64(number, flag)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98964) Then
            Return GrvnX32_1(number, flag)
        Else
            Return GrvnX64_1(number, flag)
        End If

    End If
End Function
''' <summary>
''' acz calls grvnN.
''' </summary>
Friend Function acz(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98968) Then
            Return GrvnNX32(number, flag)
        Else
            Return GrvnNX64(number, flag)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98972) Then
            Return GrvnNX32_1(number, flag)
        Else
            Return GrvnNX64_1(number, flag)
        End If
    End If
End Function

Friend Function ShowConfig(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    If AddinManager.ek Then
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98976) Then

            Return GrvnNNX32(number, flag)
        Else
            Return GrvnNNX64(number, flag)
        End If
    Else
        If FileContext.NavigateReference() = DirectorySet.NavigateReference(98980) Then
            Return GrvnNNX32_1(number, flag)
        Else
            Return GrvnNNX64_1(number, flag)
        End If
    End If
End Function
End Module
