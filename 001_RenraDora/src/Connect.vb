' The add-in module frmMegPlanParameter reads the classifier area from.

''' <summary>Another program's add-in module that frmMegPlanParameter reads the classifier area from.</summary>
Friend NotInheritable Class Connect
    Friend NotInheritable Class mainModul
        ''' <summary>The visible area of the current view: the readable twin (004 frmMegPlanParameter) takes FileHelper's view rectangle in the same branch.</summary>
        Friend Shared ReadOnly Property getClassifierArea As System.Windows.Rect
            Get
                Return DriveContext.ReduceProject()
            End Get
        End Property
    End Class
End Class
