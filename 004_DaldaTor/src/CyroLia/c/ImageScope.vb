' Converts between geographic degrees and grid X/Y in meters for 6-degree zones, using a series
' expansion in each direction. Each public member turns a zone number into a central meridian with
' the one-line zone function, then calls the private forward or inverse series. The forward Y
' output carries the zone number in its millions, and the inverse members strip it before
' converting back. The parameterless private function supplies π for every degree–radian
' conversion. Each public member checks NetworkToken.cp as CommandSet does and returns 0 after the
' dialog when the flag stays False.
Imports DaldaTor

Namespace CyroLia.c
Module ImageScope
    Private Function BatchBuildCommand() As Double
        'Returns the value of pi
        Dim Degree As Double = 3.14159265358979

        Return Degree
    End Function

    Private Function BatchBuildCommand(ByVal userData As Double, _
                                       ByVal pathDisposed As Double, _
                                       ByVal syncObjectSet As Double, _
                                       ByVal pathCache As Integer) As Double
        'Converts grid coordinates of a zone to geographic coordinates in degrees
        'pathCache = 1 returns the latitude, pathCache = 2 the longitude
        Dim Result As Double = 0

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            Dim L0 As Double, L1 As Double, L2 As Double, L3 As Double, Lat As Double = 0
            Dim nu As Double, y As Double, theta As Double
            Dim nu1 As Double
            Dim LongRadian As Double
            Dim E As Double, n As Double, c As Double, a As Double, Lng0 As Double
            Dim x1 As Double

            Lng0 = 500000
            E = 6378245
            '---------------------------------------------------------------
            'This is a iteration method to find Lat (radians) and Lng (radians)

            y = pathDisposed - Lng0  'Removing Offset

            ' The forward series builds X as a series term plus E × 0.99832453863 × latitude, so
            ' dividing userData by that factor gives a first latitude estimate. Despite its name,
            ' LongRadian holds this latitude until it is reused for the longitude series.
            LongRadian = userData / (E * 0.99832453863)

            'First Iteration
            L0 = Math.Sin(LongRadian) : L1 = Math.Cos(LongRadian)
            nu1 = (2382 * L1 ^ 2 + 293609) * L1 ^ 2 + 50221747.0
            nu1 = nu1 * L0 * L1 * 0.0000000001 + LongRadian
            LongRadian = nu1

            'Second Iteration
            L1 = Math.Cos(LongRadian)
            L0 = Math.Sin(LongRadian)
            ' nu comes from E and the refined estimate, and theta scales the easting by nu × cos.
            ' The polynomials below are in cos² of the estimate.
            nu = E / Math.Sqrt(1 - 0.0066934216 * L0 ^ 2)
            theta = y / (nu * L1) 'Theta is just an auxiliary variable

            a = (0.013 * L1 ^ 2 + 0.008) * L1 ^ 2 - 0.031
            a = a * L1 ^ 2 + 0.078

            c = (0.00389 * L1 ^ 2 + 0.0431) * L1 ^ 2 - 0.00168
            c = c * L1 ^ 2 + 0.125

            n = (0.0056154 - 0.0000151 * L1 ^ 2) * L1 ^ 2 + 0.1616128
            n = n * L1 ^ 2 + 0.25

            ' E is overwritten here with a latitude coefficient, so from this line on it no longer
            ' holds the axis length.
            E = (0.003369263 * L1 ^ 2 + 0.5) * L0 * L1

            L2 = (0.1667 - 0.0361 * L1 ^ 2) * L1 ^ 2 - 0.1429
            L3 = (0.008783 - 0.000112 * L1 ^ 2) * L1 ^ 2 - 0.166667
            L3 = L3 * L1 ^ 2 + 0.2

            x1 = (0.16666667 - 0.00112309 * L1 ^ 2) * L1 ^ 2
            x1 = x1 - 0.33333333

            ' Latitude is the estimate corrected by a series in theta². Longitude is a series in
            ' theta plus the central meridian syncObjectSet converted to radians.
            Lat = LongRadian + (((a * theta ^ 2 - c) * theta ^ 2 + n) * theta ^ 2 - 1) * theta ^ 2 * E

            LongRadian = (((L2 * theta ^ 2 + L3) * theta ^ 2 + x1) * theta ^ 2 + 1) * theta
            LongRadian = LongRadian + (syncObjectSet / 180) * BatchBuildCommand() 'pi
            '---------------------------------------------------------------

            If pathCache = 1 Then
                Result = Lat * 180 / BatchBuildCommand() 'pi

            ElseIf pathCache = 2 Then
                Result = LongRadian * 180 / BatchBuildCommand() 'pi
            End If
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            Result = 0
        End If

        Return Result
    End Function

    Private Function UncheckAspect(ByVal userData As Double, _
                                        ByVal pathDisposed As Double, _
                                        ByVal syncObjectSet As Double, _
                                        ByVal pathCache As Integer) As Double
        'Converts geographic coordinates in degrees to grid coordinates of a zone
        'pathCache 1 returns X and 2 returns Y
        'Answer in meters
        Dim isDegree() As Double
        Dim Lng0 As Double, n As Double, t As Double, E As Double
        Dim rau As Double, v As Double, Lng1 As Double, Lng2 As Double, w As Double
        Dim m As Double, l As Double, u As Double
        Dim Lat As Double, Lon As Double

        UncheckAspect = 0

        ReDim isDegree(2)

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            Lng0 = 500000   ' Offset (FE)
            E = 6378245     'Semimajor 'a' axis

            'Longitude difference to the central meridian
            isDegree(2) = ((pathDisposed - syncObjectSet) / 180) * BatchBuildCommand() 'pi

            'Input 1
            isDegree(1) = (userData / 180) * BatchBuildCommand() 'pi

            ' isDegree(1) is the latitude and isDegree(2) the longitude minus the central
            ' meridian, both in radians. m and Lng2 are the cosine and sine of the latitude.
            m = Math.Cos(isDegree(1))    ' m is just an auxiliary variable.
            Lng2 = Math.Sin(isDegree(1))  'Lng2 is just an auxiliary variable.

            l = ((0.125 * m ^ 2 - 0.104) * m ^ 2 + 0.014) * m ^ 2
            Lng1 = ((0.00562 * m ^ 2 + 0.16358) * m ^ 2 - 0.08333) * m ^ 2 + 0.00139
            u = ((0.0000076 * m ^ 2 + 0.0025269) * m ^ 2 + 0.25) * m ^ 2 - 0.0416667


            v = ((0.000011025 * m ^ 2 - 0.0021217075) * m ^ 2 + 0.503906711) * E * 0.01

            rau = E / Math.Sqrt(1 - 0.0066934216 * Lng2 ^ 2)

            t = ((0.1429 * m ^ 2 - 0.1667) * m ^ 2 + 0.0361) * m ^ 2 - 0.0002
            n = ((0.004043 * m ^ 2 + 0.196743) * m ^ 2 - 0.166667) * m ^ 2 + 0.0083333
            w = (0.00112309 * m ^ 2 + 0.33333333) * m ^ 2 - 0.16666667

            ' Despite its name, Lon accumulates X: a series in the longitude difference plus E ×
            ' 0.99832453863 × latitude, which is the term the inverse divides out first. Lat
            ' likewise holds Y, shifted by the 500000 offset.
            Lon = (((l * isDegree(2) ^ 2 + Lng1) * isDegree(2) ^ 2 + u) * isDegree(2) ^ 2 + 0.5) * isDegree(2) ^ 2 * rau - v
            Lon = Lon * m * Lng2
            Lon = Lon + E * 0.99832453863 * isDegree(1)


            Lat = ((t * isDegree(2) ^ 2 + n) * isDegree(2) ^ 2 + w) * isDegree(2) ^ 2 + 1
            Lat = Lat * isDegree(2) * rau * m
            Lat = Lat + Lng0
            '--------------------------------------------------------------------------
            If pathCache = 1 Then
                ' pathCache 1 returns X from Lon and 2 returns Y from Lat; other values leave 0.
                UncheckAspect = Lon
            End If

            If pathCache = 2 Then
                UncheckAspect = Lat
            End If
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            UncheckAspect = 0
        End If

    End Function

    'BatchBuildCommand function computes the central meridian of a zone
    Private Function BatchBuildCommand(userData As Integer) As Integer
        ' Zone 1 gives 3, and zone 7 gives (7 - 1) × 6 + 3 = 39.
        BatchBuildCommand = (userData - 1) * 6 + 3
    End Function

    Public Function BatchBuildCommand(ByVal userData As Double, _
                           ByVal pathDisposed As Double, _
              ByVal syncObjectSet As Integer) As Double
        Dim i1 As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            ' userData is the latitude and pathDisposed the longitude, both sent with the zone's
            ' central meridian; 1 selects X.
            i1 = BatchBuildCommand(syncObjectSet)
            BatchBuildCommand = UncheckAspect(userData, pathDisposed, i1, 1)
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            BatchBuildCommand = 0
        End If
    End Function

    Public Function UncheckAspect(ByVal userData As Double, _
                           ByVal pathDisposed As Double, _
              ByVal syncObjectSet As Integer) As Double
        Dim i1 As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            i1 = BatchBuildCommand(syncObjectSet)
            ' The zone number is added in the millions: zone 7 with a series Y of 412345.6 returns
            ' 7412345.6. ChangeMethod and ExitDialog expect Y in this form.
            UncheckAspect = UncheckAspect(userData, pathDisposed, i1, 2) + syncObjectSet * 1000000
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            UncheckAspect = 0
        End If
    End Function

    Public Function ChangeMethod(userData As Double, _
                                ByVal pathDisposed As Double, _
                                ByVal syncObjectSet As Integer) As Double
        Dim i1 As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            i1 = BatchBuildCommand(syncObjectSet)
            ' This removes the zone prefix that UncheckAspect adds, so Y must include it, while X
            ' passes through unchanged. 1 selects latitude.
            pathDisposed = pathDisposed - syncObjectSet * 1000000
            ChangeMethod = BatchBuildCommand(userData, pathDisposed, i1, 1)
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            ChangeMethod = 0
        End If
    End Function

    Public Function ExitDialog(userData As Double, _
                                ByVal pathDisposed As Double, _
                                ByVal syncObjectSet As Integer) As Double
        Dim i1 As Integer

        If Not NetworkToken.cp Then
            Connection.BatchBuildCommand()
        End If

        If NetworkToken.cp Then
            i1 = BatchBuildCommand(syncObjectSet)
            pathDisposed = pathDisposed - syncObjectSet * 1000000
            ' 2 selects longitude, which already includes the zone's central meridian.
            ExitDialog = BatchBuildCommand(userData, pathDisposed, i1, 2)
        Else
            Dim dlg As New frmRegistration
            dlg.ShowDialog()
            ExitDialog = 0
        End If
    End Function
End Module
End Namespace
