Imports System.Runtime.InteropServices

''' <summary>
''' Every native entry point is declared four times, once per build and install folder: x64,
''' x32, x64_1 and x32_1. The four declarations of one entry point must keep the same signature
''' and marshaling, or the selected folder would change what is passed.
''' </summary>
Module DiskCollection
    ''' <summary>
    ''' The paths are relative, so Windows resolves them through the normal DLL search order. A
    ''' DLL is loaded only on the first call to one of its declarations, so the build and folder
    ''' that are never chosen are never loaded.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Subtract")>
    Private Function Subtract64Alt() As String
    End Function
    ''' <summary>
    ''' Subtract and Add1 set no CallingConvention or CharSet, so they use the platform default
    ''' convention and ANSI text. A String return is marshaled as an ANSI pointer, and the
    ''' marshaler frees it with CoTaskMemFree, so the native side must allocate it that way.
    ''' </summary>
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Subtract")>
    Private Function Subtract32Alt() As String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Subtract")>
    Private Function Subtract64() As String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Subtract")>
    Private Function Subtract32() As String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Add1")>
    Private Function Add64(ByVal first As Double, ByVal second As Double) As Double
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Add1")>
    Private Function Add32(ByVal first As Double, ByVal second As Double) As Double
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Add1")>
    Private Function Add64Alt(ByVal first As Double, ByVal second As Double) As Double
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Add1")>
    Private Function Add32Alt(ByVal first As Double, ByVal second As Double) As Double
    End Function
    ''' <summary>
    ''' An AnsiBStr return is read as a BSTR holding ANSI characters, and the marshaler frees it
    ''' with SysFreeString. With no parameters here, CharSet.Unicode changes nothing.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test64Alt() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test32Alt() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test64() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Test", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Test32() As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    ''' <summary>
    ''' CharSet.Unicode sends the text parameter as a UTF-16 string. The result still comes back
    ''' as an ANSI BSTR, so the text goes in wide and comes out narrow.
    ''' </summary>
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestText64Alt(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestText32Alt(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestText64(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="Test1", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function TestText32(ByVal text As String) As <MarshalAs(UnmanagedType.AnsiBStr)> String
    End Function
    ''' <summary>
    ''' The IntPtr return is not freed or converted by the marshaler. Callers get text only
    ''' through CommandHelper.ReduceProject. Both ByRef arguments go as pointers, so values the
    ''' native side writes reach the caller's variables.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmst64(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmst32(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmst64Alt(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMST", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmst32Alt(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmts64Alt(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmts32Alt(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmts64(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="GMTS", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Gmts32(ByRef number As Integer, ByRef flag As Boolean) As IntPtr
    End Function
    ''' <summary>
    ''' A Boolean is marshaled by default as a 4-byte Win32 BOOL, not a 1-byte bool. The native
    ''' parameter must match that width.
    ''' </summary>
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub Tromb64(ByVal flag As Boolean)
    End Sub
    <DllImport("x32\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub Tromb32(ByVal flag As Boolean)
    End Sub
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub Tromb64Alt(ByVal flag As Boolean)
    End Sub
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="tromb", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Sub Tromb32Alt(ByVal flag As Boolean)
    End Sub
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Trombed64Alt(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Trombed32Alt(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Trombed64(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="trombed", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Trombed32(ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Grvn64Alt(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Grvn32Alt(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Grvn64(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvn", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function Grvn32(ByVal number As Integer, ByVal flag As Boolean) As Integer
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnN64Alt(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnN32Alt(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnN64(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvnN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnN32(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64_1\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNN64Alt(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32_1\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNN32Alt(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x64\RumbNetC64.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNN64(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function
    <DllImport("x32\RumbNetC.dll", EntryPoint:="grvnNN", CharSet:=CharSet.Unicode, CallingConvention:=CallingConvention.StdCall)>
    Private Function GrvnNN32(ByVal number As Integer, ByVal flag As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Every dispatcher below follows the same shape. ContextDictionary.fk picks the x32/x64
    ''' folders when true and the x32_1/x64_1 folders when false. In either folder, the 32-bit
    ''' build is used only when ControlLoader.ReduceProject() equals the
    ''' DriveQueue.ReduceProject value. Loading the wrong-bitness DLL into the process fails
    ''' with BadImageFormatException.
    ''' </summary>
    Friend Function CloneMemory() As String
        ' The choice is made again on every call, not cached. A change to fk between calls
        ' sends the next call to the other folder.
        If ContextDictionary.fk Then
            ' Each branch compares against its own DriveQueue.ReduceProject argument. Keep the
            ' pairs as they are when copying this pattern.
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1136) Then
                Return Subtract32()
            End If
            Return Subtract64()
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1140) Then
            Return Subtract32Alt()
        End If
        Return Subtract64Alt()
    End Function

    ''' <summary>
    ''' This overload reaches Add1, not Subtract. The overloads share names and differ only in
    ''' signature, so changing a parameter type can route a call to another native entry.
    ''' </summary>
    Friend Function CloneMemory(ByVal first As Double, ByVal second As Double) As Double
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1144) Then
                Return Add32(first, second)
            End If
            Return Add64(first, second)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1148) Then
            Return Add32Alt(first, second)
        End If
        Return Add64Alt(first, second)
    End Function

    ''' <summary>
    ''' This reaches Test. The overload with a Boolean parameter reaches trombed, and the one
    ''' with Integer and Boolean reaches grvnNN.
    ''' </summary>
    Friend Function EnableBookmark() As String
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1152) Then
                Return Test32()
            End If
            Return Test64()
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1156) Then
            Return Test32Alt()
        End If
        Return Test64Alt()
    End Function

    ''' <summary>
    ''' This reaches Test1, which receives the text as UTF-16.
    ''' </summary>
    Friend Function CloneMemory(ByVal text As String) As String
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1160) Then
                Return TestText32(text)
            End If
            Return TestText64(text)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1164) Then
            Return TestText32Alt(text)
        End If
        Return TestText64Alt(text)
    End Function

    ''' <summary>
    ''' number and flag are passed by reference through to GMST. Any value GMST writes back is
    ''' visible to the caller after the return.
    ''' </summary>
    Friend Function zr(ByRef number As Integer, ByRef flag As Boolean) As String
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1168) Then
                Return CommandHelper.ReduceProject(Gmst32(number, flag))
            End If
            Return CommandHelper.ReduceProject(Gmst64(number, flag))
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1172) Then
            Return CommandHelper.ReduceProject(Gmst32Alt(number, flag))
        End If
        Return CommandHelper.ReduceProject(Gmst64Alt(number, flag))
    End Function

    ''' <summary>
    ''' Same contract as zr, but the call goes to the GMTS entry point.
    ''' </summary>
    Friend Function zs(ByRef number As Integer, ByRef flag As Boolean) As String
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1176) Then
                Return CommandHelper.ReduceProject(Gmts32(number, flag))
            End If
            Return CommandHelper.ReduceProject(Gmts64(number, flag))
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1180) Then
            Return CommandHelper.ReduceProject(Gmts32Alt(number, flag))
        End If
        Return CommandHelper.ReduceProject(Gmts64Alt(number, flag))
    End Function

    ''' <summary>
    ''' This reaches tromb and returns nothing, so a native failure can only surface as an
    ''' exception from the call itself, such as a missing DLL or entry point.
    ''' </summary>
    Friend Sub CloneMemory(ByVal flag As Boolean)
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1184) Then
                Tromb32(flag)
            Else
                Tromb64(flag)
            End If
        ElseIf ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1188) Then
            Tromb32Alt(flag)
        Else
            Tromb64Alt(flag)
        End If
    End Sub

    ''' <summary>
    ''' This reaches trombed. The native return is read as a 4-byte BOOL, so any nonzero value
    ''' becomes True.
    ''' </summary>
    Friend Function EnableBookmark(ByVal flag As Boolean) As Boolean
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1192) Then
                Return Trombed32(flag)
            End If
            Return Trombed64(flag)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1196) Then
            Return Trombed32Alt(flag)
        End If
        Return Trombed64Alt(flag)
    End Function

    ''' <summary>
    ''' This reaches grvn and returns its 32-bit integer unchanged.
    ''' </summary>
    Friend Function CloneMemory(ByVal number As Integer, ByVal flag As Boolean) As Integer
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1200) Then
                Return Grvn32(number, flag)
            End If
            Return Grvn64(number, flag)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1204) Then
            Return Grvn32Alt(number, flag)
        End If
        Return Grvn64Alt(number, flag)
    End Function

    ''' <summary>
    ''' This reaches grvnN. It has the same signature as grvnNN, so only the method name
    ''' separates the two calls.
    ''' </summary>
    Friend Function zx(ByVal number As Integer, ByVal flag As Boolean) As Boolean
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1208) Then
                Return GrvnN32(number, flag)
            End If
            Return GrvnN64(number, flag)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1212) Then
            Return GrvnN32Alt(number, flag)
        End If
        Return GrvnN64Alt(number, flag)
    End Function

    ''' <summary>
    ''' This reaches grvnNN. Like the other Boolean results, any nonzero native value becomes
    ''' True.
    ''' </summary>
    Friend Function EnableBookmark(ByVal number As Integer, ByVal flag As Boolean) As Boolean
        If ContextDictionary.fk Then
            If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1216) Then
                Return GrvnNN32(number, flag)
            End If
            Return GrvnNN64(number, flag)
        End If
        If ControlLoader.ReduceProject() = DriveQueue.ReduceProject(1220) Then
            Return GrvnNN32Alt(number, flag)
        End If
        Return GrvnNN64Alt(number, flag)
    End Function
End Module
