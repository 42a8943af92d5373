' BitmapList, a helper module of the other version: a box widener and a character count; its other three members throw NotSupportedException naming themselves.
Imports DaldaTor

Namespace CyroLia.c
    Friend Module BitmapList

        ''' <summary>Widens the box minPt..maxPt (x at index 0, y at 1) to take in (x, y).</summary>
        Sub UncheckAspect(ByRef minPt() As Double, ByRef maxPt() As Double, ByVal x As Double, ByVal y As Double)
            If x < minPt(0) Then minPt(0) = x
            If y < minPt(1) Then minPt(1) = y
            If x > maxPt(0) Then maxPt(0) = x
            If y > maxPt(1) Then maxPt(1) = y
        End Sub

        ''' <summary>How many times separator occurs in text (a cadastral number has three ':').</summary>
        Function BatchBuildCommand(ByVal text As String, ByVal separator As Char) As Integer
            Dim count As Integer = 0
            For Each ch As Char In text
                If ch = separator Then count += 1
            Next
            Return count
        End Function

        Function BatchBuildCommand(ByVal value As Double) As String
            Throw New NotSupportedException("BitmapList.BatchBuildCommand(Double)")
        End Function

        Function BatchBuildCommand(ByVal point As MyPoint3d, ByVal name As String, ByVal line As String) As Boolean
            Throw New NotSupportedException("BitmapList.BatchBuildCommand(MyPoint3d, String, String)")
        End Function

        Function BatchBuildCommand(ByVal name As String, ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal angle As Double, ByVal layer As String, ByRef points As List(Of MyPoint3d), ByVal number As String, ByVal text1 As String, ByVal text2 As String, ByVal text3 As String, ByVal flag As Boolean, ByVal text4 As String, ByVal color As Integer, ByVal text5 As String, ByVal text6 As String) As Teigha.DatabaseServices.ObjectId
            Throw New NotSupportedException("BitmapList.BatchBuildCommand(String, Double, Double, ...)")
        End Function

    End Module
End Namespace
