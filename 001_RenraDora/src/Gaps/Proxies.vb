' Proxies: one-line members standing for the framework or host member their call sites imply.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Friend NotInheritable Class DatabaseContext
    Friend Shared Function ReduceProject(text As String) As Byte()
        Return Convert.FromBase64String(text)
    End Function
End Class

Friend NotInheritable Class ToolbarFactory
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Partial Class DirectoryDictionary
    Friend Shared Function ReduceProject() As System.Text.Encoding
        Return System.Text.Encoding.UTF8
    End Function
End Class

Friend NotInheritable Class SymbolFactory
    Friend Shared Function ReduceProject(encoding As System.Text.Encoding, bytes As Byte(), index As Integer, count As Integer) As String
        Return encoding.GetString(bytes, index, count)
    End Function
End Class

Partial Class DirectoryResolver
    Friend Shared Function ReduceProject() As [Assembly]
        Return [Assembly].GetExecutingAssembly()
    End Function
End Class

Partial Class PackageStream
    Friend Shared Function ReduceProject(asm As [Assembly], name As String) As Stream
        Return asm.GetManifestResourceStream(name)
    End Function
End Class

Partial Class FormProvider
    Friend Shared Function ReduceProject(text As String) As String
        Return String.Intern(text)
    End Function
End Class

Friend NotInheritable Class ViewToken
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Integer
        Return BitConverter.ToInt32(bytes, offset)
    End Function
End Class

Friend NotInheritable Class SolutionCollection
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Long
        Return BitConverter.ToInt64(bytes, offset)
    End Function
End Class

Friend NotInheritable Class ConfigSettings
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Single
        Return BitConverter.ToSingle(bytes, offset)
    End Function
End Class

Partial Class FileCollection
    Friend Shared Function ReduceProject(bytes As Byte(), offset As Integer) As Double
        Return BitConverter.ToDouble(bytes, offset)
    End Function
End Class

Friend NotInheritable Class ToolboxLayout
    Friend Shared Sub ReduceProject(source As Array, sourceIndex As Integer, target As Array, targetIndex As Integer, count As Integer)
        Buffer.BlockCopy(source, sourceIndex, target, targetIndex, count)
    End Sub
End Class

Partial Class PartitionScope
    Friend Shared Function ReduceProject(capacity As Integer) As System.IO.MemoryStream
        Return New System.IO.MemoryStream(capacity)
    End Function
End Class

Friend NotInheritable Class ConnectionOptions
    Friend Shared Function ReduceProject() As Object
        Return New Object()
    End Function
End Class

Partial Class PluginLayout
    Friend Shared Function ReduceProject(asm As [Assembly]) As String
        Return asm.FullName
    End Function
End Class

Friend NotInheritable Class CommandList
    Friend Shared Function ReduceProject(text As String, c As Char) As Integer
        Return text.IndexOf(c)
    End Function
End Class

Partial Class NetworkManager
    Friend Shared Function ReduceProject(text As String, start As Integer, length As Integer) As String
        Return text.Substring(start, length)
    End Function
End Class

Friend NotInheritable Class DatabaseSite
    Friend Shared Function ReduceProject(text As String, value As String) As Integer
        Return text.IndexOf(value)
    End Function
End Class

Partial Class ImageProvider
    Friend Shared Function ReduceProject(text As String, index As Integer) As Char
        Return text.Chars(index)
    End Function
End Class

Partial Class GroupType
    Friend Shared Function ReduceProject(text As String, style As System.Globalization.NumberStyles) As Long
        Return Long.Parse(text, style)
    End Function
End Class

Friend NotInheritable Class TemplateInvoker
    Friend Shared Function ReduceProject(value As Long) As Byte()
        Return BitConverter.GetBytes(value)
    End Function
End Class

Friend NotInheritable Class StubScope
    Friend Shared Sub ReduceProject(bytes As Array)
        Array.Reverse(bytes)
    End Sub
End Class

Friend NotInheritable Class ToolboxSerializer
    Friend Shared Function ReduceProject(s As Stream) As Integer
        Return s.ReadByte()
    End Function
End Class

Friend NotInheritable Class AssistantList
    Friend Shared Function ReduceProject() As DESCryptoServiceProvider
        Return New DESCryptoServiceProvider()
    End Function
End Class

Friend NotInheritable Class ActivityQueue
    Friend Shared Function ReduceProject(s As Stream, buffer As Byte(), offset As Integer, count As Integer) As Integer
        Return s.Read(buffer, offset, count)
    End Function
End Class

Friend NotInheritable Class ContextConverter
    Friend Shared Sub ReduceProject(alg As SymmetricAlgorithm, iv As Byte())
        alg.IV = iv
    End Sub
End Class

Partial Class DirectorySite
    Friend Shared Sub ReduceProject(alg As SymmetricAlgorithm, key As Byte())
        alg.Key = key
    End Sub
End Class

Partial Class DiskDesigner
    Friend Shared Sub ReduceProject(ByRef s As System.IO.MemoryStream, capacity As Integer)
        s = New System.IO.MemoryStream(capacity)
    End Sub
End Class

Partial Class DirectoryHelper
    Friend Shared Function ReduceProject(s As Stream) As Long
        Return s.Length
    End Function
End Class

Partial Class DialogProvider
    Friend Shared Function ReduceProject(s As Stream) As Long
        Return s.Position
    End Function
End Class

Friend NotInheritable Class ViewSet
    Friend Shared Sub ReduceProject(s As Stream, position As Long)
        s.Position = position
    End Sub
End Class

Partial Class MenuItemScope
    Friend Shared Function ReduceProject(alg As SymmetricAlgorithm) As ICryptoTransform
        Return alg.CreateDecryptor()
    End Function
End Class

Friend NotInheritable Class ComponentService
    Friend Shared Function ReduceProject(t As ICryptoTransform) As Integer
        Return t.InputBlockSize
    End Function
End Class

Friend NotInheritable Class ConnectionCollection
    Friend Shared Function ReduceProject(t As ICryptoTransform) As Integer
        Return t.OutputBlockSize
    End Function
End Class

Partial Class PcitureList
    Friend Shared Function ReduceProject(t As ICryptoTransform, input As Byte(), inputOffset As Integer, inputCount As Integer, output As Byte(), outputOffset As Integer) As Integer
        Return t.TransformBlock(input, inputOffset, inputCount, output, outputOffset)
    End Function
End Class

Partial Class MemoryTable
    Friend Shared Function ReduceProject(t As ICryptoTransform, input As Byte(), inputOffset As Integer, inputCount As Integer) As Byte()
        Return t.TransformFinalBlock(input, inputOffset, inputCount)
    End Function
End Class

Partial Class FunctionToken
    Friend Shared Sub ReduceProject(s As Stream, buffer As Byte(), offset As Integer, count As Integer)
        s.Write(buffer, offset, count)
    End Sub
End Class

Partial Class GroupDictionary
    Friend Shared Function ReduceProject(s As Stream, mode As CompressionMode) As DeflateStream
        Return New DeflateStream(s, mode)
    End Function
End Class

Partial Class MenuDesigner
    Friend Shared Function ReduceProject(s As System.IO.MemoryStream) As Byte()
        Return s.ToArray()
    End Function
End Class
