' 003_CyroLiaa as the host program joins it, and the rules of its code that needs no table.
Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports Xunit

Namespace Part003
    Public Class HostJobs
        Private Shared ReadOnly Plugin As Assembly = GetType(CyroLia.a.AspectTable).Assembly

        Private Shared Function RunHost(commands As String) As String
            Dim output As New StringWriter()
            Dim drawing = Path.Combine(AppContext.BaseDirectory, "drawing003.txt")
            File.WriteAllText(drawing, "")
            Dim code = Autodesk.AutoCAD.StandIn.HostRunner.Run(Plugin, drawing, New StringReader(commands & "QUIT" & vbLf), output)
            Assert.Equal(0, code)
            Return output.ToString()
        End Function

        ''' <summary>
        ''' Every command reaches its target and stops where the licence check or the job first reads the constant
        ''' tables, which the build does not hold.
        ''' </summary>
        <Fact>
        Public Sub EachCommandReachesItsTargetAndStopsAtTheTableReader()
            Dim names = {"Rumb_reg", "Rumb_param", "Rumb_clean_param", "Rumb_digit", "Rumb_Xml_open", "Rumb_Csv_open",
                "Rumb_Insert_Point", "Rumb_Predobr", "Rumb_Reverse", "Rumb_TextToBlockRefAtrr", "Rumb_DeclarRefAtrr",
                "Rumb_DesistRefAtrr", "Rumb_RumbAbutOwn", "Rumb_RumbLotData", "Rumb_RumbDrwNumb", "Rumb_RumbDrwLotData",
                "Rumb_RumbOrderMap", "Rumb_RumbGridRect", "Rumb_EncryptData", "Rumb_Declar_digit", "Rumb_Create_Dwg_Table",
                "Rumb_Create_XML", "Rumb_Modify_Parcel", "Rumb_Split_Parcel", "РУМБРАЗДЕЛЗУ", "Rumb_tmp", "Rumb_tmp_2",
                "Rumb_Reshape_Parcel", "РУМБПЕРЕРАСПРЕДЕЛЕНИЕ"}
            Dim text = RunHost(String.Join(vbLf, names) & vbLf)
            Assert.DoesNotContain("Unknown command", text)
            Dim failures = text.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.Contains("Command failed:")).ToList()
            Assert.Equal(names.Length, failures.Count)
            Assert.All(failures, Sub(l) Assert.Contains("TypeInitializationException", l))
        End Sub
    End Class
End Namespace
