''' <summary>
''' Rescales Times from the range aOldMax to the range aNewMax when AssemblySet.eo is set; otherwise
''' it shows a ConditionContext dialog and returns a fixed value.
''' </summary>
Public Class SymbolCollection

    Private key As Integer

    Public Function NavigateCondition(ByVal Times As Long, ByVal aOldMax As Long, ByVal aNewMax As Long) As Long

        ' The call's result is discarded, but eo is checked again afterwards, so this call can
        ' change which branch runs.
        If Not AssemblySet.eo Then
            Dim bGood As Boolean = ClientEventArgs.NavigateCondition()
        End If

        If AssemblySet.eo Then

            Dim Ratio, newVal As Double

            ' For Times 50, aOldMax 200 and aNewMax 100, Ratio is 0.5 and newVal is 25, below the
            ' maximum. Results at or above aNewMax are clamped to it, and 0/0 gives NaN, which
            ' also returns aNewMax.
            Ratio = aNewMax / aOldMax
            newVal = Times * Ratio

            If newVal < aNewMax Then
                Return CLng(ActivityContext.NavigateCondition(newVal))
            Else
                Return aNewMax
            End If
        Else
            Dim dlg As System.Windows.Forms.DialogResult

            dlg = LineFactory.NavigateCondition(New ConditionContext())

            Return ConditionFactory.NavigateCondition(400)

        End If

    End Function


End Class
