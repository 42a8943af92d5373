' Proxies the table readers (DirectorySet, DeviceSite, MemoryAttribute) call: one framework member each.
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Globalization
Imports System.Threading

Partial Friend Class DirectoryType
    Friend Shared Function Decode(ByVal s As String) As Byte()
        Return Convert.FromBase64String(s)
    End Function
End Class

Partial Friend Class MenuToken
    Friend Shared Function GetString(ByVal enc As Encoding, ByVal bytes As Byte(), ByVal index As Integer, ByVal count As Integer) As String
        Return enc.GetString(bytes, index, count)
    End Function
End Class

Partial Friend Class AssistantToken
    Friend Shared Function GetEncoding() As Encoding
        Return Encoding.UTF8
    End Function
End Class

Partial Friend Class PcitureType
    Friend Shared Function GetEncoding() As Encoding
        Return Encoding.UTF8
    End Function
End Class

Partial Friend Class AspectSerializer
    Friend Shared Function GetResourceStream(ByVal asm As [Assembly], ByVal name As String) As System.IO.Stream
        Return asm.GetManifestResourceStream(name)
    End Function
End Class

Partial Friend Class ProcessLayout
    Friend Shared Function GetAssembly() As [Assembly]
        Return [Assembly].GetExecutingAssembly()
    End Function
End Class

Partial Friend Class DockingPaneEventArgs
    Friend Shared Function Intern(ByVal s As String) As String
        Return String.Intern(s)
    End Function
End Class

Partial Friend Class TextFileDictionary
    Friend Shared Function ToInt32(ByVal value As Byte(), ByVal index As Integer) As Integer
        Return BitConverter.ToInt32(value, index)
    End Function
End Class

Partial Friend Class Dialog
    Friend Shared Function ToInt64(ByVal value As Byte(), ByVal index As Integer) As Long
        Return BitConverter.ToInt64(value, index)
    End Function
End Class

Partial Friend Class FileResolver
    Friend Shared Function ToSingle(ByVal value As Byte(), ByVal index As Integer) As Single
        Return BitConverter.ToSingle(value, index)
    End Function
End Class

Partial Friend Class ToolbarResolver
    Friend Shared Function ToDouble(ByVal value As Byte(), ByVal index As Integer) As Double
        Return BitConverter.ToDouble(value, index)
    End Function
End Class

Partial Friend Class TreeNodeFactory
    Friend Shared Sub BlockCopy(ByVal src As Array, ByVal srcOffset As Integer, ByVal dst As Array, ByVal dstOffset As Integer, ByVal count As Integer)
        Buffer.BlockCopy(src, srcOffset, dst, dstOffset, count)
    End Sub
End Class

Partial Friend Class FormFactory
    Friend Shared Function CreateStream(ByVal capacity As Integer) As System.IO.MemoryStream
        Return New System.IO.MemoryStream(capacity)
    End Function
End Class

Partial Friend Class ComponentStack
    Friend Shared Function CreateLock() As Object
        Return New Object()
    End Function
End Class

Partial Friend Class ConfigSet
    Friend Shared Function FullName(ByVal asm As [Assembly]) As String
        Return asm.FullName
    End Function
End Class

Partial Friend Class NodeContext
    Friend Shared Function IndexOf(ByVal s As String, ByVal c As Char) As Integer
        Return s.IndexOf(c)
    End Function
End Class

Partial Friend Class ActionList
    Friend Shared Function Substring(ByVal s As String, ByVal start As Integer, ByVal length As Integer) As String
        Return s.Substring(start, length)
    End Function
End Class

Partial Friend Class DialogAttribute
    Friend Shared Function IndexOf(ByVal s As String, ByVal value As String) As Integer
        Return s.IndexOf(value)
    End Function
End Class

Partial Friend Class ToolbarSerializer
    Friend Shared Function CharAt(ByVal s As String, ByVal index As Integer) As Char
        Return s.Chars(index)
    End Function
End Class

Partial Friend Class StreamTable
    Friend Shared Function Parse(ByVal s As String, ByVal style As NumberStyles) As Long
        Return Long.Parse(s, style)
    End Function
