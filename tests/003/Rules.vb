' Rules of 003_CyroLiaa's code that needs no table: the constant readers without their resource, the unpacker, and the
' plan parameter dialog's area choice.
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports Xunit

Namespace Part003
    Public Class Rules
        Private Shared ReadOnly Plugin As Assembly = GetType(CyroLia.a.AspectTable).Assembly

        Private Shared Function Unpack(data As Byte()) As Byte()
            Dim unpacker = Plugin.GetType("CyroLia.a.AssistantProvider", True)
            Dim m = unpacker.GetMethod("ReduceProject", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(SByte), GetType(Stream)}, Nothing)
            Return CType(m.Invoke(Nothing, {CSByte(0), New MemoryStream(data)}), Byte())
        End Function

        <Theory>
        <InlineData("CyroLia.a.SolutionSite")>
        <InlineData("CyroLia.a.VectorDesigner")>
        Public Sub ReaderFailsForWantOfItsResource(reader As String)
            Dim t = Plugin.GetType(reader, True)
            Assert.DoesNotContain(t.Name, Plugin.GetManifestResourceNames())
            Dim m = t.GetMethod("ReduceProject", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            Dim ex = Assert.Throws(Of TargetInvocationException)(Function() m.Invoke(Nothing, {0}))
            Dim init = Assert.IsType(Of TypeInitializationException)(ex.InnerException)
            Assert.Equal(reader, init.TypeName)
            Assert.IsType(Of NullReferenceException)(init.InnerException)
        End Sub

        <Fact>
        Public Sub UnpackerWithNoFlagReturnsTheBytesAfterTheHeader()
            ' &HFF inverts to a flag word with neither &H2 (decrypt) nor &H8 (inflate); two header values follow.
            Assert.Equal(New Byte() {10, 20, 30}, Unpack(New Byte() {&HFF, 1, 2, 10, 20, 30}))
        End Sub

        <Fact>
        Public Sub UnpackerWithTheInflateFlagInflatesTheRest()
            Dim payload = Enumerable.Range(0, 2500).Select(Function(i) CByte(i Mod 7)).ToArray()
            Dim packed As New MemoryStream()
            packed.Write(New Byte() {&HF7, 0, 0}, 0, 3)
            Using deflate As New DeflateStream(packed, CompressionMode.Compress, True)
                deflate.Write(payload, 0, payload.Length)
            End Using
            Assert.Equal(payload, Unpack(packed.ToArray()))
        End Sub

        <Fact>
        Public Sub PlanDialogShowsThePickButtonForTheAreasToPick()
            Using dialog As New CyroLia.a.frmMegPlanParameter()
                dialog.Show()
                Dim combo = Control(Of System.Windows.Forms.ComboBox)(dialog, "cmbRegion")
                Dim pick = Control(Of System.Windows.Forms.Button)(dialog, "btnRegion")
                Assert.False(pick.Visible)
                combo.SelectedIndex = 1
                Assert.True(pick.Visible)
                combo.SelectedIndex = 2
                Assert.True(pick.Visible)
            End Using
        End Sub

        <Fact>
        Public Sub PlanDialogLetsTheAreaBeChosenOnceAllIsUnticked()
            Using dialog As New CyroLia.a.frmMegPlanParameter()
                dialog.Show()
                Dim all = Control(Of System.Windows.Forms.CheckBox)(dialog, "chkRegionAll")
                all.Checked = True
                all.Checked = False
                Assert.True(Control(Of System.Windows.Forms.ComboBox)(dialog, "cmbRegion").Enabled)
                Assert.True(Control(Of System.Windows.Forms.Button)(dialog, "btnRegion").Enabled)
            End Using
        End Sub
    End Class
End Namespace
