' The region names frmMegPlanParameter reads: each throws NotSupportedException naming itself.

''' <summary>The region names of another program's option window (frmMegPlanParameter); their texts are in no file of this part.</summary>
Friend Module Constants

    Friend ReadOnly Property constObjectsDimensions As String
        Get
            Throw New NotSupportedException("Constants.constObjectsDimensions: its text is in no file of this part")
        End Get
    End Property

    Friend ReadOnly Property constPlotDimensions As String
        Get
            Throw New NotSupportedException("Constants.constPlotDimensions: its text is in no file of this part")
        End Get
    End Property

    Friend ReadOnly Property constOtherDimensions As String
        Get
            Throw New NotSupportedException("Constants.constOtherDimensions: its text is in no file of this part")
        End Get
    End Property

End Module
