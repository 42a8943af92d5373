' Rules of 003_CyroLiaa's parcel dialog (frmSelObjProperty) that need no table: the number list each category offers.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Imports Xunit

Namespace Part003
    Public Class ParcelDialog
        Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

        ' A dialog with its seven categories listed and the given numbers and names set, as its Load leaves them.
        Private Shared Function MakeDialog(numbers As List(Of Object), names As List(Of Object)) As CyroLia.a.frmSelObjProperty
            Dim file = Path.Combine(AppContext.BaseDirectory, "dialog003.txt")
            System.IO.File.WriteAllText(file, "")
            Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.Open(file)
            Dim dialog As New CyroLia.a.frmSelObjProperty()
            GetType(CyroLia.a.frmSelObjProperty).GetField("Hunting", Hidden).SetValue(dialog, numbers)
            GetType(CyroLia.a.frmSelObjProperty).GetField("Keys", Hidden).SetValue(dialog, names)
            For i = 1 To 7
                Combo(dialog, "TypeParcel").Items.Add("")
            Next
            Return dialog
        End Function

        Private Shared Function Combo(dialog As CyroLia.a.frmSelObjProperty, name As String) As ComboBox
            Return CType(GetType(CyroLia.a.frmSelObjProperty).GetProperty(name, Hidden).GetValue(dialog), ComboBox)
        End Function

        Private Shared Function Entries(dialog As CyroLia.a.frmSelObjProperty) As String()
            Return Combo(dialog, "cboNumbers").Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
        End Function

        <Fact>
        Public Sub TheFirstCategoryListsTheWholeEntryThenNumbersThenNames()
            Using dialog = MakeDialog(New List(Of Object) From {1L, 2L}, New List(Of Object) From {"A"})
                Combo(dialog, "TypeParcel").SelectedIndex = 0
                Assert.Equal({"", "1", "2", "A"}, Entries(dialog))
                Assert.Equal(0, Combo(dialog, "cboNumbers").SelectedIndex)
            End Using
        End Sub

        <Fact>
        Public Sub TheThirdCategoryListsOnlyTheWholeEntryEvenWithNumbers()
            Using dialog = MakeDialog(New List(Of Object), New List(Of Object))
                GetType(CyroLia.a.frmSelObjProperty).GetField("reasonSet", Hidden).SetValue(dialog, New List(Of Object) From {5L})
                Combo(dialog, "TypeParcel").SelectedIndex = 2
                Assert.Equal({""}, Entries(dialog))
                Combo(dialog, "TypeParcel").SelectedIndex = 0
                Assert.Equal({""}, Entries(dialog))
            End Using
        End Sub
    End Class
End Namespace
