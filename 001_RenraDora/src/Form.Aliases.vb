' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class Form
    Friend Property iw As Double
        Get
            Return option_text_size
        End Get
        Set(ByVal value As Double)
            option_text_size = value
        End Set
    End Property

    Friend Property ix As Boolean
        Get
            Return option_line_width
        End Get
        Set(ByVal value As Boolean)
            option_line_width = value
        End Set
    End Property

    Friend Property iy As StubTable
        Get
            Return existingstring
        End Get
        Set(ByVal value As StubTable)
            existingstring = value
        End Set
    End Property

    Friend Property iz As List(Of AssemblyScope)
        Get
            Return rowprties
        End Get
        Set(ByVal value As List(Of AssemblyScope))
            rowprties = value
        End Set
    End Property

    Friend Property ja As ObjectId
        Get
            Return lyrId
        End Get
        Set(ByVal value As ObjectId)
            lyrId = value
        End Set
    End Property

    Friend Property jb As List(Of Integer)
        Get
            Return rButtonsIdxs
        End Get
        Set(ByVal value As List(Of Integer))
            rButtonsIdxs = value
        End Set
    End Property

    Friend Property jc As Boolean
        Get
            Return flg_chg_const_col_try
        End Get
        Set(ByVal value As Boolean)
            flg_chg_const_col_try = value
        End Set
    End Property

End Class
