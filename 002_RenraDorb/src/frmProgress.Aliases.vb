' The progress window's members under the names DiskFactory reads them by.

Partial Public Class frmProgress
    Public Property vf As Boolean
        Get
            Return active
        End Get
        Set(ByVal value As Boolean)
            active = value
        End Set
    End Property

    Public Function ReduceSelection() As System.Windows.Forms.ProgressBar
        Return ProgressBar1
    End Function
End Class
