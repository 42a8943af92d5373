' Computes angular values from north/east coordinate pairs. OrderBookmark turns the coordinate
' differences between two points, and their signs, into a direction. ReduceProject calls it for
' both legs of a three-point path, combines the two directions and wraps the result into range.
' Both functions first make sure ContextDictionary.fo is set, calling ClientFactory.ReduceProject
' when it is not. If the flag is still unset, they show a dialog and return a fixed looked-up
' value.
Imports System.Windows.Forms

Module ToolbarEventArgs

    Public Function ReduceProject(ByVal north1 As Double, ByVal east1 As Double, ByVal north2 As Double, ByVal east2 As Double, ByVal north3 As Double, ByVal east3 As Double) As Double

        Dim result As Double
        Dim _XY_ As Double
        Dim _YZ_ As Double
        Dim _XYZ_ As Double

        ' The flag is checked again afterwards, so this call only matters for its effect on the
        ' flag; its return value is ignored.
        If Not ContextDictionary.fo Then
            Dim checkResult As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo = True Then

            ' _a_ scales every adjustment below and is built the same way in OrderBookmark, so the
            ' two functions agree.
            Dim _a_ As Double = DriveQueue.aaa(5452) * DirectoryDesigner.ReduceProject(DriveQueue.aaa(5460))

            _XY_ = OrderBookmark(north1, east1, north2, east2)
            _YZ_ = OrderBookmark(north2, east2, north3, east3)

            ' Special cases apply when one leg's direction equals a looked-up value; otherwise the
            ' result is _a_ minus the difference of the two directions.
            If _YZ_ = DriveQueue.aaa(5468) Then
                _XYZ_ = _a_ - (_a_ * DriveQueue.aaa(5476) - _XY_)
            ElseIf _XY_ = DriveQueue.aaa(5484) Then
                _XYZ_ = _a_ - (_YZ_ - _a_ * DriveQueue.aaa(5492))
            Else
                _XYZ_ = _a_ - (_YZ_ - _XY_)
            End If

            ' Results outside the range are shifted by a multiple of _a_ to bring them back into
            ' it.
            If _XYZ_ < DriveQueue.aaa(5500) Then _XYZ_ = DriveQueue.aaa(5508) * _a_ + _XYZ_
            If _XYZ_ > DriveQueue.aaa(5516) * _a_ Then _XYZ_ -= DriveQueue.aaa(5524) * _a_

            result = _XYZ_

        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            result = DriveQueue.aaa(5532)
        End If

        Return result


    End Function

    Public Function OrderBookmark(ByVal north1 As Double, ByVal east1 As Double, ByVal north2 As Double, ByVal east2 As Double) As Double

        Dim st As Double
        Dim tan As Double = DriveQueue.aaa(5540)
        Dim _dY_ As Double
        Dim _dX_ As Double

        If Not ContextDictionary.fo Then
            Dim checkResult As Boolean = ClientFactory.ReduceProject()
        End If

        If ContextDictionary.fo = True Then


            Dim _a_ As Double = DriveQueue.aaa(5552) * DirectoryDesigner.ReduceProject(DriveQueue.aaa(5560))

            _dY_ = north2 - north1
            _dX_ = east2 - east1

            ' A near-zero east difference is handled without dividing by _dX_; if _dY_ is also
            ' near zero, tan keeps its initial value.
            If ClientDesigner.ReduceProject(_dX_) <= DriveQueue.aaa(5568) Then
                If _dY_ > DriveQueue.aaa(5576) Then st = _a_ / DriveQueue.aaa(5584)
                If _dY_ < DriveQueue.aaa(5592) Then st = DriveQueue.aaa(5600) * _a_ / DriveQueue.aaa(5608)
                If Not (ClientDesigner.ReduceProject(_dY_) <= DriveQueue.aaa(5616)) Then tan = st
            Else
                ' The base value comes from _dY_ / _dX_, then is moved by _a_ offsets according to
                ' the signs of _dX_ and _dY_.
                st = DirectoryDesigner.ReduceProject(ClientDesigner.ReduceProject(_dY_ / _dX_))
                If _dX_ < DriveQueue.aaa(5624) And _dY_ > DriveQueue.aaa(5632) Then st = _a_ - st
                If _dX_ < DriveQueue.aaa(5640) And _dY_ < DriveQueue.aaa(5648) Then st = _a_ + st
                If _dX_ < DriveQueue.aaa(5656) And _dY_ = DriveQueue.aaa(5664) Then st = _a_
                If _dX_ > DriveQueue.aaa(5672) And _dY_ < DriveQueue.aaa(5680) Then st = DriveQueue.aaa(5688) * _a_ - st
                If _dX_ > DriveQueue.aaa(5696) And _dY_ = DriveQueue.aaa(5704) Then st = DriveQueue.aaa(5712)
                tan = st
            End If
        Else
            Dim answer As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection())
            tan = DriveQueue.aaa(5720)
        End If

        Return tan

    End Function

End Module
