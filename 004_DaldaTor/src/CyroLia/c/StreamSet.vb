Imports Teigha.DatabaseServices

Namespace CyroLia.c
Module StreamSet
    ''' <summary>
    ''' 取得個案資訊
    ''' </summary>
    Public Function BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As Teigha.DatabaseServices.ObjectId, Optional ByRef syncObjectSet As List(Of Integer) = Nothing, Optional ByRef pathCache As List(Of Object) = Nothing) As List(Of Object)
        Dim confirmByPass As New List(Of Object)
        Dim syncObject As New List(Of Integer)
        Dim du As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = du.Database
        Using netWork As Transaction = db.TransactionManager.StartTransaction
            ' The object must be an Entity, or the conversion fails.
            Dim Framework As Teigha.DatabaseServices.Entity = netWork.GetObject(pathDisposed, OpenMode.ForRead)
            Dim rb = Framework.GetXDataForApplication(userData)
            If Not rb Is Nothing Then
                For i As Integer = 0 To rb.AsArray.Count - 1
                    confirmByPass.Add(CallByName(rb(i), SolutionStream.BatchBuildCommand(3404), CallType.Get))
                    syncObject.Add(CInt(CallByName(rb(i), SolutionStream.BatchBuildCommand(16775), CallType.Get)))
                Next
            End If
            netWork.Commit()
        End Using
        ' The optional ByRef lists are replaced only after the transaction ends, and pathCache is
        ' the same list object that is returned.
        syncObjectSet = syncObject
        pathCache = confirmByPass
        Return confirmByPass
    End Function

    ''' <summary>
    ''' 用oid取得XData值
    ''' </summary>
    Public Sub UncheckAspect(ByVal userData As Teigha.DatabaseServices.ObjectId, ByRef pathDisposed As List(Of Integer), ByRef syncObjectSet As List(Of Object))
        Dim dataStream As New List(Of String)
        Dim accessPath As New List(Of Integer)
        Dim du As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = du.Database
        Using netWork As Transaction = db.TransactionManager.StartTransaction
            Dim Framework As Teigha.DatabaseServices.Entity = netWork.GetObject(userData, OpenMode.ForRead)
            Dim rb = Framework.GetXDataForApplication(SolutionStream.BatchBuildCommand(5611))
            If Not rb Is Nothing Then
                For i As Integer = 0 To rb.AsArray.Count - 1
                    dataStream.Add(CStr(CallByName(rb(i), SolutionStream.BatchBuildCommand(3404), CallType.Get)))
                    accessPath.Add(CInt(CallByName(rb(i), SolutionStream.BatchBuildCommand(16775), CallType.Get)))
                Next
            End If
            netWork.Commit()
        End Using
        ' Both ByRef outputs are always fresh lists, so anything the caller passed in is
        ' discarded.
        pathDisposed = New List(Of Integer)
        syncObjectSet = New List(Of Object)

        ' The layout is one 1001, one 1070, six 1000, then mixed 1071, 1040 and 1000 items, 26 in
        ' all. Writers depend on this order.
        pathDisposed.Add(1001)
        pathDisposed.Add(1070)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1071)
        pathDisposed.Add(1040)
        pathDisposed.Add(1000)
        pathDisposed.Add(1071)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1071)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1040)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        pathDisposed.Add(1000)
        ' Only the item count is checked, not the codes. Every value goes through CStr, so numbers
        ' come back as text.
        If accessPath.Count = 26 Then
            For i As Integer = 0 To accessPath.Count - 1
                ' Values are copied by position, so syncObjectSet(i) lines up with pathDisposed(i)
                ' only when the stored XData follows the same layout.
                syncObjectSet.Add(dataStream(i))
            Next
        Else
            ' The defaults are the application name, 1, and then 24 empty strings, which gives the
            ' same 26 items as the layout.
            syncObjectSet.Add(SolutionStream.BatchBuildCommand(5611))
            syncObjectSet.Add(1)
            For i As Integer = 0 To 23
                syncObjectSet.Add("")
            Next
        End If

    End Sub

    ''' <summary>
    ''' 編修XData值
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As Teigha.DatabaseServices.ObjectId, ByVal pathDisposed As List(Of Integer), ByVal syncObjectSet As List(Of Object))
        Dim du As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = du.Database
        ' Inside this module, a single String argument resolves to the registering Sub
        ' BatchBuildCommand below, not to the layer builder in AssemblyQueue.
        If syncObjectSet.Count > 0 Then
            ' The name is registered and committed in its own transaction first, because XData can
            ' only reference a registered application.
            Call BatchBuildCommand(CStr(syncObjectSet(0)))
        End If
        Using netWork As Transaction = db.TransactionManager.StartTransaction
            Dim Framework As Teigha.DatabaseServices.Entity = netWork.GetObject(userData, OpenMode.ForWrite)
            Dim rb As New ResultBuffer
            Try
                For i As Integer = 0 To pathDisposed.Count - 1
                    Dim delay As Object = ""
                    ' A missing value becomes the blank for its code: an empty string for 1000,
                    ' 0.0 for 1040, and 0 for any other code.
                    If syncObjectSet(i) Is Nothing Then
                        If pathDisposed(i) = 1000 Then
                            delay = ""
                        ElseIf pathDisposed(i) = 1040 Then
                            delay = 0.0
                        Else
                            delay = 0
                        End If
                    ElseIf syncObjectSet(i).ToString = SolutionStream.BatchBuildCommand(1158) Or syncObjectSet(i).ToString.Replace(SolutionStream.BatchBuildCommand(4436), "") = "" Then
                        If pathDisposed(i) = 1000 Then
                            delay = ""
                        ElseIf pathDisposed(i) = 1040 Then
                            delay = 0.0
                        Else
                            delay = 0
                        End If
                    Else
                        delay = syncObjectSet(i)
                    End If
                    ' Real items given as non-Double values go through NetworkToken.ChangeMethod
                    ' and Double.TryParse. If parsing fails, the original value is written
                    ' unchanged.
                    If pathDisposed(i) = 1040 And Not TypeOf (delay) Is Double Then
                        Dim n2 As String = NetworkToken.ChangeMethod(CStr(delay))
                        Dim n As Double
                        Dim execTrace As Boolean = Double.TryParse(n2, n)
                        delay = n
                        If Not execTrace Then
                            delay = syncObjectSet(i)
                        End If
                    End If
                    ' The .NET type of each value is whatever the steps above left, either a blank
                    ' default or the caller's own object.
                    rb.Add(New Teigha.DatabaseServices.TypedValue(pathDisposed(i), delay))
                Next
            Catch ex As Exception
                ' Nothing is attached or committed when a value fails.
                Return
            End Try
            ' The buffer is attached only after every item has been added without error.
            Framework.XData = rb
            netWork.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' 建立連結字
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As String)
        Dim du As HostMgd.ApplicationServices.Document, db As Teigha.DatabaseServices.Database
        du = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        db = du.Database
        Using netWork As Teigha.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            If Not ConfigStream.OrderFunction(ConditionSite.userData) Then
                Exit Sub
            End If
            ' Erased records are excluded, and the table is upgraded to write only when a record
            ' has to be added.
            Dim regAppT As Teigha.DatabaseServices.RegAppTable = netWork.GetObject(db.RegAppTableId, OpenMode.ForRead, False)
            If Not regAppT.Has(userData) Then
                regAppT.UpgradeOpen()
                Dim regAppTr As New Teigha.DatabaseServices.RegAppTableRecord
                regAppTr.Name = userData
                regAppT.Add(regAppTr)
                netWork.AddNewlyCreatedDBObject(regAppTr, True)
            End If
            netWork.Commit()
        End Using
    End Sub
End Module
End Namespace
