' Plain value-type records for point, line, segment and parcel data. ParcelCad groups arrays of
' TSegment and TSegment1 records, and each TSegment holds its two TPoint endpoints by value.
' Assigning a segment therefore copies its endpoints, while Object, array and List fields are
' shared between copies.
Imports CyroLia.c

Namespace DaldaTor
Public Structure TPoint
    Public sOrderNum As String
    Public sIdNum As String
    Public x As Double
    Public y As Double
    Public x0 As Double
    Public y0 As Double
    Public b As Object
    Public l As Object
    Public s As String
    Public angleP As Double
    Public iType As Integer
    Public sMark As String
    Public Geopoint_Opred As String
    Public Formula As String
    Public R As String
End Structure
Public Structure MyLine
    Dim StartPoint As MyPoint3d
    Dim EndPoint As MyPoint3d
    Dim Objec As Object
End Structure
Public Structure TSegment1
    Dim Variant1 As Object
    Dim Variant2 As Object
    Dim Variant3 As Object
    Dim Variant4 As Object
    Dim Variant5 As Object
    Dim Variant6 As Object
    Dim Variant7 As Object
    Dim Variant8 As Object
    Dim Variant9 As Object
    Dim Variant10 As Object
End Structure
Public Structure Parcel1
    ''' <summary>
    ''' A reference-type field, so it is Nothing in a new Parcel1 until a list is assigned, and
    ''' copies of the structure share one list.
    ''' </summary>
    Dim AllPoints As System.Collections.Generic.List(Of MyPoint3d)
    Dim Objec As Object
    Dim KadNumb As String
End Structure
Public Structure ParcelsN
    Dim number As Object
    Dim ObjectIds As Object()
End Structure
Public Structure ParcelCad
    Dim CadNumb As String
    Dim CurObjectId As Object
    ''' <summary>
    ''' Both arrays start as Nothing and must be sized, for example with ReDim, before any element
    ''' is set.
    ''' </summary>
    Dim Segments() As TSegment
    Dim MySegments() As TSegment1
End Structure
Public Structure TSegment
    Dim sIncludNum As Long
    Dim BeginPoint As TPoint
    Dim EndPoint As TPoint
    Dim angleD As Double
    Dim dlina As Double
    Dim typeLn As Integer
    Dim Num As Double
End Structure
End Namespace
