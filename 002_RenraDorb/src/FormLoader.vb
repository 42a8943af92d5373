Imports Microsoft.VisualBasic
Public Class FormLoader
    Public data As Object
    Public dir As String = ""
    Public fileName As String = ""
    ''' <summary>
    ''' Each new instance reads offset 372 of the constants table, which triggers DirectorySet's
    ''' shared constructor on first use.
    ''' </summary>
    Public number As Integer = DirectorySet.getIntItem(372)
    Public extend As String = ""
    Public id As String = ""
End Class
