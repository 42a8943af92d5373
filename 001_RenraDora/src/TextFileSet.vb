Friend Module TextFileSet

    Public lockInitialized As Boolean = (DriveQueue.ReduceProject(3828) <> 0)

    Public Function ReduceProject() As Boolean

        LineLoader.fz = (DriveQueue.ReduceProject(3004) <> 0)
        Dim set1 As Boolean = (DriveQueue.ReduceProject(3008) <> 0)
        TemplateScope.ga = (DriveQueue.ReduceProject(3012) <> 0)
        If Not ContextDictionary.fe.ReduceProject() Then
            Dim res As Windows.Forms.DialogResult = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            set1 = (DriveQueue.ReduceProject(3016) <> 0)
        End If
        Return set1

    End Function

    Public Function ReduceProject(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3220)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3224) <> 0)
        Dim mode As String = DiskCollection.zr(val, flag)
        Return EncodeText(CloneMemory(mode))

    End Function

    Public Function OrderBookmark(ByRef text As String) As String

        Dim pagelevel As Int32 = DriveQueue.ReduceProject(3228)
        Dim mode As String = DiskCollection.zr(pagelevel, lockInitialized)
        Return EncodeText(FreeReference(mode))

    End Function

    Public Function UnregisterProject(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3232)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3236) <> 0)
        Dim mode As String = DiskCollection.zr(val, flag)

        Return EncodeText(UncheckView(mode))

    End Function
    Public Function DisposeAspect(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3240)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3244) <> 0)
        Return DiskCollection.zr(val, flag)

    End Function

    Private Function CloneMemory(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3248)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3252) <> 0)
        Dim res As String = DiskCollection.zr(val, flag)
        val = DriveQueue.ReduceProject(3256)
        flag = (DriveQueue.ReduceProject(3260) <> 0)
        Return DiskCollection.zr(val, flag)

    End Function

    Private Function FreeReference(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3264)
        Dim res As String = DiskCollection.zr(val, lockInitialized)
        val = DriveQueue.ReduceProject(3268)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3272) <> 0)
        Return DiskCollection.zr(val, flag)

    End Function

    Private Function UncheckView(ByRef text As String) As String

        Dim val As Int32 = DriveQueue.ReduceProject(3276)
        Dim flag As Boolean = (DriveQueue.ReduceProject(3280) <> 0)
        Dim res As String = DiskCollection.zr(val, flag)
        val = DriveQueue.ReduceProject(3284)
        flag = (DriveQueue.ReduceProject(3288) <> 0)
        Return DiskCollection.zr(val, flag)

    End Function


    Public Function EncodeText(ByVal text As String) As String

        Dim sourceText As String = text
        Dim len As Int64 = XmlFileLoader.ReduceProject(sourceText)
        Dim newText As String = ""
        Dim res As String

        For i As Int32 = DriveQueue.ReduceProject(3292) To len Step DriveQueue.ReduceProject(3432)

            res = PcitureStream.ReduceProject(sourceText, i, DriveQueue.ReduceProject(3296))
            If DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3300), (DriveQueue.ReduceProject(3304) <> 0)), (DriveQueue.ReduceProject(3308) <> 0)) = DriveQueue.ReduceProject(3312) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3316), lockInitialized)
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3320), (DriveQueue.ReduceProject(3324) <> 0)), (DriveQueue.ReduceProject(3328) <> 0)) = DriveQueue.ReduceProject(3332) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3336), (DriveQueue.ReduceProject(3340) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3344), (DriveQueue.ReduceProject(3348) <> 0)), (DriveQueue.ReduceProject(3352) <> 0)) = DriveQueue.ReduceProject(3356) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3360), (DriveQueue.ReduceProject(3364) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3368), (DriveQueue.ReduceProject(3372) <> 0)), (DriveQueue.ReduceProject(3376) <> 0)) = DriveQueue.ReduceProject(3380) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3384), lockInitialized)
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3388), (DriveQueue.ReduceProject(3392) <> 0)), (DriveQueue.ReduceProject(3396) <> 0)) = DriveQueue.ReduceProject(3400) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3404), (DriveQueue.ReduceProject(3408) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3412), (DriveQueue.ReduceProject(3416) <> 0)), (DriveQueue.ReduceProject(3420) <> 0)) = DriveQueue.ReduceProject(3424) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3428), lockInitialized)
            End If

            newText = TreeNodeList.ReduceProject(newText, res)
        Next

        sourceText = ReverseText(newText)
        newText = ""

        Dim j As Integer
        j = DriveQueue.ReduceProject(3436)

        While DeviceLoader.ReduceProject(sourceText, "", DriveQueue.ReduceProject(3508) <> 0) <> DriveQueue.ReduceProject(3512)
            Dim mod1 As Int32 = j Mod DriveQueue.ReduceProject(3440)

            If j = DriveQueue.ReduceProject(3444) Then
                newText = TreeNodeList.ReduceProject(newText, XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3448)))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3452))
                newText = TreeNodeList.ReduceProject(newText, ReverseText(XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3456))))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3460))
                j += DriveQueue.ReduceProject(3464)
            ElseIf mod1 = DriveQueue.ReduceProject(3468) And XmlFileLoader.ReduceProject(sourceText) > DriveQueue.ReduceProject(3472) Then
                newText = TreeNodeList.ReduceProject(newText, XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3476)))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3480))
                j += DriveQueue.ReduceProject(3484)
            ElseIf mod1 = DriveQueue.ReduceProject(3488) And XmlFileLoader.ReduceProject(sourceText) > DriveQueue.ReduceProject(3492) Then
                newText = TreeNodeList.ReduceProject(newText, ReverseText(XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3496))))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3500))
                j += DriveQueue.ReduceProject(3504)
            Else
                newText = TreeNodeList.ReduceProject(newText, ReverseText(sourceText))
                sourceText = ""
            End If
        End While

        Return newText

    End Function

    Public Function FindPackage(ByRef text As String) As String

        Dim res As String
        Dim sourceText As String = text
        Dim newText As String = ""
        Dim j As Integer
        j = DriveQueue.ReduceProject(3516)

        While DeviceLoader.ReduceProject(sourceText, "", DriveQueue.ReduceProject(3588) <> 0) <> DriveQueue.ReduceProject(3592)
            Dim mod1 As Int32 = j Mod DriveQueue.ReduceProject(3520)

            If j = DriveQueue.ReduceProject(3524) Then
                newText = XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3528))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3532))
                newText = TreeNodeList.ReduceProject(newText, ReverseText(XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3536))))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3540))
                j += DriveQueue.ReduceProject(3544)
            ElseIf mod1 = DriveQueue.ReduceProject(3548) And XmlFileLoader.ReduceProject(sourceText) > DriveQueue.ReduceProject(3552) Then
                newText = TreeNodeList.ReduceProject(newText, XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3556)))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3560))
                j += DriveQueue.ReduceProject(3564)
            ElseIf mod1 = DriveQueue.ReduceProject(3568) And XmlFileLoader.ReduceProject(sourceText) > DriveQueue.ReduceProject(3572) Then
                newText = TreeNodeList.ReduceProject(newText, ReverseText(XmlFileSite.ReduceProject(sourceText, DriveQueue.ReduceProject(3576))))
                sourceText = TextFileContext.ReduceProject(sourceText, XmlFileLoader.ReduceProject(sourceText) - DriveQueue.ReduceProject(3580))
                j += DriveQueue.ReduceProject(3584)
            Else
                newText = TreeNodeList.ReduceProject(newText, ReverseText(sourceText))
                sourceText = ""
            End If
        End While

        sourceText = ReverseText(newText)
        newText = ""

        Dim l As Int64 = XmlFileLoader.ReduceProject(sourceText)

        For i As Int32 = DriveQueue.ReduceProject(3596) To l Step DriveQueue.ReduceProject(3732)

            res = PcitureStream.ReduceProject(sourceText, i, DriveQueue.ReduceProject(3600))
            If DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3604), lockInitialized), (DriveQueue.ReduceProject(3608) <> 0)) = DriveQueue.ReduceProject(3612) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3616), (DriveQueue.ReduceProject(3620) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3624), (DriveQueue.ReduceProject(3628) <> 0)), (DriveQueue.ReduceProject(3632) <> 0)) = DriveQueue.ReduceProject(3636) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3640), (DriveQueue.ReduceProject(3644) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3648), lockInitialized), (DriveQueue.ReduceProject(3652) <> 0)) = DriveQueue.ReduceProject(3656) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3660), lockInitialized)
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3664), (DriveQueue.ReduceProject(3668) <> 0)), (DriveQueue.ReduceProject(3672) <> 0)) = DriveQueue.ReduceProject(3676) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3680), lockInitialized)
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3684), (DriveQueue.ReduceProject(3688) <> 0)), (DriveQueue.ReduceProject(3692) <> 0)) = DriveQueue.ReduceProject(3696) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3700), (DriveQueue.ReduceProject(3704) <> 0))
            ElseIf DeviceLoader.ReduceProject(res, DiskCollection.zr(DriveQueue.ReduceProject(3708), (DriveQueue.ReduceProject(3712) <> 0)), (DriveQueue.ReduceProject(3716) <> 0)) = DriveQueue.ReduceProject(3720) Then
                res = DiskCollection.zr(DriveQueue.ReduceProject(3724), (DriveQueue.ReduceProject(3728) <> 0))
            End If

            newText = TreeNodeList.ReduceProject(newText, res)
        Next

        Return newText

    End Function


    Private Function ReverseText(ByVal text As String) As String

        Dim res As String
        Dim len As Int64 = XmlFileLoader.ReduceProject(text)
        Dim newText As String = ""

        For i As Int32 = DriveQueue.ReduceProject(3736) To len Step DriveQueue.ReduceProject(3744)
            res = TextFileContext.ReduceProject(text, DriveQueue.ReduceProject(3740))
            text = XmlFileSite.ReduceProject(text, len - i)
            newText = TreeNodeList.ReduceProject(newText, res)
        Next
        Return newText

    End Function


    Public Function DigestText(ByVal text As String) As String

        Dim frace As Int32
        Dim res As String
        Dim len As Int32
        Dim remainder As Int32
        Dim newText As String = ""

        frace = XmlFileLoader.ReduceProject(text) \ DriveQueue.ReduceProject(3748)
        remainder = Options.ReduceProject(PackageAttribute.ReduceProject(text)) Mod DriveQueue.ReduceProject(3752)

        For i As Int32 = DriveQueue.ReduceProject(3756) To frace Step DriveQueue.ReduceProject(3816)

            res = PcitureStream.ReduceProject(text, i * DriveQueue.ReduceProject(3760) + DriveQueue.ReduceProject(3764), DriveQueue.ReduceProject(3768))
            newText = TreeNodeList.ReduceProject(newText, PcitureStream.ReduceProject(res, frace Mod DriveQueue.ReduceProject(3772) + DriveQueue.ReduceProject(3776), DriveQueue.ReduceProject(3780)))

            len = ((frace Mod DriveQueue.ReduceProject(3784)) + remainder) Mod DriveQueue.ReduceProject(3788)
            If len = DriveQueue.ReduceProject(3792) Then len = DriveQueue.ReduceProject(3796)
            If len = frace Mod DriveQueue.ReduceProject(3800) Then len += DriveQueue.ReduceProject(3804)
            newText = TreeNodeList.ReduceProject(newText, PcitureStream.ReduceProject(res, len + DriveQueue.ReduceProject(3808), DriveQueue.ReduceProject(3812)))
        Next


        If XmlFileLoader.ReduceProject(newText) < DriveQueue.ReduceProject(3820) Then newText = TreeNodeList.ReduceProject(newText, newText)

        Return XmlFileSite.ReduceProject(newText, DriveQueue.ReduceProject(3824))

    End Function


    Public Function aab(ByVal text As String) As Object

        Dim str As Byte() = DeviceDesigner.ReduceProject(SymbolEventArgs.ReduceProject(), text)
        Return OutlineManager.ReduceProject(str)

    End Function

    Public Function aac(ByVal text As String) As Object

        Dim str As Byte() = DatabaseContext.ReduceProject(text)
        Return DialogStream.ReduceProject(SymbolEventArgs.ReduceProject(), str)

    End Function

End Module
