' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.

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
