' Each of three grids on this form is filled from a list and read back. A fill method clears its
' grid and writes a row per item, and the matching reader collects the non-blank text cells.
' AllocateConfig uses the QuoteOptions list overload and adn, HideTemplate uses the two
' RemoveAddin overloads, and ProcessDialog uses the object-list QuoteOptions overload and ado. The
' file also holds a key filter and a checkbox-driven visibility switch.
Option Compare Text

Imports System.Runtime.InteropServices

Partial Public Class AssemblyContext
    Inherits System.Windows.Forms.Form

    Private Sub QuoteOptions(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Setting Handled to True swallows the key, so letters, periods, spaces and the digit 0
        ' are blocked and every other key reaches the control.
        e.Handled = False
        If Char.IsLetter(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = " "c Or e.KeyChar = "0" Then
            e.Handled = True
        End If
    End Sub

    Friend Sub ChangePath(ByVal sender As Object, ByVal e As EventArgs)
        ' Exactly one of the two controls is visible at a time, chosen by the checkbox state.
        ReplaceVector.Visible = FindActivator.Checked
        DisableQueue.Visible = FindActivator.Checked = False
    End Sub

    Public Sub QuoteOptions(ByVal items As List(Of String))
        AllocateConfig.Rows.Clear()
        For Each item As String In items
            Dim index As Integer = AllocateConfig.Rows.Add()
            Dim row As DataGridViewRow = AllocateConfig.Rows(AllocateConfig.Rows.Count - 1)
            ' Column 0 gets Rows.Count after the add, so if the grid holds only these rows the
            ' third item is numbered 3.
            row.Cells(0).Value = AllocateConfig.Rows.Count.ToString()
            row.Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            row.Cells(2).Value = ""
            row.Cells(1).Value = item
            ' The current cell moves on each pass, so the last item's text cell ends up current.
            AllocateConfig.CurrentCell = row.Cells(1)
        Next
    End Sub

    Public Function adn() As List(Of String)
        Dim result As New List(Of String)
        For Each row As DataGridViewRow In AllocateConfig.Rows
            Dim text As String = CStr(row.Cells(1).Value)
            ' Trim turns a Nothing cell value into an empty string, so empty, Nothing and
            ' all-blank cells are skipped while list order is kept.
            If Trim(text) <> "" Then
                result.Add(text)
            End If
        Next
        Return result
    End Function

    Public Sub RemoveAddin(ByVal items As List(Of String))
        HideTemplate.Rows.Clear()
        For Each item As String In items
            Dim index As Integer = HideTemplate.Rows.Add()
            Dim row As DataGridViewRow = HideTemplate.Rows(HideTemplate.Rows.Count - 1)
            row.Cells(0).Value = HideTemplate.Rows.Count.ToString()
            row.Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            row.Cells(1).Value = item
            HideTemplate.CurrentCell = row.Cells(1)
        Next
    End Sub

    Public Function RemoveAddin() As List(Of String)
        Dim result As New List(Of String)
        For Each row As DataGridViewRow In HideTemplate.Rows
            Dim text As String = CStr(row.Cells(1).Value)
            If Trim(text) <> "" Then
                result.Add(text)
            End If
        Next
        Return result
    End Function

    Public Sub QuoteOptions(ByVal items As List(Of Object))
        ProcessDialog.Rows.Clear()
        For Each item As Object In items
            ' CStr throws if an item cannot be converted to a string.
            Dim text As String = CStr(item)
            Dim index As Integer = ProcessDialog.Rows.Add()
            Dim row As DataGridViewRow = ProcessDialog.Rows(ProcessDialog.Rows.Count - 1)
            row.Cells(0).Value = ProcessDialog.Rows.Count.ToString()
            row.Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            row.Cells(1).Value = text
            ProcessDialog.CurrentCell = row.Cells(1)
        Next
    End Sub

    Public Function ado() As List(Of Object)
        Dim result As New List(Of Object)
        For Each row As DataGridViewRow In ProcessDialog.Rows
            Dim text As String = CStr(row.Cells(1).Value)
            If Trim(text) <> "" Then
                ' Values come back as strings boxed in Object, whatever type the items had when
                ' they were loaded.
                result.Add(text)
            End If
        Next
        Return result
    End Function

End Class
