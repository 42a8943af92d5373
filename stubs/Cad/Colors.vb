' Stand-in for the CAD host's colour classes (the real host API is not to be had).
#If ACAD Then
Namespace Autodesk.AutoCAD.Colors
#Else
Namespace Teigha.Colors
#End If
    Public Enum ColorMethod As Byte
        ByLayer = 192
        ByBlock = 193
        ByColor = 194
        ByAci = 195
        ByPen = 196
        Foreground = 197
        LayerOff = 198
        LayerFrozen = 199
        None = 200
    End Enum

    ''' <summary>An entity or layer colour: by layer, by block, an index (ACI) or true RGB.</summary>
    Partial Public NotInheritable Class Color
        Public ReadOnly Property ColorMethod As ColorMethod
        Public ReadOnly Property ColorIndex As Short
        Public ReadOnly Property Red As Byte
        Public ReadOnly Property Green As Byte
        Public ReadOnly Property Blue As Byte
        Public Property ColorName As String = ""
        Public Property BookName As String = ""

        Private Sub New(method As ColorMethod, index As Short, r As Byte, g As Byte, b As Byte)
            ColorMethod = method : ColorIndex = index : Red = r : Green = g : Blue = b
        End Sub

        Public Shared Function FromColorIndex(method As ColorMethod, index As Short) As Color
            Select Case method
                Case ColorMethod.ByLayer : index = 256
                Case ColorMethod.ByBlock : index = 0
            End Select
            Dim rgb = AciToRgb(index)
            Return New Color(method, index, rgb.R, rgb.G, rgb.B)
        End Function
        Public Shared Function FromRgb(red As Byte, green As Byte, blue As Byte) As Color
            Return New Color(ColorMethod.ByColor, 256, red, green, blue) With {._ColorIndex = NearestAci(red, green, blue)}
        End Function
        Public Shared Function FromColor(c As System.Drawing.Color) As Color
            Return FromRgb(c.R, c.G, c.B)
        End Function
        Public Shared Function FromNames(name As String, bookName As String) As Color
            Dim c = System.Drawing.Color.FromName(name)
            Return New Color(ColorMethod.ByColor, 256, c.R, c.G, c.B) With {.ColorName = name, .BookName = bookName}
        End Function

        Public ReadOnly Property IsByLayer As Boolean
            Get
                Return ColorMethod = ColorMethod.ByLayer
            End Get
        End Property
        Public ReadOnly Property IsByBlock As Boolean
            Get
                Return ColorMethod = ColorMethod.ByBlock
            End Get
        End Property
        Public ReadOnly Property IsByAci As Boolean
            Get
                Return ColorMethod = ColorMethod.ByAci
            End Get
        End Property
        Public ReadOnly Property IsByColor As Boolean
            Get
                Return ColorMethod = ColorMethod.ByColor
            End Get
        End Property
        Public ReadOnly Property ColorValue As System.Drawing.Color
            Get
                Return System.Drawing.Color.FromArgb(Red, Green, Blue)
            End Get
        End Property
        Public ReadOnly Property ColorNameForDisplay As String
            Get
                Select Case ColorMethod
                    Case ColorMethod.ByLayer : Return "BYLAYER"
                    Case ColorMethod.ByBlock : Return "BYBLOCK"
                    Case ColorMethod.ByAci : Return ColorIndex.ToString()
                    Case Else : Return Red & "," & Green & "," & Blue
                End Select
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return ColorNameForDisplay
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, Color)
            Return o IsNot Nothing AndAlso o.ColorMethod = ColorMethod AndAlso o.ColorIndex = ColorIndex AndAlso o.Red = Red AndAlso o.Green = Green AndAlso o.Blue = Blue
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return (CInt(ColorMethod) << 24) Xor (CInt(Red) << 16) Xor (CInt(Green) << 8) Xor Blue Xor ColorIndex
        End Function

        ''' <summary>The first nine index colours and a grey ramp; other indices map on the hue wheel as the host's palette does.</summary>
        Friend Shared Function AciToRgb(index As Integer) As System.Drawing.Color
            Select Case index
                Case 1 : Return System.Drawing.Color.FromArgb(255, 0, 0)
                Case 2 : Return System.Drawing.Color.FromArgb(255, 255, 0)
                Case 3 : Return System.Drawing.Color.FromArgb(0, 255, 0)
                Case 4 : Return System.Drawing.Color.FromArgb(0, 255, 255)
                Case 5 : Return System.Drawing.Color.FromArgb(0, 0, 255)
                Case 6 : Return System.Drawing.Color.FromArgb(255, 0, 255)
                Case 7, 0, 256 : Return System.Drawing.Color.FromArgb(255, 255, 255)
                Case 8 : Return System.Drawing.Color.FromArgb(128, 128, 128)
                Case 9 : Return System.Drawing.Color.FromArgb(192, 192, 192)
            End Select
            If index >= 250 AndAlso index <= 255 Then
                Dim g = CInt(51 + (index - 250) * 40.8)
                Return System.Drawing.Color.FromArgb(Math.Min(255, g), Math.Min(255, g), Math.Min(255, g))
            End If
            If index < 10 OrElse index > 249 Then Return System.Drawing.Color.White
            Dim hue = ((index - 10) \ 10) * 15.0
            Dim shade = (index - 10) Mod 10
            Dim value = {1.0, 1.0, 0.8, 0.8, 0.6, 0.6, 0.5, 0.5, 0.3, 0.3}(shade)
            Dim sat = If(shade Mod 2 = 0, 1.0, 0.5)
            Return Hsv(hue, sat, value)
        End Function
        Private Shared Function Hsv(h As Double, s As Double, v As Double) As System.Drawing.Color
            Dim c = v * s, x = c * (1 - Math.Abs((h / 60) Mod 2 - 1)), m = v - c
            Dim r, g, b As Double
            If h < 60 Then : r = c : g = x
            ElseIf h < 120 Then : r = x : g = c
            ElseIf h < 180 Then : g = c : b = x
            ElseIf h < 240 Then : g = x : b = c
            ElseIf h < 300 Then : r = x : b = c
            Else : r = c : b = x
            End If
            Return System.Drawing.Color.FromArgb(CInt((r + m) * 255), CInt((g + m) * 255), CInt((b + m) * 255))
        End Function
        Private Shared Function NearestAci(r As Byte, g As Byte, b As Byte) As Short
            Dim best As Short = 7, dist = Double.MaxValue
            For i As Short = 1 To 255
                Dim c = AciToRgb(i)
                Dim d = (CInt(c.R) - r) ^ 2 + (CInt(c.G) - g) ^ 2 + (CInt(c.B) - b) ^ 2
                If d < dist Then dist = d : best = i
            Next
            Return best
        End Function
    End Class

    Partial Public Structure EntityColor
        Public ReadOnly Property ColorMethod As ColorMethod
        Public ReadOnly Property ColorIndex As Short
        Public Sub New(method As ColorMethod, index As Short)
            ColorMethod = method : ColorIndex = index
        End Sub
    End Structure

    Partial Public Structure Transparency
        Public ReadOnly Property Alpha As Byte
        Public Sub New(alpha As Byte)
            Me.Alpha = alpha
        End Sub
    End Structure
End Namespace
