' frmSelectContourAreaUpdate's members under the names the files call them by.
Imports Teigha.DatabaseServices

Partial Class frmSelectContourAreaUpdate
    ''' <summary>The area box PathSerializer reads the target area from.</summary>
    Friend Function NavigateReference() As System.Windows.Forms.TextBox
        Return txtXmlArea
    End Function

    Friend ReadOnly Property ix As Double
        Get
            Return rotationAngle
        End Get
    End Property

    Friend ReadOnly Property iy As Boolean
        Get
            Return useAngle
        End Get
    End Property

    Friend ReadOnly Property iz As OutlineSettings
        Get
            Return outline
        End Get
    End Property

    Friend ReadOnly Property jc As List(Of Integer)
        Get
            Return segmentIndices
        End Get
    End Property

    Friend ReadOnly Property jd As Boolean
        Get
            Return isSplit
        End Get
    End Property
End Class
