' Stand-in for the CAD host's editor (the real host API is not to be had): messages go to
' standard output, each prompt's answer is read from standard input.
Imports System.IO
#If ACAD Then
Namespace Autodesk.AutoCAD.EditorInput
#Else
Namespace HostMgd.EditorInput
#End If
    Public Class Editor
        Friend ReadOnly Input As TextReader
        Friend ReadOnly Output As TextWriter
        Friend Sub New(input As TextReader, output As TextWriter)
            Me.Input = input
            Me.Output = output
        End Sub
        Public Sub WriteMessage(message As String, ParamArray parameter As Object())
            Output.Write(If(parameter.Length = 0, message, String.Format(message, parameter)))
        End Sub
    End Class
End Namespace
