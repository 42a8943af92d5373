' The constant tables of 001 and the unpacker they load through.
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports Xunit

Namespace Part001
    Public Class Tables
        Private Shared ReadOnly Plugin As Assembly = GetType(RenraDor.a.ProjectCollection).Assembly

        Private Shared Function Member(typeName As String, name As String, ParamArray types As Type()) As MethodInfo
            Return Plugin.GetType("RenraDor.a." & typeName, True).GetMethod(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, types, Nothing)
        End Function

        ''' <summary>The build holds no table resource: the first read fails in the reader's type initializer.</summary>
        <Theory>
        <InlineData("DriveQueue", "ReduceProject")>
        <InlineData("OutlineProvider", "ReduceProject")>
        <InlineData("PackageScope", "FreeView")>
        <InlineData("NodeEventArgs", "FreeView")>
        Public Sub ReaderFailsForWantOfItsResource(typeName As String, name As String)
            Dim read = Member(typeName, name, GetType(Integer))
            Dim ex = Assert.Throws(Of TargetInvocationException)(Function() read.Invoke(Nothing, New Object() {0}))
            Assert.IsType(Of TypeInitializationException)(ex.InnerException)
            Assert.Null(Plugin.GetManifestResourceStream(typeName))
        End Sub

        Private Shared Function Unpack(data As Byte()) As Byte()
            Dim reader = Member("PcitureProvider", "ReduceProject", GetType(SByte), GetType(Stream))
            Return CType(reader.Invoke(Nothing, New Object() {CSByte(0), New MemoryStream(data)}), Byte())
        End Function

        ''' <summary>A header whose inverted flags ask for neither decryption nor inflation: the rest of the stream comes back as it is.</summary>
        <Fact>
        Public Sub UnpackerHandsBackAPlainPayload()
            Dim data = New Byte() {&HFF, 0, 0, 10, 20, 30}
            Assert.Equal(New Byte() {10, 20, 30}, Unpack(data))
        End Sub

        ''' <summary>Flag 8 (after inversion) inflates the deflated rest of the stream.</summary>
        <Fact>
        Public Sub UnpackerInflatesADeflatedPayload()
            Dim payload = New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9}
            Dim packed As New MemoryStream()
            packed.Write(New Byte() {&HF7, 0, 0}, 0, 3)
            Using z As New DeflateStream(packed, CompressionMode.Compress, True)
                z.Write(payload, 0, payload.Length)
            End Using
            Assert.Equal(payload, Unpack(packed.ToArray()))
        End Sub
    End Class
End Namespace
