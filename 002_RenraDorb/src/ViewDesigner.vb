Imports System.Runtime.InteropServices

''' <summary>
''' Routes each native entry point to one of four builds of the helper DLL. SolutionDictionary.ek
''' picks the x32/x64 folders or the x32_1/x64_1 folders. The StubOptions value, compared with a
''' constant, picks the 32-bit or the 64-bit file. Every entry point is declared four times, once
''' per file, so a new export needs all four declarations and a matching wrapper below.
''' </summary>
Module ViewDesigner
''' <summary>
''' DllImport binds lazily: a DLL is loaded only when one of its functions is first called. The
''' three non-matching files are therefore never loaded. A call into the build whose bitness differs
''' from the process fails with BadImageFormatException.
''' </summary>
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Subtract")> Private Function SubtractX64Alt() As String
End Function
''' <summary>
''' With no CharSet and no MarshalAs, the returned string is read as ANSI. The marshaler then frees
''' the native buffer with CoTaskMemFree, so the DLL has to allocate it that way.
''' </summary>
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="Subtract")> Private Function SubtractX32Alt() As String
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="Subtract")> Private Function SubtractX64() As String
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="Subtract")> Private Function SubtractX32() As String
End Function
''' <summary>
''' Two doubles in and one double out need no conversion, so only the routing matters for Add1.
''' </summary>
<DllImport("x64\RumbNetC64.dll", EntryPoint:="Add1")> Private Function Add1X64(ByVal p0 As Double, ByVal p1 As Double) As Double
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="Add1")> Private Function Add1X32(ByVal p0 As Double, ByVal p1 As Double) As Double
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Add1")> Private Function Add1X64Alt(ByVal p0 As Double, ByVal p1 As Double) As Double
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="Add1")> Private Function Add1X32Alt(ByVal p0 As Double, ByVal p1 As Double) As Double
End Function
''' <summary>
''' AnsiBStr means the DLL returns a BSTR holding ANSI characters, and the marshaler releases it
''' with SysFreeString after copying. CharSet.Unicode has no effect here because there are no string
''' parameters.
''' </summary>
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TestX64Alt() As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TestX32Alt() As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TestX64() As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TestX32() As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
''' <summary>
''' Because of CharSet.Unicode, p0 is passed as a UTF-16 pointer that is valid only for the duration
''' of the call. The result is read as an ANSI BSTR, as for Test.
''' </summary>
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function Test1X64Alt(ByVal p0 As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function Test1X32Alt(ByVal p0 As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function Test1X64(ByVal p0 As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function Test1X32(ByVal p0 As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
End Function
''' <summary>
''' The IntPtr result is not released by the marshaler, and the wrappers hand it to
''' ToolboxList.DeleteStub. The ByRef arguments are passed as pointers, and the DLL's writes come
''' back to the caller. A Boolean marshals as a 4-byte Win32 BOOL, so the native side must take an
''' int pointer, not a one-byte bool.
''' </summary>
<DllImport("x64\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmstX64(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmstX32(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmstX64Alt(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmstX32Alt(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmtsX64Alt(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmtsX32Alt(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmtsX64(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GmtsX32(ByRef p0 As Integer, ByRef p1 As Boolean) As IntPtr
End Function
''' <summary>
''' A ByVal Boolean also travels as a 4-byte BOOL: True becomes 1 and False becomes 0.
''' </summary>
<DllImport("x64\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Sub TrombX64(ByVal p0 As Boolean)
End Sub
<DllImport("x32\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Sub TrombX32(ByVal p0 As Boolean)
End Sub
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Sub TrombX64Alt(ByVal p0 As Boolean)
End Sub
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Sub TrombX32Alt(ByVal p0 As Boolean)
End Sub
''' <summary>
''' On return, any nonzero BOOL from the DLL is read as True.
''' </summary>
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TrombedX64Alt(ByVal p0 As Boolean) As Boolean
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TrombedX32Alt(ByVal p0 As Boolean) As Boolean
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TrombedX64(ByVal p0 As Boolean) As Boolean
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function TrombedX32(ByVal p0 As Boolean) As Boolean
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnX64Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Integer
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnX32Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Integer
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnX64(ByVal p0 As Integer, ByVal p1 As Boolean) As Integer
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnX32(ByVal p0 As Integer, ByVal p1 As Boolean) As Integer
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNX64Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNX32Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNX64(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNX32(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNNX64Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNNX32Alt(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNNX64(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function
<DllImport("x32\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)> Private Function GrvnNNX32(ByVal p0 As Integer, ByVal p1 As Boolean) As Boolean
End Function


''' <summary>
''' In every wrapper below, each branch pair compares StubOptions with its own constant. Keep the
''' two constants of a wrapper consistent, or the two folder sets pick different bitness for the
''' same process.
''' </summary>
Friend Function DisableContext() As String
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98896) Then
            DisableContext = SubtractX32()
        Else
            DisableContext = SubtractX64()
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98900) Then
            DisableContext = SubtractX32Alt()
        Else
            DisableContext = SubtractX64Alt()
        End If
    End If
