' Members that callers reach under the build's names while this version of the file declares them under readable ones: each hands the call on to its declaration.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Structure OptionsOptions
    Friend Property bc As Double
        Get
            Return firstNumber
        End Get
        Set(ByVal value As Double)
            firstNumber = value
        End Set
    End Property

    Friend Property bd As Double
        Get
            Return secondNumber
        End Get
        Set(ByVal value As Double)
            secondNumber = value
        End Set
    End Property

    Friend Property be As Object
        Get
            Return firstItem
        End Get
        Set(ByVal value As Object)
            firstItem = value
        End Set
    End Property

    Friend Property bf As Object
        Get
            Return secondItem
        End Get
        Set(ByVal value As Object)
            secondItem = value
        End Set
    End Property

    Friend Property bg As String
        Get
            Return labelText
        End Get
        Set(ByVal value As String)
            labelText = value
        End Set
    End Property

    Friend Property bh As Integer
        Get
            Return countValue
        End Get
        Set(ByVal value As Integer)
            countValue = value
        End Set
    End Property

    Friend Property bi As String
        Get
            Return firstText
        End Get
        Set(ByVal value As String)
            firstText = value
        End Set
    End Property

    Friend Property bj As String
        Get
            Return secondText
        End Get
        Set(ByVal value As String)
            secondText = value
        End Set
    End Property

End Structure
