' SymbolManager's members PartitionList (CodeAnalyzer.vb) hands on to and no file of any part holds: each throws NotSupportedException naming itself.

Partial Friend Class SymbolManager
    Friend Shared Function DeleteStub(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal Tolerance As Double) As Integer
        Throw New NotSupportedException("SymbolManager.DeleteStub")
    End Function

    Friend Shared Function DeleteStub(ByRef RegularSides() As Double, ByVal ObliqueSides As Integer, ByVal Tolerance As Double) As Integer
        Throw New NotSupportedException("SymbolManager.DeleteStub")
    End Function

    Friend Shared Sub DeleteStub(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal MaxAngle As Integer)
        Throw New NotSupportedException("SymbolManager.DeleteStub")
    End Sub

    Friend Shared Sub SelectSolution(ByRef RegularSides As List(Of BookmarkProvider), ByVal ObliqueSides As Integer, ByVal MaxAngle As Integer)
        Throw New NotSupportedException("SymbolManager.SelectSolution")
    End Sub

    Friend Shared Function DeleteStub(ByVal RegularSides As Double, ByVal NumberOfDecimals As Integer) As String
        Throw New NotSupportedException("SymbolManager.DeleteStub")
    End Function

    Friend Shared Function aaq(ByVal ObliqueSides As Double, ByVal MaxAngle As Double, ByVal StateName As Double, ByVal Tolerance As Double) As Double
        Throw New NotSupportedException("SymbolManager.aaq")
    End Function

    Friend Shared Function DeleteStub(ByVal ObliqueSides As Double, ByVal MaxAngle As Double, ByVal StateName As Double, ByVal Tolerance As Double) As Decimal
        Throw New NotSupportedException("SymbolManager.DeleteStub")
    End Function
End Class

