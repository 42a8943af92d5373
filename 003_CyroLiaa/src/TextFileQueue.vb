' Keeps a small set of named string settings and two string lists for the current drawing, storing
' them as buffers through ViewHelper.ReduceProject and reading them back in the same order.
' GroupAttribute's constructor seeds the settings dictionary with default values. If no stored
' buffer is found, it writes those defaults out; otherwise it loads the stored values over them by
' position. The setter methods only change the in-memory dictionary, so nothing reaches the
' drawing until aco writes every value and both lists back. The class also writes a list of values
' as a single typed buffer onto an entity, after making sure an application name is registered,
' and keeps one ObjectId under a separate pair of keys.
Imports System.Text.RegularExpressions 'helps with Regular expressions
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Globalization

Friend Class SymbolInfo
    Public Sub New()
    End Sub
End Class

Friend Module TextFileQueue


    ''' <summary>
    ''' Module-level slot for one shared GroupAttribute instance; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Public lockInitialized As GroupAttribute = Nothing

#Region "Layer and Layer subname manipulation"
    ''' <summary>
    ''' Looks for a position in o in up to three ways, each tried only if the one before gave the
    ''' value tested on the next line. The result then tells ViewSite.ReduceProject where to cut o.
    ''' </summary>
    Friend Function ReduceProject(ByVal o As String) As String
        Dim app As Integer = ConnectionDictionary.ReduceProject(o, ChrW(SolutionSite.ReduceProject(70436)))
        If app = SolutionSite.ReduceProject(70440) Then
            app = ConnectionDictionary.ReduceProject(o, ChrW(SolutionSite.ReduceProject(70444)))
        End If
        If app = SolutionSite.ReduceProject(70448) Then
            app = TemplateStack.ReduceProject(o)
        End If
        Dim ctypeVar As String = ViewSite.ReduceProject(o, SolutionSite.ReduceProject(70452), app)
        Return ctypeVar
    End Function

#End Region

End Module