End Function
Friend Function DisableContext(ByVal first As Double, ByVal second As Double) As Double
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98904) Then
            DisableContext = Add1X32(first, second)
        Else
            DisableContext = Add1X64(first, second)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98908) Then
            DisableContext = Add1X32Alt(first, second)
        Else
            DisableContext = Add1X64Alt(first, second)
        End If
    End If
End Function
Friend Function AttachResource() As String
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98912) Then
            AttachResource = TestX32()
        Else
            AttachResource = TestX64()
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98916) Then
            AttachResource = TestX32Alt()
        Else
            AttachResource = TestX64Alt()
        End If
    End If
End Function
Friend Function DisableContext(ByVal text As String) As String
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98920) Then
            DisableContext = Test1X32(text)
        Else
            DisableContext = Test1X64(text)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98924) Then
            DisableContext = Test1X32Alt(text)
        Else
            DisableContext = Test1X64Alt(text)
        End If
    End If
End Function
''' <summary>
''' index and flag stay ByRef all the way to the DLL, so any values it writes reach the caller's
''' variables.
''' </summary>
Friend Function GetGmst(ByRef index As Integer, ByRef flag As Boolean) As String
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98928) Then
            GetGmst = ToolboxList.DeleteStub(GmstX32(index, flag))
        Else
            GetGmst = ToolboxList.DeleteStub(GmstX64(index, flag))
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98932) Then
            GetGmst = ToolboxList.DeleteStub(GmstX32Alt(index, flag))
        Else
            GetGmst = ToolboxList.DeleteStub(GmstX64Alt(index, flag))
        End If
    End If
End Function
''' <summary>
''' Same shape as GetGmst, but it calls the GMTS export, which is a different export from GMST.
''' </summary>
Friend Function GetGmts(ByRef index As Integer, ByRef flag As Boolean) As String
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98936) Then
            GetGmts = ToolboxList.DeleteStub(GmtsX32(index, flag))
        Else
            GetGmts = ToolboxList.DeleteStub(GmtsX64(index, flag))
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98940) Then
            GetGmts = ToolboxList.DeleteStub(GmtsX32Alt(index, flag))
        Else
            GetGmts = ToolboxList.DeleteStub(GmtsX64Alt(index, flag))
        End If
    End If
End Function
''' <summary>
''' Calls the tromb export and returns nothing. Any result the DLL reports must come through another
''' call, such as AttachResource(flag).
''' </summary>
Friend Sub DisableContext(ByVal flag As Boolean)
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98944) Then
            TrombX32(flag)
        Else
            TrombX64(flag)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98948) Then
            TrombX32Alt(flag)
        Else
            TrombX64Alt(flag)
        End If
    End If
End Sub
Friend Function AttachResource(ByVal flag As Boolean) As Boolean
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98952) Then
            AttachResource = TrombedX32(flag)
        Else
            AttachResource = TrombedX64(flag)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98956) Then
            AttachResource = TrombedX32Alt(flag)
        Else
            AttachResource = TrombedX64Alt(flag)
        End If
    End If
End Function
''' <summary>
''' The grvn export returns an Integer unchanged.
''' </summary>
Friend Function DisableContext(ByVal index As Integer, ByVal flag As Boolean) As Integer
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98960) Then
            DisableContext = GrvnX32(index, flag)
        Else
            DisableContext = GrvnX64(index, flag)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98964) Then
            DisableContext = GrvnX32Alt(index, flag)
        Else
            DisableContext = GrvnX64Alt(index, flag)
        End If
    End If
End Function
''' <summary>
''' CommandEventArgs.SelectSolution passes this result on to DisableContext(Boolean). A change here
''' therefore alters what is sent to the tromb export.
''' </summary>
Friend Function GetGrvnN(ByVal index As Integer, ByVal flag As Boolean) As Boolean
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98968) Then
            GetGrvnN = GrvnNX32(index, flag)
        Else
            GetGrvnN = GrvnNX64(index, flag)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98972) Then
            GetGrvnN = GrvnNX32Alt(index, flag)
        Else
            GetGrvnN = GrvnNX64Alt(index, flag)
        End If
    End If
End Function
''' <summary>
''' Calls grvnNN, which is not the grvnN export used by GetGrvnN, even though both take the same
''' arguments.
''' </summary>
Friend Function AttachResource(ByVal index As Integer, ByVal flag As Boolean) As Boolean
    If SolutionDictionary.ek Then
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98976) Then
            AttachResource = GrvnNNX32(index, flag)
        Else
            AttachResource = GrvnNNX64(index, flag)
        End If
    Else
        If StubOptions.DeleteStub() = BookmarkManager.DeleteStub(98980) Then
            AttachResource = GrvnNNX32Alt(index, flag)
        Else
            AttachResource = GrvnNNX64Alt(index, flag)
        End If
    End If
End Function
End Module
