Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms

Namespace DaldaTor
Public Class LoadMenu
    ''' <summary>
    ''' Runs while the plug-in loads. Every exception is swallowed, so a missing or unreadable
    ''' configuration file leaves the menu as it was, and loading goes on.
    ''' </summary>
    Public Sub MpBuildMenu()
        Try

            Dim xy As Object
            Dim Po As Object
            Dim Qp As Object
            Dim Op As Object

            xy = AppDomain.CurrentDomain.BaseDirectory
            Po = Application.StartupPath
            Qp = Directory.GetCurrentDirectory()
            Op = Environment.CurrentDirectory

            ' The host version comes from the digits in the base folder name. A name with no
            ' usable digits gives 0, which is below 7 and so picks the second file name.
            Dim AA As Double = GetVersionNumber((New DirectoryInfo(xy)).Name)

            Dim dbView As New Uri(Reflection.Assembly.GetExecutingAssembly().CodeBase)
            Dim invisible11 As Object = Path.GetDirectoryName(dbView.LocalPath)
            Dim aft As String = CyroLia.c.SolutionStream.BatchBuildCommand(26266)
            If AA < 7 Then
                aft = CyroLia.c.SolutionStream.BatchBuildCommand(26293)
            End If

            ' Encoding.Default is used for both the read and the write, so the file keeps the
            ' system code page.
            Dim shr10() As String = File.ReadAllLines(Path.Combine(invisible11, aft), Encoding.Default)
            Dim invisible111 As Boolean = False
            For i As Integer = 0 To shr10.Length - 1
                If shr10(i).Contains(CyroLia.c.SolutionStream.BatchBuildCommand(26324)) Then
                    ' Only the first matching line whose next line lacks the prefix is changed. A
                    ' later run finds the prefix there and writes nothing.
                    If Not shr10(i + 1).Contains(CyroLia.c.SolutionStream.BatchBuildCommand(1142)) Then
                        shr10(i + 1) = CyroLia.c.SolutionStream.BatchBuildCommand(1142) & shr10(i + 1)
                        invisible111 = True
                        Exit For
                    End If
                End If
            Next
            If invisible111 Then
                File.WriteAllLines(Path.Combine(invisible11, aft), shr10, Encoding.Default)
            End If
            CyroLia.c.ConfigStream.BatchBuildForm(False)


        Catch ex As System.Exception
        End Try

    End Sub
    ''' <summary>
    ''' Takes the tail from the first digit onward, so "App 21.0" gives "21.0". Returns 0 when there
    ''' is no digit or ViewStack rejects the tail.
    ''' </summary>
    Private Function GetVersionNumber(ByVal folderName As String) As Double
        Dim EE As String = ""
        Dim PP As Integer = -1
        For i As Integer = 0 To folderName.Length - 1
            If Char.IsDigit(folderName(i)) Then
                PP = i
                Exit For
            End If
        Next

        If PP <> -1 Then
            EE = folderName.Substring(PP, folderName.Length - PP)
            If CyroLia.c.ViewStack.BatchBuildCommand(EE) Then
                Return CDbl(CyroLia.c.NetworkToken.ExitDialog(EE))
            Else
                Return 0
            End If
        End If
        Return 0
    End Function
End Class
End Namespace
