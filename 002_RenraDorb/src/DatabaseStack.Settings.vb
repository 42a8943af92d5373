' DatabaseStack's members under the names the files call them by. DatabaseStack is the settings module (004's MenuSettings: the same NewLine field, the same once-loaded flag, string offsets 16792/16807 beside its own 16822): its load and save of the 101 settings slots (AddinManager.ep) are written from the twin.
Imports Teigha.DatabaseServices

Partial Module DatabaseStack
    ''' <summary>
    ''' Loads the settings once, from the record named by string 16807 in the dictionary named by
    ''' string 16792; later calls return the cached IsActive. Slots 29, 30, 39, 47, 48, 55, 56 and
    ''' 81 to 100 may be blank; a blank in any other slot, or a missing record, fails the load and
    ''' IsActive stays False, so the next call tries again.
    ''' </summary>
    Public Function NavigateReference() As Boolean
        If Not IsActive Then
            On Error GoTo L1
            Dim settingsBuffer As ResultBuffer = BuilderContext.NavigateReference(DeviceSite.NavigateReference(16792), DeviceSite.NavigateReference(16807))
            For id As Integer = 0 To 100
                AddinManager.ep(id) = CallByName(settingsBuffer(id), DeviceSite.NavigateReference(3404), CallType.Get).ToString
                If (AddinManager.ep(id) = Nothing Or AddinManager.ep(id) = "") _
                    And id <> 39 And id <> 47 And id <> 48 And id <> 55 And id <> 56 And id <> 29 And id <> 30 And id < 81 Then
                    GoTo L1
                End If
            Next
            On Error GoTo 0
            IsActive = True
            Return True
L1:
            Return False
        Else
            Return IsActive
        End If
    End Function

    ''' <summary>ClientHelper's spelling of the load.</summary>
    Public Function Prepare() As Boolean
        Return NavigateReference()
    End Function

    ''' <summary>
    ''' Saves the 101 slots in index order under the same two names; the listed slots are stored
    ''' with group code 70, the rest with code 1, a Nothing as 0 or "".
    ''' </summary>
    Public Sub SaveSettings()
        Dim values As New ResultBuffer
        For id As Integer = 0 To 100
            If id = 10 Or id = 13 Or id = 14 Or id = 17 _
               Or id = 20 Or id = 21 Or id = 22 Or id = 24 Or id = 33 Or id = 36 Or id = 41 Or id = 42 Or id = 43 Or id = 44 Or id = 45 Then
                If AddinManager.ep(id) Is Nothing Then
                    values.Add(New TypedValue(70, 0))
                Else
                    values.Add(New TypedValue(70, AddinManager.ep(id)))
                End If
            Else
                If AddinManager.ep(id) Is Nothing Then
                    values.Add(New TypedValue(1, ""))
                Else
                    values.Add(New TypedValue(1, AddinManager.ep(id).ToString))
                End If
            End If
        Next
        BuilderContext.NavigateReference(DeviceSite.NavigateReference(16792), DeviceSite.NavigateReference(16807), values)
    End Sub

    Public Function CloseToolbox(ByVal vertices As List(Of ConfigStream), ByVal layerName As String, ByVal constantWidth As Integer, ByVal close As Boolean) As ObjectId
        Return DrawPolyline(vertices, layerName, constantWidth, close)
    End Function
End Module
