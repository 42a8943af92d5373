' The forms' controls and fields as their callers name them: the obfuscated names follow the forms' declaration order.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Structure ResourceService
    Public Property bc As Double
        Get
            Return FirstNumber
        End Get
        Set(ByVal value As Double)
            FirstNumber = value
        End Set
    End Property

    Public Property bd As Double
        Get
            Return SecondNumber
        End Get
        Set(ByVal value As Double)
            SecondNumber = value
        End Set
    End Property

    Public Property be As Object
        Get
            Return FirstItem
        End Get
        Set(ByVal value As Object)
            FirstItem = value
        End Set
    End Property

    Public Property bf As Object
        Get
            Return SecondItem
        End Get
        Set(ByVal value As Object)
            SecondItem = value
        End Set
    End Property

    Public Property bg As String
        Get
            Return Label
        End Get
        Set(ByVal value As String)
            Label = value
        End Set
    End Property

    Public Property bh As Integer
        Get
            Return Count
        End Get
        Set(ByVal value As Integer)
            Count = value
        End Set
    End Property

    Public Property bi As String
        Get
            Return FirstText
        End Get
        Set(ByVal value As String)
            FirstText = value
        End Set
    End Property

    Public Property bj As String
        Get
            Return SecondText
        End Get
        Set(ByVal value As String)
            SecondText = value
        End Set
    End Property

End Structure

''' <summary>
''' DockingPaneSite's controls that its obfuscated designer stops short of (it names the readable designer's first
''' 66 controls, in the same order and kinds); each is declared with the kind its use needs: two buttons and a grid
''' like Button5, Button6 and txtXmlPrevCadNum, three checked options like the readable designer's radio buttons.
''' Neither designer has layout code, so no command opens the form.
''' </summary>
Partial Class DockingPaneSite
    Friend WithEvents HideProcess As System.Windows.Forms.Button
    Friend WithEvents SortStream As System.Windows.Forms.Button
    Friend WithEvents GenerateControl As System.Windows.Forms.DataGridView
    Friend WithEvents RebuildIcon As System.Windows.Forms.RadioButton
    Friend WithEvents FreePlugin As System.Windows.Forms.RadioButton
    Friend WithEvents ExitFunction As System.Windows.Forms.RadioButton
End Class