Public Class GroupAttribute
    ''' <summary>
    ''' Setting values keyed by name; the order in which entries were added gives each value its
    ''' position in the stored buffer, so the constructor and aco must keep the same key order.
    ''' </summary>
    Public lockInitialized As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Stored in its own buffer, separate from the settings buffer, with one typed entry per
    ''' string.
    ''' </summary>
    Public fu As List(Of String) = New List(Of String)
    Public logSet As List(Of String) = New List(Of String)
    'Version for the database entries
    Private Const XmlVersion As Integer = 1
    'Dictionary key names for variables in code
    Private Const XmlRecordName As String = "GalrivanXmlXRcd"
    Private Const XmlDictionaryName As String = "GalrivanXmlDict"
    Public Const windowCollection As String = "AcRumbXml"
    'Dictionary key names for xrecord in database
    Private Const outputID As String = "GalrivanDigitXRcd"
    Private Const urlInstance As String = "GalrivanDigitDict"

    ''' <summary>
    ''' Fills default settings first, so a drawing with no stored data still gets a full dictionary
    ''' and has it written out immediately.
    ''' </summary>
    Public Sub New()
        Dim ctypeVar As ResultBuffer
        Dim ctypeVar1 As ResultBuffer
        Dim totalLayers As Integer
        Dim curLayLev As Integer
        Dim disposeKey As Integer
        Dim RRlayers As Integer
        Try
            lockInitialized = New Dictionary(Of String, String)
            ' The first three keys start empty, while the last three get defaults; the setters
            ' below overwrite these same six keys.
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14639), "")
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14654), "")
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14673), "")
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14709), VectorDesigner.ReduceProject(14897))
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14734), VectorDesigner.ReduceProject(14908))
            SymbolManager.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14755), VectorDesigner.ReduceProject(223))
            'Check if the database entries exists already in the drawing.
            ctypeVar = ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14788), VectorDesigner.ReduceProject(14809))
            Dim kvp As KeyValuePair(Of String, String)
            ' First use in this drawing: the current values are written in dictionary order, and
            ' two empty buffers are stored for the lists so later reads of those keys find
            ' something.
            If ctypeVar Is Nothing Then
                ctypeVar1 = New ResultBuffer
                For totalLayers = SolutionSite.ReduceProject(70568) To DeploymentQueue.ReduceProject(lockInitialized) - SolutionSite.ReduceProject(70572) Step SolutionSite.ReduceProject(70580)
                    kvp = lockInitialized.ElementAt(totalLayers)
                    MethodSite.ReduceProject(ctypeVar1, New TypedValue(SolutionSite.ReduceProject(70576), PluginConverter.ReduceProject(ConnectionSettings.ReduceProject(lockInitialized, FileFactory.ReduceProject(kvp)))))
                Next
                ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14788), VectorDesigner.ReduceProject(14809), ctypeVar1)
                ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14830), VectorDesigner.ReduceProject(14809), New ResultBuffer)
                ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14855), VectorDesigner.ReduceProject(14809), New ResultBuffer)
                ' Returns early because the dictionary already holds exactly what was just stored.
                Exit Sub
            End If
            'Useful to load the main variables at start up [Potentially need to load patterns images when users open the program- drawing values are not saved until the program function is started]
            For curLayLev = SolutionSite.ReduceProject(70584) To OutlineList.ReduceProject(ctypeVar).Length - SolutionSite.ReduceProject(70588) Step SolutionSite.ReduceProject(70596)
                kvp = lockInitialized.ElementAt(curLayLev)
                PathInfo.ReduceProject(lockInitialized, FileFactory.ReduceProject(kvp), NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(ctypeVar(curLayLev), Nothing, VectorDesigner.ReduceProject(8044), New Object(SolutionSite.ReduceProject(70592) - 1) {}, Nothing, Nothing, Nothing)))
            Next
            ' NetworkAttribute.ReduceProject is called on the list before stored strings are added
            ' to it; this also happens when the list buffer is missing and the loop is skipped.
            NetworkAttribute.ReduceProject(fu)
            ctypeVar = ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14830), VectorDesigner.ReduceProject(14809))
            If Not ctypeVar Is Nothing Then
                For disposeKey = SolutionSite.ReduceProject(70600) To OutlineList.ReduceProject(ctypeVar).Length - SolutionSite.ReduceProject(70604) Step SolutionSite.ReduceProject(70612)
                    ConnectionQueue.ReduceProject(fu, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(ctypeVar(disposeKey), Nothing, VectorDesigner.ReduceProject(8044), New Object(SolutionSite.ReduceProject(70608) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
            NetworkAttribute.ReduceProject(logSet)
            ctypeVar = ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14855), VectorDesigner.ReduceProject(14809))
            If Not ctypeVar Is Nothing Then
                For RRlayers = SolutionSite.ReduceProject(70616) To OutlineList.ReduceProject(ctypeVar).Length - SolutionSite.ReduceProject(70620) Step SolutionSite.ReduceProject(70628)
                    ConnectionQueue.ReduceProject(logSet, NetworkLoader.OrderBookmark(SelectionInfo.ReduceProject(ctypeVar(RRlayers), Nothing, VectorDesigner.ReduceProject(8044), New Object(SolutionSite.ReduceProject(70624) - 1) {}, Nothing, Nothing, Nothing)))
                Next
            End If
        Catch ex As System.Exception
            ' Any failure while reading or building the stored data ends up here; the error text
            ' from ServerContext goes to ClientInvoker, and the object keeps whatever state was
            ' set before the failure.
            Dim ErrorConst As DialogResult = ClientInvoker.ReduceProject(ServerContext.ReduceProject(ex))
        End Try

    End Sub

    ''' <summary>
    ''' Reads back the ObjectId kept by the one-argument ReduceProject(xrID) below, under the same
    ''' two keys. It returns Nothing, meaning the default ObjectId, when the buffer is missing, when
    ''' EditorService rejects the opened entity, or when anything throws, including a failed cast or
    ''' open.
    ''' </summary>
    Friend Function ReduceProject() As ObjectId
        Try
            Dim ctypeVar As ResultBuffer = ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14578), VectorDesigner.ReduceProject(14603))
            If ctypeVar Is Nothing Then
                Return Nothing
            End If
            Dim DB As Database
            Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
            DB = DeviceCollection.ReduceProject(doc)
            ' The stored element's value is fetched and cast to ObjectId; a buffer holding some
            ' other type throws here and falls into the Catch.
            Dim objID As ObjectId = CType(SelectionInfo.ReduceProject(ctypeVar(SolutionSite.ReduceProject(70456)), Nothing, VectorDesigner.ReduceProject(14628), New Object(SolutionSite.ReduceProject(70460) - 1) {}, Nothing, Nothing, Nothing), ObjectId)
            Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(DB))
                Dim acEnt As Entity = CType(ReferenceSerializer.ReduceProject(acTrans, objID, CType(SolutionSite.ReduceProject(70464), OpenMode), SolutionSite.ReduceProject(70468) <> 0), Entity)
                'Check if any xrecord object exists
                If EditorService.ReduceProject(acEnt) Then Return Nothing
            End Using
            Return objID
        Catch ex As System.Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the stored buffer with one that holds only xrID, using the same keys that the
    ''' parameterless ReduceProject reads.
    ''' </summary>
    Friend Sub ReduceProject(ByVal xrID As ObjectId)
        Dim RB As ResultBuffer = PageAttribute.ReduceProject()
        Dim tv As TypedValue = Nothing
        FormEditor.ReduceProject(tv, SolutionSite.ReduceProject(70472), xrID)
        MethodSite.ReduceProject(RB, tv)
        ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14578), VectorDesigner.ReduceProject(14603), RB) 'Dictionary name for the dictionary object that holds the xrecord, Key name of the xrecord, The data to be added to the xrecord

    End Sub

    ''' <summary>
    ''' This setter and the five below change one dictionary entry each in memory only; call aco to
    ''' store the change.
    ''' </summary>
    Public Sub ReduceProject(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14639), soon)
    End Sub
    Public Sub OrderBookmark(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14654), soon)
    End Sub
    Public Sub UnregisterProject(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14673), soon)
    End Sub

    ''' <summary>
    ''' Reads the setting under key 14673 as a Date, using the format from VectorDesigner 14688 and
    ''' styles from SolutionSite. If XmlFileInfo.ReduceProject reports success, o is returned as
    ''' that call left it; otherwise a fresh BookmarkTable value is returned. So an empty or
    ''' malformed setting still gives a date.
    ''' </summary>
    Public Function acn() As Date
        Dim o As Date = BookmarkTable.ReduceProject()
        If XmlFileInfo.ReduceProject(ConnectionSettings.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14673)), VectorDesigner.ReduceProject(14688), Nothing, CType(SolutionSite.ReduceProject(70476), DateTimeStyles), o) Then Return o
        Return BookmarkTable.ReduceProject()
    End Function

    Public Sub DisposeAspect(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14709), soon)
    End Sub
    Public Sub CloneMemory(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14734), soon)
    End Sub
    Public Sub FreeReference(ByVal soon As String)
        PathInfo.ReduceProject(lockInitialized, VectorDesigner.ReduceProject(14755), soon)
    End Sub

    Public Sub aco()
        'Save the Public variables into the drawing through Xrecords
        Dim rb1 As ResultBuffer
        ' Stores all settings in dictionary order, which is the order the constructor expects when
        ' it reads them back by position.
        Dim rb As ResultBuffer = ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14788), VectorDesigner.ReduceProject(14809))
        rb1 = PageAttribute.ReduceProject()
        Dim keyI As Integer
        Dim kvp As KeyValuePair(Of String, String)
        Dim tv As TypedValue = Nothing
        ' The loop count comes from the in-memory dictionary, so every setting is written back.
        For keyI = SolutionSite.ReduceProject(70480) To DeploymentQueue.ReduceProject(lockInitialized) - SolutionSite.ReduceProject(70484) Step SolutionSite.ReduceProject(70492)
            kvp = lockInitialized.ElementAt(keyI) 'This gets the keyvalue pairs from the dictionary though their number.
            FormEditor.ReduceProject(tv, SolutionSite.ReduceProject(70488), ConnectionSettings.ReduceProject(lockInitialized, FileFactory.ReduceProject(kvp)))
            MethodSite.ReduceProject(rb1, tv)
        Next
        'These three last lines are to register the array lists of the system.
        ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14788), VectorDesigner.ReduceProject(14809), rb1)
        ' Each list goes into its own buffer through the private helper, which gives every string
        ' the same type code.
        ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14830), VectorDesigner.ReduceProject(14809), ReduceProject(fu))
        ViewHelper.ReduceProject(VectorDesigner.ReduceProject(14855), VectorDesigner.ReduceProject(14809), ReduceProject(logSet))

    End Sub


    ''' <summary>
    ''' Turns a list into a ResultBuffer with one TypedValue per string, in list order; an empty
    ''' list gives an empty buffer.
    ''' </summary>
    Private Function ReduceProject(ByVal o As List(Of String)) As ResultBuffer
        Dim rb As ResultBuffer = PageAttribute.ReduceProject()
        Dim tv As TypedValue = Nothing
        For Each lstr As String In o
            FormEditor.ReduceProject(tv, SolutionSite.ReduceProject(70496), lstr)
            MethodSite.ReduceProject(rb, tv)
        Next
        Return rb
    End Function

