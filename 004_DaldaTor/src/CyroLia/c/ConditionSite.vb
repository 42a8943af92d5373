Imports System.Windows.Forms

Namespace CyroLia.c
Module ConditionSite
    Public userData As Boolean = False
    ''' <summary>
    ''' Resets two flags first. When registration is missing it shows the registration dialog
    ''' modally and returns False whatever the dialog result is.
    ''' </summary>
    Public Function BatchBuildCommand() As Boolean
        ConnectionDictionary.UserExited = False
        Dim wd As Boolean = True
        MenuSettings.cy = False

        If Not NetworkToken.cf.IsRegist() Then
            Dim result As DialogResult = HostMgd.ApplicationServices.Application.ShowModalDialog(NetworkToken.cf.frmRegistrationShow())
            wd = False
        End If
        Return wd

    End Function
    ''' <summary>
    ''' Joins several groups of queried properties into one string, then Base64-encodes it twice.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal skipList As Boolean, Optional ByVal checkEmpty As Boolean = False) As String
        Dim invisible1 As String
        Dim xc As Object
        Dim wd As String = ""
        userData = False
        Dim invisible111 As Object
        Dim xd As Object
        Dim List002 As List(Of String)
        Dim List001 As List(Of Object)
        Dim invisible As String
        Dim shr As String()
        Dim invisible2 As Object
        Dim invisible3 As Object
        Dim item As String

        xd = GetObject(ConfigStream.yr(0, userData))
        xc = CallByName(xd, SolutionStream.BatchBuildCommand(26357), CallType.Get, ConfigStream.yr(1, userData))
        ' Each group has its own error label, so an error inside a loop jumps to the next group's
        ' label.
        On Error GoTo L0
        For Each invisible111 In xc
        Next
L0:
        wd &= ExitDialog(ConfigStream.yr(2, userData))
        xc = CallByName(xd, SolutionStream.BatchBuildCommand(26357), CallType.Get, ConfigStream.yr(3, userData))
        On Error GoTo L1
        For Each invisible111 In xc
            wd &= Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26376), CallType.Get))
            wd &= Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26391), CallType.Get))
            wd &= Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26416), CallType.Get))
        Next
L1:
        wd &= ExitDialog(ConfigStream.yr(4, userData))

        List002 = New List(Of String)
        xc = CallByName(xd, SolutionStream.BatchBuildCommand(26357), CallType.Get, ConfigStream.yr(5, userData))
        On Error GoTo L2
        List001 = New List(Of Object)
        For Each invisible111 In xc
            ' With skipList set, List002 stays empty and is left out of the result. Only the
            ' properties gathered in List001 are appended.
            If Not skipList Then
                invisible = Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26431), CallType.Get))

                ' Only entries that split into more than two parts contribute, and they contribute
                ' their second part.
                shr = invisible.Split(New String() {SolutionStream.BatchBuildCommand(3107)}, StringSplitOptions.RemoveEmptyEntries)
                If shr.Length > 2 Then
                    List002.Add(Convert.ToString(shr(1)))
                End If

            End If
            List001.Add(Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26454), CallType.Get)))
        Next
        ' Sorting makes the result independent of the order in which the query returns items.
        List001.Sort()
        For Each invisible2 In List001
            wd += invisible2
        Next
        ' Cleared because the next group reuses the same list.
        List001.Clear()
L2:
        wd &= ExitDialog(ConfigStream.yr(6, userData))
        xc = CallByName(xd, SolutionStream.BatchBuildCommand(26357), CallType.Get, ConfigStream.yr(7, userData))
        On Error GoTo L3
        For Each invisible111 In xc
            If Not skipList Then
                List002.Add(Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(26483), CallType.Get)))

            End If
            List001.Add(Convert.ToString(CallByName(invisible111, SolutionStream.BatchBuildCommand(3286), CallType.Get)))
        Next
        List001.Sort()
        For Each invisible3 In List001
            wd += invisible3
        Next
