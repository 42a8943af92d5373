Public Class AddinSite

    Public Sub ReduceProject()

    End Sub

    <System.Runtime.InteropServices.DllImport("accore.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint:="ads_queueexpr")>
    Public Shared Function ReduceProject(ByVal expr() As Byte) As Int32
    End Function

    <System.Runtime.InteropServices.DllImport("acad.exe", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint:="ads_queueexpr")>
    Public Shared Function OrderBookmark(ByVal expr() As Byte) As Int32
    End Function

    <System.Runtime.InteropServices.DllImport("accore.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint:="_ads_queueexpr")>
    Public Shared Function UnregisterProject(ByVal expr() As Byte) As Int32
    End Function

    <System.Runtime.InteropServices.DllImport("accore.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint:="ads_queueexpr")>
    Public Shared Function DisposeAspect(ByVal expr() As Byte) As Int32
    End Function


End Class