End Class

Partial Friend Class PluginType
    Friend Shared Function GetBytes(ByVal value As Long) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
End Class

Partial Friend Class AssemblyManager
    Friend Shared Sub Reverse(ByVal a As Array)
        Array.Reverse(a)
    End Sub
End Class

Partial Friend Class ReferenceQueue
    Friend Shared Sub Enter(ByVal o As Object)
        Monitor.Enter(o)
    End Sub
End Class

Partial Friend Class PluginSettings
    Friend Shared Sub [Exit](ByVal o As Object)
        Monitor.Exit(o)
    End Sub
End Class

Partial Friend Class OutlineTable
    Friend Shared Function ReadValue(ByVal s As System.IO.Stream) As Integer
        Return s.ReadByte()
    End Function
End Class

Partial Friend Class FormService
    Friend Shared Function CreateDes() As DESCryptoServiceProvider
        Return New DESCryptoServiceProvider()
    End Function
End Class

Partial Friend Class SolutionContext
    Friend Shared Function Read(ByVal s As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        Return s.Read(buffer, offset, count)
    End Function
End Class

Partial Friend Class RegistrySet
    Friend Shared Sub SetIV(ByVal alg As SymmetricAlgorithm, ByVal iv As Byte())
        alg.IV = iv
    End Sub
End Class

Partial Friend Class DatabaseLayout
    Friend Shared Sub SetKey(ByVal alg As SymmetricAlgorithm, ByVal key As Byte())
        alg.Key = key
    End Sub
End Class

Partial Friend Class PackageInvoker
    Friend Shared Sub SetCapacity(ByVal ms As System.IO.MemoryStream, ByVal capacity As Integer)
        ms.Capacity = capacity
    End Sub
End Class

Partial Friend Class WindowHelper
    Friend Shared Function GetLength(ByVal s As System.IO.Stream) As Long
        Return s.Length
    End Function
End Class

Partial Friend Class StubOptions
    Friend Shared Sub SetPosition(ByVal s As System.IO.Stream, ByVal position As Long)
        s.Position = position
    End Sub
End Class

Partial Friend Class MemoryStack
    Friend Shared Function GetPosition(ByVal s As System.IO.Stream) As Long
        Return s.Position
    End Function
End Class

Partial Friend Class PathContext
    Friend Shared Function CreateDecryptor(ByVal alg As SymmetricAlgorithm) As ICryptoTransform
        Return alg.CreateDecryptor()
    End Function
End Class

Partial Friend Class RegistryProvider
    Friend Shared Function GetInputBlockSize(ByVal t As ICryptoTransform) As Integer
        Return t.InputBlockSize
    End Function
End Class

Partial Friend Class LineList
    Friend Shared Function GetOutputBlockSize(ByVal t As ICryptoTransform) As Integer
        Return t.OutputBlockSize
    End Function
End Class

Partial Friend Class BitmapType
    Friend Shared Function TransformBlock(ByVal t As ICryptoTransform, ByVal input As Byte(), ByVal inOffset As Integer, ByVal count As Integer, ByVal output As Byte(), ByVal outOffset As Integer) As Integer
        Return t.TransformBlock(input, inOffset, count, output, outOffset)
    End Function
End Class

Partial Friend Class ContextSerializer
    Friend Shared Function TransformFinalBlock(ByVal t As ICryptoTransform, ByVal input As Byte(), ByVal offset As Integer, ByVal count As Integer) As Byte()
        Return t.TransformFinalBlock(input, offset, count)
    End Function
End Class

Partial Friend Class TextFileStack
    Friend Shared Sub Write(ByVal s As System.IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        s.Write(buffer, offset, count)
    End Sub
End Class

Partial Friend Class ProcessType
    Friend Shared Function CreateDeflate(ByVal s As System.IO.Stream, ByVal mode As CompressionMode) As DeflateStream
        Return New DeflateStream(s, mode)
    End Function
End Class

Partial Friend Class TemplateHelper
    Friend Shared Function ToArray(ByVal ms As System.IO.MemoryStream) As Byte()
        Return ms.ToArray()
    End Function
End Class
