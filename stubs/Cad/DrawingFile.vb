' Stand-in for the CAD host's drawing files (the real DWG format and host are not to be had):
' a plain text file, one entity a line, read into and written from the stand-in database.
'
'   LINE x,y[,z] x,y[,z]            POINT x,y[,z]              CIRCLE x,y[,z] radius
'   ARC x,y[,z] radius startDeg endDeg
'   PLINE [CLOSED] x,y[/bulge] x,y[/bulge] …   (bulge of the segment that starts at the vertex)
'   TEXT x,y[,z] height text…       MTEXT x,y[,z] height text…
'   INSERT x,y[,z] blockname [rotationDeg [scale]] [@TAG=value …]
'   BLOCK name [x,y[,z]]  … entity lines …  END      (a block definition)
' Each entity may carry options right after its keyword: layer=NAME (the layer is made if
' missing), color=N. Lines starting with # are comments; blank lines are skipped. A leading
' "HANDLE:" (as ENTITIES prints) is ignored.
Imports System.IO
Imports System.Globalization
#If ACAD Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Namespace Autodesk.AutoCAD.DatabaseServices
#Else
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Teigha.Colors
Namespace Teigha.DatabaseServices
#End If
    Partial Public Class Database
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>Reads a drawing file into model space (and block definitions into the block table).</summary>
        Friend Sub Load(path As String)
            Filename = path
            OriginalFileName = path
            Dim target = ModelSpace
            Dim n = 0
            For Each raw In File.ReadAllLines(path)
                n += 1
                Dim line = raw.Trim()
                If line = "" OrElse line.StartsWith("#") OrElse Char.IsWhiteSpace(raw, 0) AndAlso line.StartsWith("xdata") Then Continue For
                Dim m = System.Text.RegularExpressions.Regex.Match(line, "^[0-9A-Fa-f]+:\s+")
                If m.Success Then line = line.Substring(m.Length)
                Try
                    Dim tokens = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries).ToList()
                    Dim kind = tokens(0).ToUpperInvariant()
                    tokens.RemoveAt(0)
                    If kind = "BLOCK" Then
                        Dim btr As New BlockTableRecord() With {.Name = tokens(0)}
                        If tokens.Count > 1 Then btr.Origin = Pt(tokens(1))
                        BlockTable.Add(btr)
                        target = btr
                        Continue For
                    ElseIf kind = "END" Then
                        target = ModelSpace
                        Continue For
                    End If
                    Dim opts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    While tokens.Count > 0 AndAlso System.Text.RegularExpressions.Regex.IsMatch(tokens(0), "^(layer|color)=", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        Dim kv = tokens(0).Split(New Char() {"="c}, 2)
                        opts(kv(0)) = kv(1)
                        tokens.RemoveAt(0)
                    End While
                    Dim ent = Parse(kind, tokens, line)
                    target.AppendEntity(ent)
                    Dim layer As String = Nothing
                    If opts.TryGetValue("layer", layer) Then
                        If Not LayerTable.Has(layer) Then LayerTable.Add(New LayerTableRecord() With {.Name = layer})
                        ent.Layer = layer
                    End If
                    Dim color As String = Nothing
                    If opts.TryGetValue("color", color) Then ent.ColorIndex = Integer.Parse(color, Inv)
                    Dim br = TryCast(ent, BlockReference)
                    If br IsNot Nothing Then AddAttributes(br, tokens)
                Catch ex As System.Exception When Not TypeOf ex Is IOException
                    Throw New FormatException(path & "(" & n & "): cannot read """ & raw & """: " & ex.Message, ex)
                End Try
            Next
        End Sub

        Private Shared Function Pt(s As String) As Point3d
            Dim p As Point3d
            If Not EditorPoint(s, p) Then Throw New FormatException("point x,y[,z] expected: " & s)
            Return p
        End Function
        Private Shared Function EditorPoint(s As String, ByRef p As Point3d) As Boolean
            Dim parts = s.Split(","c)
            If parts.Length < 2 OrElse parts.Length > 3 Then Return False
            Dim v(2) As Double
            For i = 0 To parts.Length - 1
                If Not Double.TryParse(parts(i), NumberStyles.Float, Inv, v(i)) Then Return False
            Next
            p = New Point3d(v(0), v(1), v(2))
            Return True
        End Function
        Private Shared Function Num(s As String) As Double
            Return Double.Parse(s, NumberStyles.Float, Inv)
        End Function
        ''' <summary>The rest of the line after the first count tokens (text keeps its spacing).</summary>
        Private Shared Function Rest(line As String, count As Integer) As String
            Dim m = System.Text.RegularExpressions.Regex.Match(line, "^(\S+\s+){" & count & "}")
            Return If(m.Success, line.Substring(m.Length), "")
        End Function

        Private Function Parse(kind As String, t As List(Of String), line As String) As Entity
            Select Case kind
                Case "LINE"
                    Return New Line(Pt(t(0)), Pt(t(1)))
                Case "POINT"
                    Return New DBPoint(Pt(t(0)))
                Case "CIRCLE"
                    Return New Circle(Pt(t(0)), Vector3d.ZAxis, Num(t(1)))
                Case "ARC"
                    Return New Arc(Pt(t(0)), Num(t(1)), Num(t(2)) * Math.PI / 180, Num(t(3)) * Math.PI / 180)
                Case "PLINE", "LWPOLYLINE", "POLYLINE"
                    Dim pl As New Polyline()
                    For Each s In t
                        If s.Equals("CLOSED", StringComparison.OrdinalIgnoreCase) Then
                            pl.Closed = True
                            Continue For
                        End If
                        Dim parts = s.Split("/"c)
                        Dim p = Pt(parts(0))
                        pl.Elevation = p.Z
                        pl.AddVertexAt(pl.NumberOfVertices, New Point2d(p.X, p.Y), If(parts.Length > 1, Num(parts(1)), 0), 0, 0)
                    Next
                    Return pl
                Case "TEXT"
                    Dim txt As New DBText() With {.Position = Pt(t(0)), .Height = Num(t(1))}
                    txt.TextString = Rest(line, 3 + CountOpts(line))
                    Return txt
                Case "MTEXT"
                    Dim mt As New MText() With {.Location = Pt(t(0)), .TextHeight = Num(t(1))}
                    mt.Contents = Rest(line, 3 + CountOpts(line))
                    Return mt
                Case "INSERT"
                    Dim br As New BlockReference(Pt(t(0)), BlockTable(t(1)))
                    Dim k = 2
                    If t.Count > k AndAlso Not t(k).StartsWith("@") Then br.Rotation = Num(t(k)) * Math.PI / 180 : k += 1
                    If t.Count > k AndAlso Not t(k).StartsWith("@") Then br.ScaleFactors = New Scale3d(Num(t(k))) : k += 1
                    Return br
                Case Else
                    Throw New FormatException("unknown entity " & kind)
            End Select
        End Function
        Private Shared Function CountOpts(line As String) As Integer
            Dim tokens = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim c = 0
            For i = 1 To tokens.Length - 1
                If System.Text.RegularExpressions.Regex.IsMatch(tokens(i), "^(layer|color)=", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then c += 1 Else Exit For
            Next
            Return c
        End Function
        ''' <summary>Attributes from the block's definitions, values from @TAG=value tokens.</summary>
        Private Sub AddAttributes(br As BlockReference, tokens As List(Of String))
            Dim btr = CType(br.BlockTableRecord.Obj, BlockTableRecord)
            Dim values = tokens.Where(Function(s) s.StartsWith("@") AndAlso s.Contains("=")).
                ToDictionary(Function(s) s.Substring(1, s.IndexOf("="c) - 1), Function(s) s.Substring(s.IndexOf("="c) + 1), StringComparer.OrdinalIgnoreCase)
            For Each ad In btr.Entities.OfType(Of AttributeDefinition)()
                Dim ar As New AttributeReference()
                ar.SetAttributeFromBlock(ad, br.BlockTransform)
                Dim v As String = Nothing
                If values.TryGetValue(ad.Tag, v) Then ar.TextString = v.Replace("_", " ")
                br.AttributeCollection.AppendAttribute(ar)
            Next
            For Each kv In values.Where(Function(x) Not btr.Entities.OfType(Of AttributeDefinition)().Any(Function(a) String.Equals(a.Tag, x.Key, StringComparison.OrdinalIgnoreCase)))
                br.AttributeCollection.AppendAttribute(New AttributeReference(br.Position, kv.Value.Replace("_", " "), kv.Key, ObjectId.Null))
            Next
        End Sub

        Private Shared Function F(d As Double) As String
            Return Math.Round(d, 6).ToString("0.######", Inv)
        End Function
        Private Shared Function P(pt As Point3d) As String
            Return F(pt.X) & "," & F(pt.Y) & If(pt.Z <> 0, "," & F(pt.Z), "")
        End Function

        ''' <summary>One entity in the file format (Nothing for kinds the format has no line for).</summary>
        Friend Shared Function Describe(e As Entity) As String
            Dim opts = "layer=" & e.Layer & If(e.ColorIndex <> 256, " color=" & e.ColorIndex, "")
            Select Case True
                Case TypeOf e Is Line
                    Dim l = CType(e, Line)
                    Return "LINE " & opts & " " & P(l.StartPoint) & " " & P(l.EndPoint)
                Case TypeOf e Is DBPoint
                    Return "POINT " & opts & " " & P(CType(e, DBPoint).Position)
                Case TypeOf e Is Circle
                    Dim c = CType(e, Circle)
                    Return "CIRCLE " & opts & " " & P(c.Center) & " " & F(c.Radius)
                Case TypeOf e Is Arc
                    Dim a = CType(e, Arc)
                    Return "ARC " & opts & " " & P(a.Center) & " " & F(a.Radius) & " " & F(a.StartAngle * 180 / Math.PI) & " " & F(a.EndAngle * 180 / Math.PI)
                Case TypeOf e Is Polyline
                    Dim pl = CType(e, Polyline)
                    Dim s = "PLINE " & opts & If(pl.Closed, " CLOSED", "")
                    For i = 0 To pl.NumberOfVertices - 1
                        Dim v = pl.GetPoint2dAt(i)
                        s &= " " & F(v.X) & "," & F(v.Y) & If(pl.Elevation <> 0, "," & F(pl.Elevation), "") & If(pl.GetBulgeAt(i) <> 0, "/" & F(pl.GetBulgeAt(i)), "")
                    Next
                    Return s
                Case TypeOf e Is Polyline2d
                    Dim p2 = CType(e, Polyline2d)
                    Return "PLINE " & opts & If(p2.Closed, " CLOSED", "") & String.Concat(p2.Verts.Where(Function(v) Not v.IsErased).Select(Function(v) " " & P(v.Position) & If(v.Bulge <> 0, "/" & F(v.Bulge), "")))
                Case TypeOf e Is Polyline3d
                    Dim p3 = CType(e, Polyline3d)
                    Return "PLINE " & opts & If(p3.Closed, " CLOSED", "") & String.Concat(p3.Verts.Where(Function(v) Not v.IsErased).Select(Function(v) " " & P(v.Position)))
                Case TypeOf e Is AttributeReference OrElse TypeOf e Is AttributeDefinition
                    Return Nothing
                Case TypeOf e Is DBText
                    Dim t = CType(e, DBText)
                    Return "TEXT " & opts & " " & P(t.Position) & " " & F(t.Height) & " " & t.TextString
                Case TypeOf e Is MText
                    Dim t = CType(e, MText)
                    Return "MTEXT " & opts & " " & P(t.Location) & " " & F(t.TextHeight) & " " & t.Contents
                Case TypeOf e Is Table
                    Return "TABLE " & opts & " " & e.ToString()
                Case TypeOf e Is BlockReference
                    Dim b = CType(e, BlockReference)
                    Dim s = "INSERT " & opts & " " & P(b.Position) & " " & b.Name & " " & F(b.Rotation * 180 / Math.PI) & " " & F(b.ScaleFactors.X)
                    For Each a In b.Attributes.Where(Function(x) Not x.IsErased)
                        s &= " @" & a.Tag & "=" & a.TextString.Replace(" ", "_")
                    Next
                    Return s
                Case Else
                    Dim own = e.ToString()
                    Return RXClass.GetClass(e.GetType()).DxfName & " " & opts & If(own <> e.GetType().ToString(), " " & own, "")
            End Select
        End Function

        ''' <summary>Writes the blocks and the model space entities; with handles (as ENTITIES prints) each line starts "HANDLE: " and XData follows it.</summary>
        Friend Sub Save(w As TextWriter, withHandles As Boolean)
            For Each btr In BlockTable.Records.OfType(Of BlockTableRecord)().Where(Function(b) Not b.IsErased AndAlso Not b.IsLayout)
                w.WriteLine("BLOCK " & btr.Name & " " & P(btr.Origin))
                For Each e In btr.Entities.Where(Function(x) Not x.IsErased)
                    WriteEntity(w, e, withHandles)
                Next
                w.WriteLine("END")
            Next
            For Each e In ModelSpace.Entities.Where(Function(x) Not x.IsErased)
                WriteEntity(w, e, withHandles)
            Next
            If withHandles Then
                Dim groups = CType(GroupDictionaryId.Obj, DBDictionary)
                For Each kv In groups.Entries.Where(Function(x) Not x.Value.IsErased)
                    w.WriteLine("# GROUP " & kv.Key & ": " & String.Join(" ", CType(kv.Value, Group).GetAllEntityIds().Select(Function(i) i.Handle.ToString())))
                Next
            End If
        End Sub
        Private Sub WriteEntity(w As TextWriter, e As Entity, withHandles As Boolean)
            Dim s = Describe(e)
            If s Is Nothing Then Return
            w.WriteLine(If(withHandles, e.Handle.ToString() & ": ", "") & s)
            If withHandles AndAlso e.XDataList.Count > 0 Then
                w.WriteLine("    xdata " & String.Join("", e.XDataList.Select(Function(v) v.ToString())))
            End If
        End Sub

        ''' <summary>Prints the drawing's entities, one a line, each with its handle.</summary>
        Friend Sub Print(output As TextWriter)
            Save(output, True)
        End Sub
    End Class
End Namespace
