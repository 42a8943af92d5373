' Reshapes a field-by-record string grid into a 14-field grid, picking and reordering selected
' fields, and passes it to the module's BatchBuildCommand. ChangeMethod first needs
' Connection.BatchBuildCommand() to return True; otherwise it builds nothing and shows a
' registration form instead. When element 17 of pathDisposed equals 1, column 1 of the output
' holds header texts and the records follow it. Runtime errors reach the caller with their
' original number, source and description.
#Region "Imports"

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Reflection
Imports Microsoft.Win32
Imports Ionic.Zip
#End Region

Namespace CyroLia.c
Partial Module DeploymentAttribute


    ''' <summary>
    ''' userData is indexed (field, record), so its second dimension counts records; pathDisposed
    ''' needs at least 18 elements because element 17 is read.
    ''' </summary>
    Public Sub ChangeMethod(ByVal userData As String(,), ByRef pathDisposed As Object())
        Dim calculateBoolean As Integer
        If Connection.BatchBuildCommand() Then
            Dim startIndex As Integer = 1
            Dim attachmentType As Long
            Dim connection As Long
            Dim errorCalculate(,) As String
            On Error GoTo ErrorLand
            attachmentType = UBound(userData, 2)
            connection = UBound(userData, 2)
            ' Dimensions are 0..14 by 0..connection+1, so each record gets a column from 1 upward
            ' while row 0 and column 0 stay empty; with three records (UBound 2), columns 1 to 3
            ' are filled.
            ReDim errorCalculate(14, connection + 1)

            If pathDisposed(17) = 1 Then
                ' The header needs one more column; ReDim without Preserve loses nothing here
                ' because nothing has been written yet, and calculateBoolean becomes 1 so the
                ' header occupies column 1.
                ReDim errorCalculate(14, connection + 2)
                calculateBoolean = 1
                errorCalculate(1, calculateBoolean) = SolutionStream.BatchBuildCommand(4446)
                errorCalculate(2, calculateBoolean) = SolutionStream.BatchBuildCommand(4459)
                errorCalculate(3, calculateBoolean) = SolutionStream.BatchBuildCommand(4490)
                errorCalculate(4, calculateBoolean) = SolutionStream.BatchBuildCommand(4519)
                errorCalculate(5, calculateBoolean) = SolutionStream.BatchBuildCommand(4542)
                errorCalculate(6, calculateBoolean) = SolutionStream.BatchBuildCommand(4557)
                errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(4574)
                errorCalculate(8, calculateBoolean) = SolutionStream.BatchBuildCommand(4593)
                errorCalculate(9, calculateBoolean) = SolutionStream.BatchBuildCommand(4604)
                errorCalculate(10, calculateBoolean) = SolutionStream.BatchBuildCommand(4615)
                errorCalculate(11, calculateBoolean) = SolutionStream.BatchBuildCommand(4632)
                errorCalculate(12, calculateBoolean) = SolutionStream.BatchBuildCommand(4657)
                errorCalculate(13, calculateBoolean) = SolutionStream.BatchBuildCommand(4680)
                errorCalculate(14, calculateBoolean) = SolutionStream.BatchBuildCommand(4709)
            End If

            ' calculateBoolean starts at 0, or at 1 after a header, so with three records and a
            ' header the records land in columns 2, 3 and 4.
            For index As Long = 0 To connection
                calculateBoolean = calculateBoolean + 1
                ' Output rows take source fields in a fixed, non-sequential order (2, 23, 4, 22,
                ' 6, 21); a source grid without field 23 raises an index error that ErrorLand
                ' passes on.
                errorCalculate(1, calculateBoolean) = userData(2, index)
                errorCalculate(2, calculateBoolean) = userData(23, index)
                errorCalculate(3, calculateBoolean) = userData(4, index)
                errorCalculate(4, calculateBoolean) = userData(22, index)
                errorCalculate(5, calculateBoolean) = userData(6, index)
                errorCalculate(6, calculateBoolean) = userData(21, index)

                ' Field 11 holds a code: 1 to 8 each map to a fixed text from
                ' SolutionStream.BatchBuildCommand, while 0 and any other value leave row 7 empty.
                Select Case userData(11, index)
                    Case 0
                        errorCalculate(7, calculateBoolean) = ""
                    Case 1
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(4736)
                    Case 2
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(4773)
                    Case 3
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(4838)
                    Case 4
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(5240)
                    Case 5
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(5317)
                    Case 6
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(5344)
                    Case 7
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(5371)
                    Case 8
                        errorCalculate(7, calculateBoolean) = SolutionStream.BatchBuildCommand(5384)
                    Case Else
                        errorCalculate(7, calculateBoolean) = ""
                End Select

                errorCalculate(8, calculateBoolean) = userData(12, index)
                errorCalculate(9, calculateBoolean) = userData(13, index)
                errorCalculate(10, calculateBoolean) = userData(14, index)
                errorCalculate(11, calculateBoolean) = userData(15, index)
                errorCalculate(12, calculateBoolean) = userData(16, index)
                errorCalculate(13, calculateBoolean) = userData(5, index)
                errorCalculate(14, calculateBoolean) = userData(19, index)
            Next index

            ' Receives the last record index rather than the column count, together with the
            ' filled grid.
            Call BatchBuildCommand(connection, errorCalculate)
            ' Exit Sub keeps a successful run from falling into the error handler.
            Exit Sub
ErrorLand:
            ' Re-raising hands the original error details to the caller instead of swallowing
            ' them.
            Err.Raise(Err.Number, Err.Source, Err.Description)
        Else
            ' When the check fails no grid is built; the form is shown modally and the sub returns
            ' once it closes.
            Dim callDebug As DaldaTor.frmRegistration = New DaldaTor.frmRegistration()
            Dim dirSystem As DialogResult = callDebug.ShowDialog()
        End If
    End Sub

End Module
End Namespace
