' 002_RenraDorb as the host program (the nanoCAD stand-in) loads it: the 29 commands it registers
' and where each one stops for want of the constants table.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Xunit

Namespace Part002
    Public Class HostCommands
        Private Shared ReadOnly Plugin As Assembly = GetType(RenraDor.b.DeviceSite).Assembly

        ''' <summary>The two dialog commands read their flags from the table first.</summary>
        Private Shared ReadOnly AtTable As String() = {"Rumb_reg", "Rumb_param"}

        ''' <summary>These call DatabaseStack.RegisterDocument first, whose module (the global one) reads the table as it starts.</summary>
        Private Shared ReadOnly AtRegister As String() = {"Rumb_digit", "Rumb_Xml_open", "Rumb_Csv_open", "Rumb_Insert_Point",
            "Rumb_Predobr", "Rumb_Reverse", "Rumb_TextToBlockRefAtrr", "Rumb_DeclarRefAtrr", "Rumb_DesistRefAtrr", "Rumb_RumbAbutOwn",
            "Rumb_RumbLotData", "Rumb_RumbDrwNumb", "Rumb_RumbDrwLotData", "Rumb_RumbOrderMap", "Rumb_RumbGridRect", "Rumb_Declar_digit"}

        ''' <summary>These go straight to the licence gate (RegistryQueue.IsValid, Directory's check), which reads the table as it starts.</summary>
        Private Shared ReadOnly AtLicence As String() = {"Rumb_clean_param", "Rumb_EncryptData", "Rumb_Create_Dwg_Table",
            "Rumb_Create_XML", "Rumb_Modify_Parcel", "Rumb_Split_Parcel", "РУМБРАЗДЕЛЗУ", "Rumb_tmp_2", "Rumb_Reshape_Parcel",
            "РУМБПЕРЕРАСПРЕДЕЛЕНИЕ"}

        Private Shared Function RunHost(commands As IEnumerable(Of String)) As String
            Dim output As New StringWriter()
            Dim drawing = Path.Combine(AppContext.BaseDirectory, "drawing002.txt")
            File.WriteAllText(drawing, "")
            Dim code = HostMgd.StandIn.HostRunner.Run(Plugin, drawing, New StringReader(String.Join(vbLf, commands) & vbLf & "QUIT" & vbLf), output)
            Assert.Equal(0, code)
            Return output.ToString()
        End Function

        ''' <summary>The failure line the host prints for each command, in order.</summary>
        Private Shared Function Failures(text As String) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)
            Dim lines = text.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Dim current As String = Nothing
            For Each l In lines
                If l.StartsWith("Command: ") Then
                    current = l.Substring("Command: ".Length).Trim()
                ElseIf l.Contains("Command failed:") AndAlso current IsNot Nothing Then
                    result(current) = l
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Every command reaches its target and stops where it first reads the constants table, which the
        ''' build does not hold: at the table itself, at the global module that RegisterDocument lives in,
        ''' or at the licence gate. Rumb_tmp runs without the gate, and its target is in no version of the
        ''' program.
        ''' </summary>
        <Fact>
        Public Sub EachCommandReachesItsTargetAndStopsAtTheTableReader()
            Dim text = RunHost(AtTable.Concat(AtRegister).Concat(AtLicence).Concat({"Rumb_tmp"}))
            Assert.DoesNotContain("Unknown command", text)
            Dim failed = Failures(text)
            Assert.Equal(29, failed.Count)
            For Each n In AtTable
                Assert.Contains("TypeInitializationException: The type initializer for 'RenraDor.b.DirectorySet'", failed(n))
            Next
            For Each n In AtRegister
                Assert.Contains("TypeInitializationException: The type initializer for 'RenraDor.b.AssemblySet'", failed(n))
            Next
            For Each n In AtLicence
                Assert.Contains("TypeInitializationException: The type initializer for 'RenraDor.b.Directory'", failed(n))
            Next
            Assert.Contains("NotSupportedException: Rumb_tmp", failed("Rumb_tmp"))
        End Sub

        ''' <summary>The global module and the licence gate stop because the table reader finds no resource.</summary>
        <Theory>
        <InlineData("RenraDor.b.AssemblySet")>
        <InlineData("RenraDor.b.Directory")>
        Public Sub TheStopsAllComeFromTheTableReader(typeName As String)
            Dim ex = Assert.Throws(Of TypeInitializationException)(
                Sub() RuntimeHelpers.RunClassConstructor(Plugin.GetType(typeName, True).TypeHandle))
            Dim inner = ex.InnerException
            While TypeOf inner Is TypeInitializationException AndAlso CType(inner, TypeInitializationException).TypeName <> "RenraDor.b.DirectorySet"
                inner = inner.InnerException
            End While
            Assert.IsType(Of TypeInitializationException)(inner)
            Assert.Equal("RenraDor.b.DirectorySet", CType(inner, TypeInitializationException).TypeName)
            Assert.Empty(Plugin.GetManifestResourceNames().Where(Function(n) Not n.EndsWith(".resources")))
        End Sub
    End Class
End Namespace
