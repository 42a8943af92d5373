' Draws a progress bar and a text label onto a window that FindWindow locates by class name, using
' raw GDI calls. Draw is the entry point. On first use it runs Initialize, which gets the window's
' device context, two solid brushes and a text rectangle, and stores them in fields for later
' calls. Each Draw scales CurrentValue by a factor taken from a late-bound System.Math call and
' turns the result into a bar width. It repaints the filled part, the remaining part and a text
' label only when a check of that width against the previously drawn width passes.
Imports RFNcore

Public Class BitmapSet

    Private Const Transparent As Integer = 1

    ''' <summary>
    ''' The first four fields hold the public range, the current value and the lazy-setup flag. The
    ''' remaining fields cache the GDI handles and geometry that Initialize sets up and Draw reuses
    ''' on every call.
    ''' </summary>
    Private _minimum As Long
    Private _maximum As Long
    Private _currentValue As Long
    Private _initialized As Boolean
    Private _windowHandle As Long
    Private _deviceContext As Long
    Private _savedState As Long
    Private _fillBrush As Long
    Private _backBrush As Long
    Private _windowRect As RECT
    Private _textRect As RECT
    Private _barLeft As Long
    Private _barTop As Long
    Private _lastWidth As Long
    Private _oldColor As Long

    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Long) As Long
    Private Declare Function Rectangle Lib "gdi32" (ByVal hdc As Long, ByVal x1 As Long, ByVal y1 As Long, ByVal x2 As Long, ByVal y2 As Long) As Long
    Private Declare Function SaveDC Lib "gdi32" (ByVal hdc As Long) As Long
    Private Declare Function RestoreDC Lib "gdi32" (ByVal hdc As Long, ByVal nSavedDC As Long) As Long
    Private Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Long) As Long
    Private Declare Function SelectObject Lib "gdi32" (ByVal hdc As Long, ByVal hObject As Long) As Long
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Long) As Long
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As Long) As Long
    Private Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Long, ByRef lpRect As RECT) As Long
    Private Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As Long, ByVal lpStr As String, ByVal nCount As Long, ByVal lpRect As RECT, ByVal wFormat As Long) As Long
    Private Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal hdc As Long, ByVal x As Long, ByVal y As Long, ByVal lpString As String, ByVal nCount As Long) As Long
    Private Declare Function SetBkMode Lib "gdi32" (ByVal hdc As Long, ByVal nBkMode As Long) As Long
    Private Declare Function SetTextColor Lib "gdi32" (ByVal hdc As Long, ByVal crColor As Long) As Long
    Private Declare Function GetBkColor Lib "gdi32" (ByVal hdc As Long) As Long

    ''' <summary>
    ''' Seeds the range, current value and initialized flag from SolutionSite lookups. The resulting
    ''' _initialized value decides whether the first Draw runs Initialize.
    ''' </summary>
    Public Sub New()
        _minimum = SolutionSite.ReduceProject(4844)
        _maximum = SolutionSite.ReduceProject(4848)
        _currentValue = SolutionSite.ReduceProject(4852)
        _initialized = SolutionSite.ReduceProject(4856)
        _minimum = SolutionSite.ReduceProject(4860)
        _maximum = SolutionSite.ReduceProject(4864)
        _currentValue = SolutionSite.ReduceProject(4868)
        _initialized = SolutionSite.ReduceProject(4872)
    End Sub

#Region "Properties"

    Public Property Maximum As Long
        Get
            Return _maximum
        End Get
        Set(newValue As Long)
            _maximum = newValue
        End Set
    End Property

    Public Property Minimum As Long
        Get
            Return _minimum
        End Get
        Set(newValue As Long)
            _minimum = newValue
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not repaint; the new value reaches the screen only on the next Draw call.
    ''' </summary>
    Public Property CurrentValue As Long
        Get
            Return _currentValue
        End Get
        Set(newValue As Long)
            _currentValue = newValue
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Draw calls this whenever _initialized is false, so the flag assigned at the end decides
    ''' whether these handles are acquired again on later calls.
    ''' </summary>
    Private Sub Initialize()

        Dim bkModeResult As Object
        Dim fillBrush, backBrush, hdc, hwnd, savedState, rectResult As Long
        Dim textColorResult, spare, textLeft, textTop As Object

        ' FindWindow returns 0 when no window matches. The calls that follow then use that zero
        ' handle, and GetDC(0) returns a device context for the whole screen.
        hwnd = FindWindow(VectorDesigner.ReduceProject(4983), SolutionSite.ReduceProject(4724))
        ' GetWindowRect fills _windowRect in screen coordinates. Only the width and height derived
        ' from it are used below, to place the text.
        rectResult = GetWindowRect(hwnd, _windowRect)
        hdc = GetDC(hwnd)
        ' SaveDC pushes the current DC state and returns its level number, which RestoreDC
        ' accepts.
        savedState = SaveDC(hdc)
        fillBrush = CreateSolidBrush(AspectSite.ReduceProject(SolutionSite.ReduceProject(4728)))
        backBrush = CreateSolidBrush(AspectSite.ReduceProject(SolutionSite.ReduceProject(4732)))
        ' The DC and both brushes are kept in fields because Draw selects them on every later call
        ' without creating them again.
        _deviceContext = hdc
        _fillBrush = fillBrush
        _backBrush = backBrush
        ' The text origin comes from the window size: top is the height divided by a lookup value,
        ' and left is the width minus an offset, divided by another. For instance, a
        ' 400-pixel-wide window with an offset of 100 and a divisor of 2 gives a left of 150.
        textTop = (_windowRect.Bottom - _windowRect.Top) / SolutionSite.aaa(4736)
        textLeft = (_windowRect.Right - _windowRect.Left - SolutionSite.ReduceProject(4744)) / SolutionSite.aaa(4748)
        spare = SolutionSite.ReduceProject(4756)
        ' ActivatorEventArgs.ReduceProject turns each computed Object into the integer stored in
        ' the RECT. Right and bottom are derived from left and top combined with lookup values.
        _textRect.Top = ActivatorEventArgs.ReduceProject(textTop)
        _textRect.Left = ActivatorEventArgs.ReduceProject(textLeft)
        _textRect.Right = ActivatorEventArgs.ReduceProject(XmlFileQueue.ReduceProject(textLeft, SolutionSite.ReduceProject(4760)))
        _textRect.Bottom = ActivatorEventArgs.ReduceProject(XmlFileQueue.ReduceProject(textTop, SolutionSite.ReduceProject(4764)))
        ' The background mode and text colour are set on the DC once here, and they then apply to
        ' each DrawText call in Draw.
        bkModeResult = SetBkMode(hdc, SolutionSite.ReduceProject(4768))
        textColorResult = SetTextColor(hdc, AspectSite.ReduceProject(SolutionSite.ReduceProject(4772)))

        _initialized = SolutionSite.ReduceProject(4776)

    End Sub

    ''' <summary>
    ''' Rendering
    ''' </summary>
    Public Sub Draw()

        Dim drawResult, barWidth, scaledValue As Object
        ' StubFactory.ReduceProject combines numerator and denominator into the single argument
        ' for the Math call below.
        Dim numerator As Object = SolutionSite.ReduceProject(4780)
        Dim denominator As Object = SolutionSite.ReduceProject(4784)

        ' This is the lazy setup: any Draw made while the flag is false first acquires the DC, the
        ' brushes and the text rectangle.
        If Not _initialized Then
            Initialize()
        End If

        Dim currentValue As Object = _currentValue
        ' A System.Math method, chosen by name at runtime, is invoked late-bound on the
        ' difference of numerator and denominator. Its result becomes the scale factor applied
        ' to the current value.
        Dim mathType As Type = ImageContext.ReduceProject(GetType(Math).TypeHandle)
        Dim methodName As String = VectorDesigner.ReduceProject(4996)
        Dim percentText, factor As Object
        Dim arguments As Object() = New Object(SolutionSite.ReduceProject(4788) - 1) {}
        arguments(SolutionSite.ReduceProject(4792)) = StubFactory.ReduceProject(numerator, denominator)

        Dim rounded As Object
        ' The first call's result goes to a helper check together with a lookup value and a flag.
        ' If the check fails, the same Math call is repeated and its result is used; otherwise a
        ' fixed lookup value is used.
        If Not AssistantAttribute.ReduceProject(SelectionInfo.ReduceProject(Nothing, mathType, methodName, arguments, Nothing, Nothing, Nothing), SolutionSite.ReduceProject(4796), CBool(SolutionSite.ReduceProject(4800))) Then
            Dim retryType As Type = ImageContext.ReduceProject(GetType(Math).TypeHandle)
            Dim retryName As String = VectorDesigner.ReduceProject(4996)
            Dim retryArguments As Object() = New Object(SolutionSite.ReduceProject(4804) - 1) {}
            retryArguments(SolutionSite.ReduceProject(4808)) = StubFactory.ReduceProject(numerator, denominator)
            rounded = SelectionInfo.ReduceProject(Nothing, retryType, retryName, retryArguments, Nothing, Nothing, Nothing)
        Else
            rounded = SolutionSite.ReduceProject(4812)
        End If

        ' The chosen result becomes the factor, and DeploymentConverter combines it with the
        ' current value to give scaledValue. DomainDesigner then maps scaledValue and a lookup
        ' value to the bar width.
        factor = CommandTable.ReduceProject(rounded)

        scaledValue = DeploymentConverter.ReduceProject(currentValue, factor)

        barWidth = DomainDesigner.ReduceProject(SolutionSite.ReduceProject(4816), scaledValue)

        ' Repainting happens only when the check on the new width and _lastWidth passes. Because
        ' _lastWidth changes only inside this block, a call whose width fails the check draws
        ' nothing.
        If BookmarkConverter.ReduceProject(barWidth, _lastWidth, CBool(SolutionSite.ReduceProject(4820))) Then

            ' The label is built from the scaled value and a format string fetched from
            ' VectorDesigner.
            percentText = StreamStack.ReduceProject(CommandTable.ReduceProject(scaledValue), VectorDesigner.ReduceProject(5003))

            ' Rectangle paints with whichever brush is currently selected, so each SelectObject
            ' must come before the rectangle it colours.
            SelectObject(_deviceContext, _fillBrush)

            ' The filled part starts at _barLeft, and its right edge is derived from _barLeft and
            ' barWidth.
            Rectangle(_deviceContext, _barLeft, _barTop, ActivatorEventArgs.ReduceProject(XmlFileQueue.ReduceProject(_barLeft, barWidth)), _barTop + SolutionSite.ReduceProject(4824))

            SelectObject(_deviceContext, _backBrush)

            ' The unfilled part starts at the filled part's right edge adjusted by a lookup
            ' offset, and it ends at _barLeft plus a fixed extent.
            Rectangle(_deviceContext, ActivatorEventArgs.ReduceProject(StubFactory.ReduceProject(XmlFileQueue.ReduceProject(_barLeft, barWidth), SolutionSite.ReduceProject(4828))), _barTop, _barLeft + SolutionSite.ReduceProject(4832), _barTop + SolutionSite.ReduceProject(4836))

            ' DrawText writes the label into _textRect using the mode and colour set in
            ' Initialize. The character count is derived from the label itself.
            drawResult = DrawText(_deviceContext, SelectionSerializer.ReduceProject(percentText), XmlFileToken.ReduceProject(CommandTable.ReduceProject(percentText)), _textRect, SolutionSite.ReduceProject(4840))

            ' Storing the drawn width gives the next Draw the value its repaint check compares
            ' against.
            _lastWidth = ActivatorEventArgs.ReduceProject(barWidth)

        End If

    End Sub

    ''' <summary>
    ''' The field order and the 32-bit Integer fields match the Win32 RECT layout that GetWindowRect
    ''' writes into; reordering them would scramble the coordinates.
    ''' </summary>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

End Class
