' Proxies of list, object and dialog members the shape and package classes call: one framework member each.
Imports System.Security.Cryptography
Imports System.Text

Partial Class ClientHelper
    Friend Shared Function NavigateCondition(ByVal list As List(Of SelectionSet), ByVal index As Integer) As SelectionSet
        Return list(index)
    End Function
End Class

Partial Friend Class ControlProvider
    Friend Shared Sub NavigateCondition(ByVal list As List(Of SelectionSet), ByVal index As Integer, ByVal item As SelectionSet)
        list(index) = item
    End Sub
End Class

Partial Friend Class ProcessService
    Friend Shared Function NavigateCondition(ByVal o As Object) As Object
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o)
    End Function
End Class

Partial Friend Class MemoryOptions
    Friend Shared Function NavigateCondition(ByVal list As List(Of SelectionSet)) As Integer
        Return list.Count
    End Function
End Class

Partial Class EmulatorFactory
    Friend Shared Sub NavigateCondition(ByVal list As List(Of SelectionSet), ByVal items As List(Of SelectionSet))
        list.AddRange(items)
    End Sub
End Class

Partial Friend Class QueueCollection
    Friend Shared Function NavigateCondition(ByVal list As List(Of AspectContext), ByVal index As Integer) As AspectContext
        Return list(index)
    End Function
End Class

Partial Friend Class FileService
    Friend Shared Sub NavigateCondition(ByVal list As List(Of AspectContext), ByVal index As Integer, ByVal item As AspectContext)
        list(index) = item
    End Sub
End Class

Partial Friend Class SelectionLoader
    Friend Shared Sub NavigateCondition(ByVal list As List(Of SelectionSet))
        list.Clear()
    End Sub
End Class

Partial Friend Class ActionList
    Friend Shared Function NavigateReference(ByVal s As String, ByVal start As Integer, ByVal length As Integer) As String
        Return s.Substring(start, length)
    End Function
End Class

Partial Friend Class Node
    Friend Shared Sub NavigateReference(ByVal alg As SymmetricAlgorithm, ByVal size As Integer)
        alg.KeySize = size
    End Sub
End Class

Partial Friend Class StoreService
    Friend Shared Sub NavigateReference(ByVal alg As SymmetricAlgorithm, ByVal size As Integer)
        alg.BlockSize = size
    End Sub
End Class

Partial Friend Class DatabaseLayout
    Friend Shared Sub NavigateReference(ByVal alg As SymmetricAlgorithm, ByVal key As Byte())
        alg.Key = key
    End Sub
End Class

Partial Friend Class QueueSettings
    Friend Shared Function NavigateReference(ByVal enc As Encoding, ByVal s As String) As Byte()
        Return enc.GetBytes(s)
    End Function
End Class

Partial Friend Class AssistantToken
    Friend Shared Function NavigateReference() As Encoding
        Return Encoding.UTF8
    End Function
End Class

Partial Friend Class ProjectContext
    Friend Shared Sub NavigateReference(ByVal alg As SymmetricAlgorithm, ByVal mode As CipherMode)
        alg.Mode = mode
    End Sub
End Class

Partial Friend Class StreamStream
    Friend Shared Function NavigateReference() As FolderBrowserDialog
        Return New FolderBrowserDialog()
    End Function
End Class

Partial Friend Class DialogToken
    Friend Shared Sub NavigateReference(ByVal dialog As FolderBrowserDialog, ByVal text As String)
        dialog.Description = text
    End Sub
End Class

Partial Friend Class AssemblyLoader
    Friend Shared Function NavigateReference() As SaveFileDialog
        Return New SaveFileDialog()
    End Function
End Class

Partial Friend Class ActionToken
    Friend Shared Sub NavigateReference(ByVal dialog As FileDialog, ByVal filter As String)
        dialog.Filter = filter
    End Sub
End Class

Partial Friend Class IconSet
    Friend Shared Sub NavigateReference(ByVal dialog As FileDialog, ByVal value As Boolean)
        dialog.RestoreDirectory = value
    End Sub
End Class

Partial Friend Class PartitionResolver
    Friend Shared Sub NavigateReference(ByVal dialog As FileDialog, ByVal title As String)
        dialog.Title = title
    End Sub
End Class

Partial Friend Class ActionContext
    Friend Shared Sub NavigateReference(ByVal dialog As FileDialog, ByVal index As Integer)
        dialog.FilterIndex = index
    End Sub
End Class

Partial Friend Class PathOptions
    Friend Shared Function NavigateReference(ByVal d As Double) As Double
        Return Math.Abs(d)
    End Function
End Class
