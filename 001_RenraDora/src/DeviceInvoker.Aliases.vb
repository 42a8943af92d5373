' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class DeviceInvoker
    Friend Property wl As List(Of ObjectId)
        Get
            Return myIntsNumbers
        End Get
        Set(ByVal value As List(Of ObjectId))
            myIntsNumbers = value
        End Set
    End Property

    Friend Property wm As Boolean
        Get
            Return myBool
        End Get
        Set(ByVal value As Boolean)
            myBool = value
        End Set
    End Property

    Friend Property wn As Boolean
        Get
            Return idx
        End Get
        Set(ByVal value As Boolean)
            idx = value
        End Set
    End Property

    Friend Property wo As Boolean
        Get
            Return idxa
        End Get
        Set(ByVal value As Boolean)
            idxa = value
        End Set
    End Property

    Friend Property wp As String
        Get
            Return myString
        End Get
        Set(ByVal value As String)
            myString = value
        End Set
    End Property

    Friend Property wq As Integer
        Get
            Return myint
        End Get
        Set(ByVal value As Integer)
            myint = value
        End Set
    End Property

End Class
