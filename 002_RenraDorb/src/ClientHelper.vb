''' <summary>
''' A form for choosing which stored parameters to delete, and for deleting them when Save is
''' pressed. CheckBox11 switches between two modes, and its handler disables or enables the four
''' group boxes that hold the individual checkboxes. In whole-set mode the Save handler deletes the
''' names at AddinManager.ParamNames indices 0 to 12, with both flags True. In selective mode it
''' walks indices 0 to 10, where each index is tied to a pair of checkboxes: the first box triggers
''' a (True, False) call and the second a (False, True) call. Both modes begin with
''' DatabaseStack.Prepare and end with AddinManager.Refresh, after which the form closes.
''' </summary>
Public Class ClientHelper

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' Обработка кнопки Отмена
    Private Sub Cancel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel only closes the form, so no DeleteParameter, Refresh or Prepare call is made on
        ' this path.
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler is bound to CheckBox11, not CheckBox1. Disabling the group boxes does not clear
    ''' the checkboxes inside them, but the Save handler tests CheckBox11 first, so those boxes are
    ''' ignored while it is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' When CheckBox11 is unchecked, the four group boxes are enabled so that individual
        ' selections can be edited again.
        If Not CheckBox11.Checked Then
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True
            GroupBox4.Enabled = True
        Else
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        End If
    End Sub

    ' Обработка кнопки Сохранить
    Private Sub Save_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Prepare runs before any deletion in both branches, even when no checkbox is ticked.
        Dim prepared As Boolean = DatabaseStack.Prepare()
        Dim paramName As String
        ' In whole-set mode every index from 0 to 12 is processed whatever the individual
        ' checkboxes say.
        If CheckBox11.Checked Then
            ' CStr turns the stored entry into a string, and an empty name skips that slot only.
            ' For example, if ParamNames(3) is empty, indices 4 to 12 are still deleted.
            paramName = CStr(AddinManager.ParamNames(0))
            If paramName <> "" Then
                ' Both flags are True here in a single call, whereas the selective branch splits
                ' them into two separate calls.
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(1))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            ' DirectoryInvoker.Refresh sits between the deletions for indices 1 and 2. In the
            ' selective branch it runs only after the (True, False) deletion for index 2.
            Dim refreshed As Boolean = DirectoryInvoker.Refresh()
            paramName = CStr(AddinManager.ParamNames(2))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(3))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(4))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(5))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(6))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(7))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(8))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(9))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(10))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            ' Indices 11 and 12 are reached only in this branch, because the selective branch
            ' stops at index 10.
            paramName = CStr(AddinManager.ParamNames(11))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            paramName = CStr(AddinManager.ParamNames(12))
            If paramName <> "" Then
                Dim result As Object = WindowFactory.DeleteParameter(paramName, True, True)
            End If
            ' A message with an empty string is shown only after whole-set deletion; the selective
            ' branch shows none.
            BuilderContext.ShowMessage("")
        Else
            ' The outer test means the name is read only when at least one box of the pair is
            ' ticked. If both boxes are ticked, two calls are made in order: DeleteParameter(name,
            ' True, False), then DeleteParameter(name, False, True).
            If ChkDelNewZUElement.Checked Or ChkDelNewZU.Checked Then
                paramName = CStr(AddinManager.ParamNames(0))
                If paramName <> "" Then
                    If ChkDelNewZUElement.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If ChkDelNewZU.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            ' Index 1 follows the same pair pattern: chkDelCHZUElement gives the first-flag call
            ' and chkDelCHZUGrp the second-flag call.
            If chkDelCHZUElement.Checked Or chkDelCHZUGrp.Checked Then
                paramName = CStr(AddinManager.ParamNames(1))
                If paramName <> "" Then
                    If chkDelCHZUElement.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If chkDelCHZUGrp.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            ' Index 2 is the only pair that also refreshes through DirectoryInvoker.
            If CheckBox1.Checked Or CheckBox2.Checked Then
                paramName = CStr(AddinManager.ParamNames(2))
                If paramName <> "" Then
                    If CheckBox1.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                        ' This refresh runs only when CheckBox1 is ticked. It comes after
                        ' CheckBox1's deletion and before CheckBox2's, so ticking only CheckBox2
                        ' deletes without this refresh.
                        Dim refreshed As Boolean = DirectoryInvoker.Refresh()
                    End If
                    If CheckBox2.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            ' Indices 3 to 9 repeat the pair pattern; the checkbox names do not follow the index
            ' order, so each pair must be matched to its index by reading the code.
            If OZParcObj.Checked Or OZParcGrp.Checked Then
                paramName = CStr(AddinManager.ParamNames(3))
                If paramName <> "" Then
                    If OZParcObj.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If OZParcGrp.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If chkElemKd.Checked Or ChkGroupKD.Checked Then
                paramName = CStr(AddinManager.ParamNames(4))
                If paramName <> "" Then
                    If chkElemKd.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If ChkGroupKD.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If OKSParcObj.Checked Or OKSParcGrp.Checked Then
                paramName = CStr(AddinManager.ParamNames(5))
                If paramName <> "" Then
                    If OKSParcObj.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If OKSParcGrp.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If CheckBox3.Checked Or CheckBox4.Checked Then
                paramName = CStr(AddinManager.ParamNames(6))
                If paramName <> "" Then
                    If CheckBox3.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If CheckBox4.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If CheckBox9.Checked Or CheckBox10.Checked Then
                paramName = CStr(AddinManager.ParamNames(7))
                If paramName <> "" Then
                    If CheckBox9.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If CheckBox10.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If CheckBox12.Checked Or CheckBox13.Checked Then
                paramName = CStr(AddinManager.ParamNames(8))
                If paramName <> "" Then
                    If CheckBox12.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If CheckBox13.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            If CheckBox14.Checked Or CheckBox15.Checked Then
                paramName = CStr(AddinManager.ParamNames(9))
                If paramName <> "" Then
                    If CheckBox14.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If CheckBox15.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
            ' Index 10 is the last slot the selective branch handles.
            If chkNewSmegZUElement.Checked Or chkNewSmegZUGroup.Checked Then
                paramName = CStr(AddinManager.ParamNames(10))
                If paramName <> "" Then
                    If chkNewSmegZUElement.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, True, False)
                    End If
                    If chkNewSmegZUGroup.Checked Then
                        Dim result As Object = WindowFactory.DeleteParameter(paramName, False, True)
                    End If
                End If
            End If
        End If
        ' AddinManager.Refresh runs in both branches, including when no checkbox was ticked and no
        ' deletion was made. It comes before Close, so the refresh is done while the form is still
        ' open.
        AddinManager.Refresh()
        Me.Close()
    End Sub
End Class
