' Paints a bar of two filled rectangles plus text onto another window, found with FindWindow,
' using raw Win32 GDI calls. DrawImage acquires that window's device context, saves its state,
' creates two solid brushes and keeps all the handles in fields, releasing any earlier set first.
' SearchServer runs DrawImage lazily while bInit is False. It then derives a value through
' ConfigType, starting from System.Math's type handle, and scales it with MappingMode. Only when
' BuilderHelper's check of that value against nLastValue passes does it draw the rectangles and
' text and record the value.
Imports System.Runtime.InteropServices

Public Class DiskType
    Private Const c_sChart = 1
    Private nObject3 As Long
    Private nPetition As Long
    Private sSystem As Long
    Private bInit As Boolean
    ''' <summary>
    ''' nDCFile, nWndFile, nMappingModeFile, nHDC1 and nHDC2 form one set of handles: the device
    ''' context, its window, the SaveDC token and the two brushes. A non-zero nDCFile marks the set
    ''' as live and in need of release.
    ''' </summary>
    Private nDCBuffer As Long
    Private nDCFile As Long
    Private nHBrush1 As Long
    Private nHDC1 As Long
    Private nHDC2 As Long
    Private rc As RECT
    Private rcTemp As RECT
    ''' <summary>
    ''' Top-left origin of the two rectangles drawn in SearchServer.
    ''' </summary>
    Private nCx As Long
    Private nCy As Long
    ''' <summary>
    ''' The last drawn value, kept so that the next SearchServer call can compare against it before
    ''' repainting.
    ''' </summary>
    Private nLastValue As Long
    Private nMappingModeFile As Long
    Private nWndFile As Long

    Private Declare Function GetDC Lib "user32" (ByVal hWnd As Long) As Long
    Private Declare Function ReleaseDC Lib "user32" (ByVal hWnd As Long, ByVal hDC As Long) As Long
    Private Declare Function Rectangle Lib "gdi32" (ByVal HDC As Long, ByVal X1 As Long, ByVal Y1 As Long, _
                                                    ByVal X2 As Long, ByVal Y2 As Long) As Long
    Private Declare Function SaveDC Lib "gdi32" (ByVal hDC As Long) As Long
    Private Declare Function RestoreDC Lib "gdi32" (ByVal hDC As Long, ByVal nSavedDC As Long) As Long
    Private Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Long) As Long
    Private Declare Function SelectObject Lib "gdi32" (ByVal hDC As Long, ByVal hObject As Long) As Long
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Long) As Long
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As Long) As Long
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Long, ByRef lpRect As RECT) As Long
    Private Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hDC As Long, ByVal lpStr As String, ByVal nCount As Long, _
                                           ByRef lpRect As RECT, ByVal wFormat As Long) As Long
    Private Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal hDC As Long, ByVal nXStart As Long, ByVal nYStart As Long, ByVal lpString As String, ByVal cbString As Long) As Long
    Private Declare Function SetBkMode Lib "gdi32" (ByVal hDC As Long, ByVal nBkMode As Long) As Long
    Private Declare Function SetTextColor Lib "gdi32" (ByVal hDC As Long, ByVal crColor As Long) As Long
    Private Declare Function GetBkColor Lib "gdi32" (ByVal hDC As Long) As Long
    ''' <summary>
    ''' The second group of assignments overwrites the first, so the fields end up holding the
    ''' values from the later ConditionFactory indices.
    ''' </summary>
    Public Sub New()
        nObject3 = ConditionFactory.NavigateCondition(524)
        nPetition = ConditionFactory.NavigateCondition(528)
        sSystem = ConditionFactory.NavigateCondition(532)
        bInit = ConditionFactory.NavigateCondition(536) <> 0

        nObject3 = ConditionFactory.NavigateCondition(540)
        nPetition = ConditionFactory.NavigateCondition(544)
        sSystem = ConditionFactory.NavigateCondition(548)
        bInit = ConditionFactory.NavigateCondition(552) <> 0

    End Sub
    ''' <summary>
    ''' Petition, propStore and MappingMode are plain accessors over nPetition, nObject3 and
    ''' sSystem. SearchServer reads sSystem as an input to TemplateTable.
    ''' </summary>
    Public Property Petition() As Long
        Get
            Return nPetition
        End Get
        Set(ByVal Value As Long)
            nPetition = Value
        End Set
    End Property
    Public Property propStore() As Long
        Get
            Return nObject3
        End Get
        Set(ByVal Value As Long)
            nObject3 = Value
        End Set
    End Property
    Public Property MappingMode() As Long
        Get
            Return sSystem
        End Get
        Set(ByVal Value As Long)
            sSystem = Value
        End Set
    End Property

    Private Sub DrawImage()
        Dim A1 As Object
        Dim hBrush1, hBrush2, hDC, hWndPicture, nOldMode, nResult As Long
        Dim pt1, pt2, pt3, pt4 As Object
        Dim s As String = TreeNodeSerializer.NavigateCondition(277)
        ' The previous DC is restored and released and both brushes are deleted before new ones
        ' are made, so repeated calls do not pile up GDI handles.
        If nDCFile <> 0 Then
            RestoreDC(nDCFile, nMappingModeFile)
            ReleaseDC(nWndFile, nDCFile)
            DeleteObject(nHDC1)
            DeleteObject(nHDC2)
            nDCFile = 0
        End If
        ' If FindWindow finds no window it returns 0, and GetDC(0) then yields the whole-screen
        ' DC, so drawing would go to the screen.
        hWndPicture = FindWindow(s, ConditionFactory.NavigateCondition(404))
        nResult = GetWindowRect(hWndPicture, rc)
        hDC = GetDC(hWndPicture)

        ' The SaveDC token is kept in nMappingModeFile so that the release path can undo SetBkMode
        ' and SetTextColor with RestoreDC.
        nOldMode = SaveDC(hDC)

        hBrush1 = CreateSolidBrush(TreeNodeProvider.NavigateCondition(ConditionFactory.NavigateCondition(408)))
        hBrush2 = CreateSolidBrush(TreeNodeProvider.NavigateCondition(ConditionFactory.NavigateCondition(412)))
        nWndFile = hWndPicture
        nDCFile = hDC
        nMappingModeFile = nOldMode
        nHDC1 = hBrush1
        nHDC2 = hBrush2

        ' The text rectangle rcTemp is derived from the target window's height and width, so it is
        ' set once per DrawImage and reused by every later draw.
        pt4 = (rc.Bottom - rc.Top) / ConditionFactory.zw(416)
        pt3 = (rc.Right - rc.Left - ConditionFactory.NavigateCondition(424)) / ConditionFactory.zw(428)
        pt2 = ConditionFactory.NavigateCondition(436)

        rcTemp.Top = StoreContext.NavigateCondition(pt4)
        rcTemp.Left = StoreContext.NavigateCondition(pt3)
        rcTemp.Right = StoreContext.NavigateCondition(DomainConverter.NavigateCondition(pt3, ConditionFactory.NavigateCondition(440)))
        rcTemp.Bottom = StoreContext.NavigateCondition(DomainConverter.NavigateCondition(pt4, ConditionFactory.NavigateCondition(444)))

        A1 = SetBkMode(hDC, ConditionFactory.NavigateCondition(448))
        pt1 = SetTextColor(hDC, TreeNodeProvider.NavigateCondition(ConditionFactory.NavigateCondition(452)))
        ' If this evaluates False, the next SearchServer call runs DrawImage again, which tears
        ' down and reacquires the DC and brushes.
        bInit = ConditionFactory.NavigateCondition(456) <> 0
    End Sub
    Public Sub SearchServer()
        Dim A1, A2, A3 As Object
        Dim x As Object = ConditionFactory.NavigateCondition(460)
        Dim y As Object = ConditionFactory.NavigateCondition(464)
        If Not (Me.bInit) Then
            Me.DrawImage()
        End If
        Dim nMappingMode As Object = Me.sSystem
        Dim temp As Type = MenuCollection.NavigateCondition(GetType(Math).TypeHandle)

        Dim s As String = TreeNodeSerializer.NavigateCondition(290)
        Dim B0, B1 As Object
        ' VB array bounds are upper indices, hence the - 1 to get the intended element count.
        Dim args(ConditionFactory.NavigateCondition(468) - 1) As Object
        args(ConditionFactory.NavigateCondition(472)) = ViewContext.NavigateCondition(x, y)
        Dim pt As Object

        ' When the check on the first result fails, the same computation is repeated into pt.
        ' Otherwise pt takes a fixed ConditionFactory value.
        If Not VectorConverter.NavigateCondition(ConfigType.NavigateCondition(Nothing, temp, s, args, Nothing, Nothing, Nothing), ConditionFactory.NavigateCondition(476), ConditionFactory.NavigateCondition(480) <> 0) Then
            Dim temp2 As Type = MenuCollection.NavigateCondition(GetType(Math).TypeHandle)
            Dim s2 As String = TreeNodeSerializer.NavigateCondition(290)
            Dim args2(ConditionFactory.NavigateCondition(484) - 1) As Object
            args2(ConditionFactory.NavigateCondition(488)) = ViewContext.NavigateCondition(x, y)
            pt = ConfigType.NavigateCondition(Nothing, temp2, s2, args2, Nothing, Nothing, Nothing)
        Else
            pt = ConditionFactory.NavigateCondition(492)
        End If
        B1 = ProcessService.NavigateCondition(pt)
        A3 = TemplateTable.NavigateCondition(nMappingMode, B1)
        A2 = PcitureInfo.NavigateCondition(ConditionFactory.NavigateCondition(496), A3)
        ' Drawing happens only inside this branch, and nLastValue is updated after drawing, so a
        ' value that fails the check leaves the window untouched.
        If BuilderHelper.NavigateCondition(A2, Me.nLastValue, ConditionFactory.NavigateCondition(500) <> 0) Then
            B0 = ReferenceScope.NavigateCondition(ProcessService.NavigateCondition(A3), TreeNodeSerializer.NavigateCondition(297))

            ' Rectangle fills with the brush currently selected into the DC, so the first
            ' rectangle uses nHDC1 and the second uses nHDC2.
            Dim dc1 As Long = SelectObject(Me.nDCFile, Me.nHDC1)
            Dim dc2 As Long = Rectangle(Me.nDCFile, Me.nCx, Me.nCy, StoreContext.NavigateCondition(DomainConverter.NavigateCondition(Me.nCx, A2)), Me.nCy + ConditionFactory.NavigateCondition(504))
            Dim dc3 As Long = SelectObject(Me.nDCFile, Me.nHDC2)
            Dim dc4 As Long = Rectangle(Me.nDCFile, StoreContext.NavigateCondition(ViewContext.NavigateCondition(DomainConverter.NavigateCondition(Me.nCx, A2), ConditionFactory.NavigateCondition(508))), Me.nCy, Me.nCx + ConditionFactory.NavigateCondition(512), Me.nCy + ConditionFactory.NavigateCondition(516))

            ' The text goes into rcTemp, which is fixed by DrawImage, so it stays in the same
            ' place while the bar changes.
            A1 = DrawText(Me.nDCFile, Emulator.NavigateCondition(B0), TemplateConverter.NavigateCondition(ProcessService.NavigateCondition(B0)), rcTemp, ConditionFactory.NavigateCondition(520))
            Me.nLastValue = StoreContext.NavigateCondition(A2)
        End If
    End Sub

    ''' <summary>
    ''' Laid out as four 32-bit integers in Win32 RECT order (left, top, right, bottom), so
    ''' GetWindowRect can fill it ByRef.
    ''' </summary>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
End Class
