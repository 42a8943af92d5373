''' <summary>
''' Paints a percentage bar and caption directly onto another window's device context, found by
''' class name. OrderBookmark is the entry point. It sets up drawing state on first use and repaints
''' only when the bar length changes.
''' </summary>
Public Class PackageContext
    Private Declare Function GetBkColor Lib "gdi32" Alias "GetBkColor" (ByVal queueFilters As Long) As Long
    Private Declare Function SetTextColor Lib "gdi32" Alias "SetTextColor" (ByVal windowWrapper As Long, ByVal queueFlags As Long) As Long
    Private Declare Function SetBkMode Lib "gdi32" Alias "SetBkMode" (ByVal taskMessages As Long, ByVal windowInstance As Long) As Long
    ''' <summary>
    ''' The A aliases pass ANSI strings, so characters outside the current code page do not draw as
    ''' typed.
    ''' </summary>
    Private Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal eventListener As Long, ByVal propertySet As Long, ByVal layoutTable As Long, ByVal driveInstance As String, ByVal tableInstance As Long) As Long
    ''' <summary>
    ''' Field order in AssistantInfo must stay as is, because the rectangle is passed to user32 by
    ''' field position.
    ''' </summary>
    Private Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal optionsHandle As Long, ByVal connectionTable As String, ByVal accountCollection As Long, ByVal menuHandle As AssistantInfo, ByVal bookmarkContext As Long) As Long
    Private Declare Function GetWindowRect Lib "user32" Alias "GetWindowRect" (ByVal urlWindow As Long, ByVal fieldContext As AssistantInfo) As Long
    ' This API will search all top level windows to find a window whose
    ' class name matches the parameter.
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal queueDialog As String, ByVal taskQuery As Long) As Long
    Private Declare Function DeleteObject Lib "gdi32" Alias "DeleteObject" (ByVal workspaceHelper As Long) As Long
    Private Declare Function SelectObject Lib "gdi32" Alias "SelectObject" (ByVal indexerInstance As Long, ByVal listSet As Long) As Long
    Private Declare Function CreateSolidBrush Lib "gdi32" Alias "CreateSolidBrush" (ByVal windowService As Long) As Long
    Private Declare Function SaveDC Lib "gdi32" Alias "SaveDC" (ByVal parserID As Long) As Long
    Private Declare Function RestoreDC Lib "gdi32" Alias "RestoreDC" (ByVal packageDictionary As Long, ByVal assistantWindow As Long) As Long
    Private Declare Function Rectangle Lib "gdi32" Alias "Rectangle" (ByVal urlLog As Long, ByVal presentationEvent As Long, ByVal frameworkEvent As Long, ByVal logInstance As Long, ByVal indexerLog As Long) As Long
    Private Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal listWrapper As Long) As Long

#Region " Private Members "

    Private Const lockInitialized As Integer = 1
    Private storedValue As Long
    Private logSet As Long
    Private windowCollection As Long
    Private initialized As Boolean
    Private outputID As Long
    Private urlInstance As Long
    Private optionsInstance As Long
    Private wrapperSet As Long
    Private urlID As Long
    Private windowRect As AssistantInfo
    Private textRect As AssistantInfo
    Private windowHeader As Long
    Private timerPosition As Long
    Private logPosition As Long
    Private addressInstance As Long

#End Region


    ''' <summary>
    ''' Each field is assigned twice. The second assignment of each pair is the value that stays.
    ''' </summary>
    Public Sub New()
        storedValue = DriveQueue.ReduceProject(4836)
        logSet = DriveQueue.ReduceProject(4840)
        windowCollection = DriveQueue.ReduceProject(4844)
        initialized = DriveQueue.ReduceProject(4848) <> 0
        storedValue = DriveQueue.ReduceProject(4852)
        logSet = DriveQueue.ReduceProject(4856)
        windowCollection = DriveQueue.ReduceProject(4860)
        initialized = DriveQueue.ReduceProject(4864) <> 0
    End Sub

    Public Property CloneMemory() As Long
        Get
            Return logSet
        End Get
        Set(ByVal value As Long)
            logSet = value
        End Set
    End Property

    Public Property FreeReference() As Long
        Get
            Return storedValue
        End Get
        Set(ByVal value As Long)
            storedValue = value
        End Set
    End Property

    ''' <summary>
    ''' This value is the scale that OrderBookmark multiplies the ratio by to get the bar length.
    ''' </summary>
    Public Property UncheckView() As Long
        Get
            Return windowCollection
        End Get
        Set(ByVal value As Long)
            windowCollection = value
        End Set
    End Property

    ''' <summary>
    ''' The sizes are read once from the target window's rectangle here. A later resize of that
    ''' window has no effect until Initialize runs again.
    ''' </summary>
    Private Sub Initialize()
        Dim bkModeResult As Object
        Dim backBrush, foreBrush, hdc, hWnd, savedState, rectResult As Long
        Dim textColorResult, pointScale, width, height As Object

        ' Find the target window by its class name
        Dim className As String = OutlineProvider.ReduceProject(4974)
        hWnd = FindWindow(className, CLng(DriveQueue.ReduceProject(4716)))
        rectResult = GetWindowRect(hWnd, windowRect)

        ' Get the device context of the window
        hdc = GetDC(hWnd)
        savedState = SaveDC(hdc)

        ' Create the brushes
        backBrush = CreateSolidBrush(CLng(MenuDictionary.ReduceProject(DriveQueue.ReduceProject(4720))))
        foreBrush = CreateSolidBrush(CLng(MenuDictionary.ReduceProject(DriveQueue.ReduceProject(4724))))

        ' Work out the size of the client
        height = (windowRect.outputID - windowRect.logSet) / DriveQueue.aaa(4728)
        width = (windowRect.windowCollection - windowRect.lockInitialized - DriveQueue.ReduceProject(4736)) / DriveQueue.aaa(4740)
        pointScale = DriveQueue.ReduceProject(4748)

        ' Initialize the rectangle coordinates
        textRect.logSet = StoreFactory.ReduceProject(height)
        textRect.lockInitialized = StoreFactory.ReduceProject(width)
        textRect.windowCollection = StoreFactory.ReduceProject(DialogQueue.ReduceProject(width, DriveQueue.ReduceProject(4752)))
        textRect.outputID = StoreFactory.ReduceProject(DialogQueue.ReduceProject(height, DriveQueue.ReduceProject(4756)))

        ' Set background mode and text color
        bkModeResult = SetBkMode(hdc, CLng(DriveQueue.ReduceProject(4760)))
        textColorResult = SetTextColor(hdc, CLng(MenuDictionary.ReduceProject(DriveQueue.ReduceProject(4764))))

        ' OrderBookmark calls Initialize again on every call until this leaves initialized true.
        initialized = DriveQueue.ReduceProject(4768) <> 0
    End Sub


    ''' <summary>
    ''' Draws the bar for UncheckView divided by a Math result of current minus total.
    ''' </summary>
    Public Sub OrderBookmark()
        Dim drawResult, scaledValue, product As Object
        Dim current As Object = DriveQueue.ReduceProject(4772)
        Dim total As Object = DriveQueue.ReduceProject(4776)

        ' Are we already initialized?
        If Not initialized Then
            ' No, so initialize
            Me.Initialize()
        End If

        Dim scale As Object = windowCollection
        Dim mathType As Type = PaneTable.ReduceProject(GetType(Math).TypeHandle)
        Dim methodName As String = OutlineProvider.ReduceProject(4987)
        Dim caption, roundedValue As Object
        Dim arguments As Object() = New Object(DriveQueue.ReduceProject(4780) - 1) {}
        arguments(DriveQueue.ReduceProject(4784)) = NetworkType.ReduceProject(current, total)
        Dim ratio As Object
        ' When this check fails, the same Math method is invoked again through reflection to get
        ' the divisor. Otherwise a fixed value is used.
        If Not DockingPaneLayout.ReduceProject(Activity.ReduceProject(Nothing, mathType, methodName, arguments, Nothing, Nothing, Nothing), DriveQueue.ReduceProject(4788), DriveQueue.ReduceProject(4792) <> 0) Then
            Dim retryType As Type = PaneTable.ReduceProject(GetType(Math).TypeHandle)
            Dim retryName As String = OutlineProvider.ReduceProject(4987)
            Dim retryArguments As Object() = New Object(DriveQueue.ReduceProject(4796) - 1) {}
            retryArguments(DriveQueue.ReduceProject(4800)) = NetworkType.ReduceProject(current, total)
            ratio = Activity.ReduceProject(Nothing, retryType, retryName, retryArguments, Nothing, Nothing, Nothing)
        Else
            ratio = DriveQueue.ReduceProject(4804)
        End If
        roundedValue = XmlFileCollection.ReduceProject(ratio)
        product = MemoryDictionary.ReduceProject(scale, roundedValue)
        scaledValue = StubStream.ReduceProject(DriveQueue.ReduceProject(4808), product)

        ' Only redraw when the value has changed
        If MethodResolver.ReduceProject(scaledValue, logPosition, DriveQueue.ReduceProject(4812) <> 0) Then
            caption = QueueInvoker.ReduceProject(XmlFileCollection.ReduceProject(product), OutlineProvider.ReduceProject(4994))

            ' Draw the filled part of the bar
            Dim firstSelect As Long = SelectObject(urlInstance, wrapperSet)
            ' The filled part ends at windowHeader plus the scaled length. The remaining part
            ' starts from that same end plus an offset, so moving one edge means moving the other.
            Dim filledResult As Long = Rectangle(urlInstance, windowHeader, timerPosition, StoreFactory.ReduceProject(DialogQueue.ReduceProject(windowHeader, scaledValue)), timerPosition + DriveQueue.ReduceProject(4816))

            ' Draw the remaining part of the bar
            Dim secondSelect As Long = SelectObject(urlInstance, urlID)
            Dim remainingResult As Long = Rectangle(urlInstance, StoreFactory.ReduceProject(NetworkType.ReduceProject(DialogQueue.ReduceProject(windowHeader, scaledValue), DriveQueue.ReduceProject(4820))), timerPosition, windowHeader + DriveQueue.ReduceProject(4824), timerPosition + DriveQueue.ReduceProject(4828))

            ' Draw the caption
            Dim hdc As Long = urlInstance
            Dim text As String = ResourceOptions.ReduceProject(caption)
            ' DrawText draws only as many characters as this count allows, so the count must come
            ' from the same caption as the text.
            drawResult = DrawText(hdc, text, CLng(StoreConverter.ReduceProject(XmlFileCollection.ReduceProject(caption))), textRect, CLng(DriveQueue.ReduceProject(4832)))
            logPosition = StoreFactory.ReduceProject(scaledValue)
        End If
    End Sub


    ''' <summary>
    ''' The fields follow the RECT order of left, top, right, bottom. Heights are read as outputID
    ''' minus logSet, and widths as windowCollection minus lockInitialized.
    ''' </summary>
    Private Structure AssistantInfo
        ' These variables hold all size info
        Public lockInitialized As Long
        Public logSet As Long
        Public windowCollection As Long
        Public outputID As Long
    End Structure


End Class
