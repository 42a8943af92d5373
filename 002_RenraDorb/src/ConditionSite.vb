' ConditionSite's read of a radio button's state, by which FormContext reads LineInfo's XData options.

Partial Friend Class ConditionSite
    Friend Shared Function NavigateReference(ByVal box As System.Windows.Forms.RadioButton) As Boolean
        Return box.Checked
    End Function
End Class