L3:
        invisible1 = ExitDialog(SolutionStream.BatchBuildCommand(26506))
        ' With checkEmpty set, "" is returned when the list has no entries, or holds only one or
        ' two blank ones.
        If Not skipList Then
            If checkEmpty Then
                If List002.Count = 0 Then
                    Return ""
                End If
                If List002.Count = 1 Then
                    If List002(0) = "" Then
                        Return ""
                    End If
                ElseIf List002.Count = 2 AndAlso (List002(0) = "" And List002(1) = "") Then
                    Return ""
                End If
            End If
            List002.Sort()
            For Each item In List002
                ' Every item is followed by the separator, so a non-empty list ends with one.
                invisible1 = invisible1 & item & ExitDialog(SolutionStream.BatchBuildCommand(26506))
            Next
        End If

        wd &= ExitDialog(ConfigStream.yr(8, userData))
        If Not skipList Then
            wd += invisible1
        End If
        ' Two Base64 passes, so "A" becomes "QQ==" and then "UVE9PQ==".
        wd = CStr(yy(wd))
        wd = CStr(yy(wd))
        Return wd

    End Function
    Public Function BatchBuildCommand(ByRef text As String) As String
        Return DecodeString(GetFirstKey(ConfigStream.yr(9, True)))
    End Function
    Public Function UncheckAspect(ByRef text As String) As String
        Return DecodeString(GetSecondKey(ConfigStream.yr(10, userData)))
    End Function
    Public Function ChangeMethod(ByRef text As String) As String
        Return DecodeString(GetThirdKey(ConfigStream.yr(11, False)))
    End Function

    ''' <summary>
    ''' Ignores its argument and always returns entry 12. The ByRef parameter is never assigned.
    ''' </summary>
    Public Function ExitDialog(ByRef text As String) As String
        Return ConfigStream.yr(12, False)
    End Function

    ''' <summary>
    ''' Only the second lookup's value is returned.
    ''' </summary>
    Private Function GetFirstKey(ByRef text As String) As String
        Dim wd As String
        wd = ConfigStream.yr(13, False)
        wd = ConfigStream.yr(14, True)
        Return wd
    End Function
    Private Function GetSecondKey(ByRef text As String) As String
        Dim wd As String
        wd = ConfigStream.yr(15, userData)
        wd = ConfigStream.yr(16, False)
        Return wd
    End Function
    Private Function GetThirdKey(ByRef text As String) As String
        Dim wd As String
        wd = ConfigStream.yr(17, True)
        wd = ConfigStream.yr(18, True)
        Return wd
    End Function
    ''' <summary>
    ''' Swaps three pairs of characters and reverses the string. It then regroups: 3 characters are
    ''' kept, 2 reversed, and after that blocks of 6 reversed and 4 kept alternate, with any short
    ''' remainder reversed. Input shorter than 5 characters makes Right get a negative length and
    ''' throw.
    ''' </summary>
    Public Function DecodeString(ByVal text As String) As String
        Dim wd As String
        Dim i As Long
        Dim iiii As Integer
        Dim iii As Integer
        Dim iiiii As Integer
        Dim iiii2 As String

        Dim zr1 As String = text
        i = Len(zr1)
        Dim iiii1 As String = ""
        For iii = 1 To i
            iiii2 = Mid(zr1, iii, 1)
            Select Case iiii2
                Case ConfigStream.yr(19, True)
                    iiii2 = ConfigStream.yr(20, userData)
                Case ConfigStream.yr(20, False)
                    iiii2 = ConfigStream.yr(19, False)
                Case ConfigStream.yr(21, False)
                    iiii2 = ConfigStream.yr(22, True)
                Case ConfigStream.yr(22, False)
                    iiii2 = ConfigStream.yr(21, userData)
                Case ConfigStream.yr(23, False)
                    iiii2 = ConfigStream.yr(24, False)
                Case ConfigStream.yr(24, True)
                    iiii2 = ConfigStream.yr(23, userData)
            End Select
            iiii1 = iiii1 & iiii2
        Next
        zr1 = ReverseString(iiii1)
        iiii1 = ""
        iiii = 0
        Do Until zr1 = ""
            iiiii = iiii Mod 2
            If iiii = 0 Then
                iiii1 = iiii1 & Left(zr1, 3)
                zr1 = Right(zr1, Len(zr1) - 3)
                iiii1 = iiii1 & ReverseString(Left(zr1, 2))
                zr1 = Right(zr1, Len(zr1) - 2)
                iiii = iiii + 1
            ElseIf iiiii = 0 And Len(zr1) > 3 Then

                iiii1 = iiii1 & Left(zr1, 4)
                zr1 = Right(zr1, Len(zr1) - 4)
                iiii = iiii + 1

            ElseIf iiiii = 1 And Len(zr1) > 5 Then
                iiii1 = iiii1 & ReverseString(Left(zr1, 6))
                zr1 = Right(zr1, Len(zr1) - 6)
                iiii = iiii + 1
            Else
                iiii1 = iiii1 & ReverseString(zr1)
                zr1 = ""
            End If

        Loop

        wd = iiii1
        Return wd
    End Function
    ''' <summary>
    ''' Does the steps of DecodeString in reverse order. Regrouping and swapping each undo
    ''' themselves for the same length, so this reverses DecodeString when the six swap characters
    ''' are distinct.
    ''' </summary>
    Public Function SelectPackage(ByRef text As String) As String
        Dim iiii As Integer
        Dim i As Integer
        Dim iii As Integer

        Dim zr1 As String = text
        Dim iiii1 As String = ""
        Dim iiii2 As String
        i = 0
        Do Until zr1 = ""
            iii = i Mod 2
            If i = 0 Then
                iiii1 = iiii1 & Left(zr1, 3)
                zr1 = Right(zr1, Len(zr1) - 3)
                iiii1 = iiii1 & ReverseString(Left(zr1, 2))
                zr1 = Right(zr1, Len(zr1) - 2)
                i = i + 1
            ElseIf iii = 0 And Len(zr1) > 3 Then

                iiii1 = iiii1 & Left(zr1, 4)
                zr1 = Right(zr1, Len(zr1) - 4)
                i = i + 1

            ElseIf iii = 1 And Len(zr1) > 5 Then
                iiii1 = iiii1 & ReverseString(Left(zr1, 6))
                zr1 = Right(zr1, Len(zr1) - 6)
                i = i + 1
            Else
                iiii1 = iiii1 & ReverseString(zr1)
                zr1 = ""
            End If
        Loop

        zr1 = ReverseString(iiii1)
        iiii1 = ""
        iiii = Len(zr1)
        For i = 1 To iiii
            iiii2 = Mid(zr1, i, 1)
            Select Case iiii2
                Case ConfigStream.yr(19, userData)
                    iiii2 = ConfigStream.yr(20, False)
                Case ConfigStream.yr(20, True)
                    iiii2 = ConfigStream.yr(19, True)
                Case ConfigStream.yr(21, userData)
                    iiii2 = ConfigStream.yr(22, userData)
                Case ConfigStream.yr(22, False)
                    iiii2 = ConfigStream.yr(21, userData)
                Case ConfigStream.yr(23, False)
                    iiii2 = ConfigStream.yr(24, True)
                Case ConfigStream.yr(24, True)
                    iiii2 = ConfigStream.yr(23, False)
            End Select
            iiii1 = iiii1 & iiii2
        Next
        Return iiii1
    End Function
    ''' <summary>
    ''' Builds the result from the last character each time. Empty input returns "".
    ''' </summary>
    Private Function ReverseString(ByVal text As String) As String
        Dim iiii As Integer
        Dim iii As String
        Dim i As Long

        Dim zr1 As String = text
        Dim iiii1 As String = ""
        i = Len(zr1)
        For iiii = 1 To i
            iii = Right(zr1, 1)
            zr1 = Left(zr1, i - iiii)
            iiii1 = iiii1 & iii
        Next
        Return iiii1
    End Function
    ''' <summary>
    ''' Len of an Integer returns its size, 4, so i is always 4. Both picked positions depend on the
    ''' block count, not on the block index. For example, 25 characters give three blocks with picks
    ''' at 3 and 7, which makes 6 characters, doubled to 12. The doubling happens only once, so the
    ''' result can be shorter than 30.
    ''' </summary>
    Public Function MakeKeyCode(ByVal text As String) As String
        Dim iiii, iii, i As Integer
        Dim zr1 As String
        Dim intFlag As String = ""

        iiii = Len(text) \ 10
        i = Len(text.Length) Mod 10
        For iii = 0 To iiii
            zr1 = Mid(text, iii * 10 + 1, 10)
            intFlag += Mid(zr1, iiii Mod 10 + 1, 1)
            Dim tempc2 As Integer = (iiii Mod 10 + i) Mod 10
            If tempc2 = 0 Then
                tempc2 = 1
            End If
            If tempc2 = iiii Mod 10 Then
                tempc2 += 1
            End If


            intFlag += Mid(zr1, tempc2 + 1, 1)
        Next

        If Len(intFlag) < 30 Then
            intFlag += intFlag
        End If

        MakeKeyCode = Left(intFlag, 30)
    End Function

    ''' <summary>
    ''' Uses Encoding.Default, so characters outside the system code page do not round-trip.
    ''' </summary>
    Public Function yy(ByVal text As String) As Object

        Dim c2 As Byte() = System.Text.Encoding.Default.GetBytes(text)
        Dim tempStr As Object = System.Convert.ToBase64String(c2)
        Return tempStr
    End Function
    ''' <summary>
    ''' Throws FormatException when the input is not valid Base64.
    ''' </summary>
    Public Function yz(ByVal text As String) As Object
        Dim c2 As Byte() = System.Convert.FromBase64String(text)
        Dim tempStr As Object = System.Text.Encoding.Default.GetString(c2)
        Return tempStr
    End Function
End Module
End Namespace