#Region "Methodes that exist in the database"
    ''' <summary>
    ''' Reads entity data for o through FormQueue.ReduceProject under the VectorDesigner 14878 name.
    ''' </summary>
    Public Function acp(ByVal o As ObjectId) As List(Of Object)
        Return FormQueue.ReduceProject(VectorDesigner.ReduceProject(14878), o, Nothing, Nothing)
    End Function

    ''' <summary>
    ''' Writes vppntObj onto the entity xrID as one buffer. If the list passes the size check, the
    ''' element chosen by NodeHelper is first registered as an application name through UncheckView.
    ''' The type codes in terIG are built to line up with vppntObj by index.
    ''' </summary>
    Public Sub ReduceProject(ByVal xrID As ObjectId, ByVal vppntObj As List(Of Object))
        Dim terIG As List(Of Integer)
        Dim curDB As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        curDB = DeviceCollection.ReduceProject(doc)
        If AspectStack.ReduceProject(vppntObj) > SolutionSite.ReduceProject(70500) Then
            UncheckView(NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(vppntObj, SolutionSite.ReduceProject(70504)))) 'First this entry need to be added
        End If
        terIG = ProjectAttribute.ReduceProject()
        ' One leading code is added, then the loop adds one more per pass, so the codes in terIG
        ' follow the positions in vppntObj.
        ClientScope.ReduceProject(terIG, SolutionSite.ReduceProject(70508))
        For acx As Integer = SolutionSite.ReduceProject(70512) To AspectStack.ReduceProject(vppntObj) - SolutionSite.ReduceProject(70516) Step SolutionSite.ReduceProject(70524)
            ClientScope.ReduceProject(terIG, SolutionSite.ReduceProject(70520))
        Next

        Dim tv As TypedValue = Nothing
        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(curDB))
            Dim acEnt As Entity = CType(MethodHelper.ReduceProject(acTrans, xrID, CType(SolutionSite.ReduceProject(70528), OpenMode)), Entity)
            Dim RB2 As ResultBuffer = PageAttribute.ReduceProject()
            'initialises the representation of the vertices in the database
            Try
                Dim keyII As Integer
                ' Pairs code k with element k converted to a string; the loop length comes from
                ' terIG, so a size mismatch with vppntObj throws inside this Try.
                For keyII = SolutionSite.ReduceProject(70532) To ProjectSerializer.ReduceProject(terIG) - SolutionSite.ReduceProject(70536) Step SolutionSite.ReduceProject(70540)
                    'Compile a resultbuffer that represents all the vertices together in a single xrecord.
                    FormEditor.ReduceProject(tv, ComponentSet.ReduceProject(terIG, keyII), NetworkLoader.OrderBookmark(NodeHelper.ReduceProject(vppntObj, keyII)))
                    MethodSite.ReduceProject(RB2, tv)
                Next
            Catch ex As System.Exception
                ' Returning here leaves the Using block before ActivityManager and ComponentHelper
                ' run, so nothing is attached to acEnt and the transaction is disposed without
                ' reaching them.
                Return
            End Try
            ActivityManager.ReduceProject(acEnt, RB2)
            ComponentHelper.ReduceProject(acTrans)
        End Using
    End Sub

    ''' <summary>
    ''' Makes sure app is in the drawing's RegAppTable. The record is created, named, added and
    ''' handed to the transaction only when the lookup fails, so repeated calls with the same name
    ''' add nothing.
    ''' </summary>
    Private Sub UncheckView(ByVal app As String)
        Dim curDB As Database
        Dim doc As Document = EmulatorAttribute.ReduceProject(AspectType.ReduceProject())
        curDB = DeviceCollection.ReduceProject(doc)
        Using acTrans As Transaction = StubContext.ReduceProject(IconManager.ReduceProject(curDB))
            Dim regAppTbl As RegAppTable = CType(ReferenceSerializer.ReduceProject(acTrans, StreamProvider.ReduceProject(curDB), CType(SolutionSite.ReduceProject(70544), OpenMode), SolutionSite.ReduceProject(70548) <> 0), RegAppTable)
            If Not XmlFileDesigner.ReduceProject(regAppTbl, app) Then 'If the application name is not registered yet
                ControlDesigner.ReduceProject(regAppTbl)
                Dim regAppTblRcd As RegAppTableRecord = ProjectSite.ReduceProject()
                IconEditor.ReduceProject(regAppTblRcd, app)
                Dim tidAppReg As ObjectId = DiskContext.ReduceProject(regAppTbl, regAppTblRcd)
                SolutionType.ReduceProject(acTrans, regAppTblRcd, SolutionSite.ReduceProject(70552) <> 0)
            End If
            ComponentHelper.ReduceProject(acTrans)
        End Using
    End Sub

    ''' <summary>
    ''' Tests o against the pattern x with the RegexOptions from SolutionSite, and returns one of
    ''' two Boolean values depending on whether ActivityFactory reports a match.
    ''' </summary>
    Friend Function ReduceProject(ByVal o As String, ByVal x As String) As Boolean
        If ActivityFactory.ReduceProject(o, x, CType(SolutionSite.ReduceProject(70556), RegexOptions)) Then
            Return SolutionSite.ReduceProject(70560) <> 0
        Else
            Return SolutionSite.ReduceProject(70564) <> 0
        End If
    End Function
#End Region


End Class
