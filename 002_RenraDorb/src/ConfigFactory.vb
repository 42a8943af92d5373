''' <summary>
''' Form class whose constructor runs InitializeComponent before reading Combo1. It derives three
''' values from Combo1's contents through lookups, then passes Combo1 and a looked-up value to
''' StreamAttribute. Clicking CommandButton2 hands the form and a flag to MenuItemInfo.
''' </summary>
Public Class ConfigFactory

#Region "Code z Designeru"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Dim Apotheme As Integer = DatabaseEditor.DeleteStub(MenuStack.DeleteStub(Combo1), EditorSerializer.DeleteStub(541))
        Dim ApothemeLabel As Integer = DatabaseEditor.DeleteStub(MenuStack.DeleteStub(Combo1), EditorSerializer.DeleteStub(598))
        Dim CenterAngleLabel As Integer = DatabaseEditor.DeleteStub(MenuStack.DeleteStub(Combo1), EditorSerializer.DeleteStub(605))
        StreamAttribute.DeleteStub(Combo1, BookmarkManager.DeleteStub(700))
    End Sub
#End Region

#Region "Vou vyplnit ..."
    Private Sub CommandButton2_Click(ByVal viewEnabled As System.Object, ByVal configManager As System.EventArgs) Handles CommandButton2.Click
        MenuItemInfo.DeleteStub(Me, BookmarkManager.DeleteStub(696) <> 0)
    End Sub
#End Region

End Class
