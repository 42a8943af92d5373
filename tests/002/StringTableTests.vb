Imports Xunit

''' <summary>002's string table, which 004's SolutionStream hands on to: the build holds no resource,
''' so the reader stops in its shared constructor, as its code says.</summary>
Public Class StringTableTests
    <Fact>
    Public Sub ReaderStopsForWantOfItsResource()
        Dim ex = Assert.Throws(Of TypeInitializationException)(Function() RenraDor.b.DeviceSite.ConnectResourceString(5611))
        Assert.Equal(GetType(RenraDor.b.DeviceSite).FullName, ex.TypeName)
        Assert.Empty(GetType(RenraDor.b.DeviceSite).Assembly.GetManifestResourceNames())
    End Sub
End Class
