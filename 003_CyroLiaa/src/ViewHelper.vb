' Manages a two-level store of AutoCAD DBDictionary objects: a root dictionary opened from the
' document's Database holds sub-dictionaries under string keys, and each sub-dictionary holds
' Xrecords under record keys. Every member follows the same sequence: get the Document and
' Database, open a Transaction in a Using block, open the root dictionary, branch on the key test,
' then make a closing call on the transaction before the block ends. The three ReduceProject
' overloads differ by parameter count: one key gets or creates a sub-dictionary, key plus
' recordKey reads a record's ResultBuffer, and key, recordKey and values write one. acs and act
' work on the same sub-dictionaries by key.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>
''' As a VB Module, its members are shared and called without an instance, and each transaction
''' lives only for the call that opens it.
''' </summary>
Module ViewHelper

#Region "字典操作"

    ''' <summary>
    ''' 取字典
    ''' </summary>
    ''' <param name="key"></param>
    ''' <returns></returns>
    Public Function ReduceProject(ByVal key As String) As DBDictionary
        Dim dictionary As DBDictionary
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Dim dictId As ObjectId = LineList.ReduceProject()
        ' The Using block disposes the transaction on every exit path, including exceptions, so
        ' the closing ComponentHelper call at the end runs only when the branches finish normally.
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim dict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, VectorInfo.ReduceProject(db), CType(SolutionSite.ReduceProject(94840), OpenMode)), DBDictionary)

            ' When the key test on the root fails, a new DBDictionary is stored in the root under
            ' key and passed with the transaction and a flag to SolutionType; otherwise the
            ' existing entry is looked up by key and opened. Either way the dictionary returned is
            ' the one under key.
            If (Not IconProvider.ReduceProject(dict, key)) Then
                dictionary = FormSettings.ReduceProject()
                ControlDesigner.ReduceProject(dict)
                Dim idp As ObjectId = New ObjectId
                idp = ClientList.ReduceProject(dict, key, dictionary)
                SolutionType.ReduceProject(tr, dictionary, Not SolutionSite.ReduceProject(94844) = 0)
                dictId = ActionSerializer.ReduceProject(dict, key)
            Else
                dictionary = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(dict, key), CType(SolutionSite.ReduceProject(94848), OpenMode)), DBDictionary)
                dictId = ActionSerializer.ReduceProject(dict, key)
            End If
            ComponentHelper.ReduceProject(tr)
        End Using

        Return dictionary
    End Function

    ''' <summary>
    ''' 删除字典
    ''' </summary>
    ''' <param name="key"></param>
    ''' <remarks></remarks>
    Public Sub acs(ByVal key As String)
        Dim dict As DBDictionary
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Dim dictId As ObjectId = LineList.ReduceProject()
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim sdict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, VectorInfo.ReduceProject(db), CType(SolutionSite.ReduceProject(94852), OpenMode)), DBDictionary)

            ' When the key test fails nothing is done except the closing call; only an existing
            ' sub-dictionary is opened and handed to ProjectContext.ReduceProject.
            If (Not IconProvider.ReduceProject(sdict, key)) Then
            Else
                dict = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(sdict, key), CType(SolutionSite.ReduceProject(94856), OpenMode)), DBDictionary)
                ProjectContext.ReduceProject(dict)
            End If
            ComponentHelper.ReduceProject(tr)
        End Using
    End Sub

    Public Function act(ByVal key As String) As ObjectId
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Dim dictId As ObjectId = LineList.ReduceProject()
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))

            ' If the OptionsInfo check on ActivityDesigner.lockInitialized fails, a default
            ' ObjectId is returned at once: the root is never opened and the closing call is
            ' skipped, though the Using still disposes the transaction.
            If (Not OptionsInfo.EnableBookmark(ActivityDesigner.lockInitialized)) Then
                Dim oid As New ObjectId
                Return oid

            End If

            Dim dict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, VectorInfo.ReduceProject(db), CType(SolutionSite.ReduceProject(94860), OpenMode)), DBDictionary)

            ' Same get-or-create steps as the one-key overload, but the ObjectId of the entry
            ' under key is returned instead of the dictionary. Callers can test IsNull on the
            ' result to detect the early return above.
            If (Not IconProvider.ReduceProject(dict, key)) Then
                Dim sdict As DBDictionary = FormSettings.ReduceProject()
                ControlDesigner.ReduceProject(dict)
                Dim idp As ObjectId = New ObjectId
                idp = ClientList.ReduceProject(dict, key, sdict)
                SolutionType.ReduceProject(tr, sdict, Not SolutionSite.ReduceProject(94864) = 0)
                dictId = ActionSerializer.ReduceProject(dict, key)
            Else
                Dim setdict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(dict, key), CType(SolutionSite.ReduceProject(94868), OpenMode)), DBDictionary)
                dictId = ActionSerializer.ReduceProject(dict, key)
            End If
            ComponentHelper.ReduceProject(tr)
        End Using
        Return dictId
    End Function

#End Region

#Region "记录追加"


    Public Function ReduceProject(ByVal key As String, ByVal recordKey As String) As ResultBuffer
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Dim result As ResultBuffer
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim dict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, VectorInfo.ReduceProject(db), CType(SolutionSite.ReduceProject(94872), OpenMode)), DBDictionary)

            ' result stays Nothing in three cases: key is missing from the root, the
            ' sub-dictionary or recordKey check holds, or the check on the opened Xrecord holds.
            ' Callers must handle a Nothing result.
            If (Not IconProvider.ReduceProject(dict, key)) Then
                result = Nothing
                '非法不存在
            Else
                Dim sdict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(dict, key), CType(SolutionSite.ReduceProject(94876), OpenMode)), DBDictionary)
                ' The recordKey test becomes 1 or 0 and is compared with a value from
                ' SolutionSite. Because Or is used rather than OrElse, both operands are always
                ' evaluated.
                If ActivityType.ReduceProject(sdict, Nothing) Or (If(IconProvider.ReduceProject(sdict, recordKey), 1, 0) = SolutionSite.ReduceProject(94880)) Then
                    result = Nothing
                Else
                    Dim xrec As Xrecord = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(sdict, recordKey), CType(SolutionSite.ReduceProject(94884), OpenMode)), Xrecord)
                    If ActivityType.ReduceProject(xrec, Nothing) Then
                        result = Nothing
                    Else
                        '读记录
                        Try
                            ' An exception from reading the Xrecord goes to WindowManager, result
                            ' is replaced by the PageAttribute value and TemplateSite is called,
                            ' so the function returns normally instead of throwing.
                            result = ActionDictionary.ReduceProject(xrec)
                        Catch ex As System.Exception
                            WindowManager.ReduceProject(ex)
                            '弹出信息
                            result = PageAttribute.ReduceProject()
                            TemplateSite.ReduceProject()
                        End Try

                    End If

                End If


            End If

            ComponentHelper.ReduceProject(tr)
        End Using
        Return result
    End Function

    Public Sub ReduceProject(ByVal key As String, ByVal recordKey As String, ByVal values As ResultBuffer)
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        Dim db As Database = DeviceCollection.ReduceProject(doc)
        Using tr As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(db))
            Dim dict As DBDictionary = DirectCast(MethodHelper.ReduceProject(tr, VectorInfo.ReduceProject(db), CType(SolutionSite.ReduceProject(94888), OpenMode)), DBDictionary)
            'key字典打开节点字典,并以写入
            Dim sdict As DBDictionary
            ' Unlike the reader, this writer creates the sub-dictionary when the key test fails,
            ' so writing under a new key needs no earlier call to the one-key overload.
            If (IconProvider.ReduceProject(dict, key)) Then
                '如果节点字典已经存在，则获取它的指向以便写入
                sdict = DirectCast(MethodHelper.ReduceProject(tr, ActionSerializer.ReduceProject(dict, key), CType(SolutionSite.ReduceProject(94892), OpenMode)), DBDictionary)

            Else
                '如果节点字典不存在，则创建新字典以便写入
                sdict = FormSettings.ReduceProject()
                ControlDesigner.ReduceProject(dict)
                Dim idp As ObjectId = New ObjectId
                idp = ClientList.ReduceProject(dict, key, sdict)
                SolutionType.ReduceProject(tr, sdict, Not SolutionSite.ReduceProject(94896) = 0)

            End If
            'xrec写入
            Dim xrec As Xrecord = ViewSerializer.ReduceProject()
            'XRec具有了记录
            DirectoryManager.ReduceProject(xrec, values)
            'XREC写入节点字典 

            Dim idx As ObjectId = New ObjectId
            ' The fresh Xrecord, already filled from values, is stored under recordKey in the
            ' sub-dictionary and then passed with the transaction and a flag to SolutionType.
            idx = ClientList.ReduceProject(sdict, recordKey, xrec)
            SolutionType.ReduceProject(tr, xrec, Not SolutionSite.ReduceProject(94900) = 0)
            ' Reached only when no step above threw; otherwise the Using disposes the transaction
            ' without this closing call.
            ComponentHelper.ReduceProject(tr)
        End Using
    End Sub

#End Region


End Module
