' Exports beam records from a two-dimensional string array to an Excel worksheet through
' late-bound COM automation, or shows a registration form when the gate check fails. ExitDialog
' attaches to a running Excel or starts one, renames the first sheet to Data, optionally writes a
' 14-column header, then writes one row per record. Records are indexed along the array's second
' dimension and fields along its first. Several members are reached through CallByName, using
' names returned by SolutionStream.BatchBuildCommand. Every path through the export, successful or
' failing, ends at one label that reports any error and drops the references.
Imports System.Reflection
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace CyroLia.c
Partial Module DeploymentAttribute

    'Create Dump
    Public Sub ExitDialog(ByVal userData(,) As String, ByRef pathDisposed() As Object)
        ' Only a True result runs the export; any other result opens the registration form
        ' instead.
        If Connection.BatchBuildCommand() = True Then

            Dim hostApp As Object = Nothing
            Dim compApp As Object
            Dim sheetNo As Integer = 1

            On Error GoTo ErrorHandler

            On Error Resume Next

            Err.Clear()
            ' GetObject with no path attaches to a running Excel; if none is running, Err.Number
            ' is set and a new instance is created.
            hostApp = GetObject(, "Excel.Application")
            If Err.Number > 0 Then
                hostApp = CreateObject("Excel.Application")
            End If
            On Error GoTo ErrorHandler

            With hostApp
                .Visible = True
                .WindowState = 1
                CallByName(CallByName(hostApp, SolutionStream.BatchBuildCommand(3218), CallType.Get), SolutionStream.BatchBuildCommand(3237), CallType.Method)
                ' Alerts stay off while the sheet is written and are switched back on after the
                ' final call or in the error branch.
                .DisplayAlerts = False
            End With

            compApp = hostApp.Sheets(1)

            compApp.Name = "Data"
            CallByName(compApp, SolutionStream.BatchBuildCommand(3304), CallType.Let, True)

            Dim intCount As Integer
            Dim intCount_Access As Long

            Dim rowCount As Long = UBound(userData, 2)

            CallByName(CallByName(compApp, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(3430)), SolutionStream.BatchBuildCommand(3365), CallType.Let, SolutionStream.BatchBuildCommand(3390))

            ' The loop runs from 0 to this bound inclusive, so an upper bound of 4 gives five
            ' records.
            Dim uBoundRow As Long = UBound(userData, 2)

            With compApp
                ' With the flag equal to 1, row 1 holds the header and data starts at row 2;
                ' otherwise intCount keeps its default 0 and the first record lands on row 1.
                If pathDisposed(17) = 1 Then

                    intCount = 1
                    .Cells(intCount, 1).Value = "Order No"
                    .Cells(intCount, 2).Value = "Name of design"
                    .Cells(intCount, 3).Value = "Type"
                    .Cells(intCount, 4).Value = "Beam posn"
                    .Cells(intCount, 5).Value = "Column tag No"
                    .Cells(intCount, 6).Value = "H"
                    .Cells(intCount, 7).Value = "b"
                    .Cells(intCount, 8).Value = "bf"
                    .Cells(intCount, 9).Value = "tf"
                    .Cells(intCount, 10).Value = "tw"
                    .Cells(intCount, 11).Value = "r"
                    .Cells(intCount, 12).Value = "fyw"
                    .Cells(intCount, 13).Value = "metal grade"
                    .Cells(intCount, 14).Value = "metal group"

                End If


                For intCount_Access = 0 To uBoundRow
                    intCount = intCount + 1

                    ' Columns 1 to 6 take fields 2, 23, 4, 22, 6 and 21, in that order.
                    .Cells(intCount, 1).Value = userData(2, intCount_Access)
                    .Cells(intCount, 2).Value = userData(23, intCount_Access)
                    .Cells(intCount, 3).Value = userData(4, intCount_Access)
                    .Cells(intCount, 4).Value = userData(22, intCount_Access)
                    .Cells(intCount, 5).Value = userData(6, intCount_Access)
                    .Cells(intCount, 6).Value = userData(21, intCount_Access)

                    ' The field is compared with Integer cases, so "3" writes S275; 0 and
                    ' unmatched codes leave the cell empty, and a non-numeric value raises a
                    ' conversion error handled at ErrorHandler.
                    Select Case userData(11, intCount_Access)
                        Case 0
                            .Cells(intCount, 7).Value = ""

                        Case 1
                            .Cells(intCount, 7).Value = "S235"

                        Case 2
                            .Cells(intCount, 7).Value = "S255"

                        Case 3
                            .Cells(intCount, 7).Value = "S275"

                        Case 4
                            .Cells(intCount, 7).Value = "S345"

                        Case 5
                            .Cells(intCount, 7).Value = "S355"

                        Case 6
                            .Cells(intCount, 7).Value = "S385"

                        Case 7
                            .Cells(intCount, 7).Value = "S385C"

                        Case 8
                            .Cells(intCount, 7).Value = "S385E"

                        Case Else
                            .Cells(intCount, 7).Value = ""

                    End Select

                    ' Columns 8 to 14 take fields 12 to 16, then 5, then 19.
                    .Cells(intCount, 8).Value = userData(12, intCount_Access)
                    .Cells(intCount, 9).Value = userData(13, intCount_Access)
                    .Cells(intCount, 10).Value = userData(14, intCount_Access)
                    .Cells(intCount, 11).Value = userData(15, intCount_Access)
                    .Cells(intCount, 12).Value = userData(16, intCount_Access)
                    .Cells(intCount, 13).Value = userData(5, intCount_Access)
                    .Cells(intCount, 14).Value = userData(19, intCount_Access)

                Next
            End With

            ' This lookup-named call runs only after every row has been written.
            CallByName(CallByName(compApp, SolutionStream.BatchBuildCommand(3343), CallType.Get, SolutionStream.BatchBuildCommand(5444)), SolutionStream.BatchBuildCommand(3415), CallType.Method)
            hostApp.DisplayAlerts = True

            'Release
ErrorHandler:
            ' A successful run also falls through to this label, with Err.Number 0, so no message
            ' appears then; if Excel could not be reached, a fixed message replaces
            ' Err.Description.
            If hostApp Is Nothing Then
                MsgBox(SolutionStream.BatchBuildCommand(5451), MsgBoxStyle.Critical, SolutionStream.BatchBuildCommand(3723))
            ElseIf Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical, SolutionStream.BatchBuildCommand(3723))
                hostApp.DisplayAlerts = True
            End If

            ' No Quit is called, so the visible Excel window stays open for the user.
            hostApp = Nothing
            compApp = Nothing
        Else 'Registration

            Dim frmSet As New DaldaTor.frmRegistration
            ' The form is shown modally, and the routine then ends without exporting.
            Dim msg As DialogResult = frmSet.ShowDialog
            Exit Sub
        End If

    End Sub

End Module
End Namespace
