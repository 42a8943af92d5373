' Keeps six named text parameters and two string lists for the active drawing. The constructor
' loads them from DomainLayout and UpdateParams hands them back to it. The setters change only the
' in-memory dictionary, so a caller must call UpdateParams for a change to be stored. A separate
' stored entry holds one object id: SetDigitObjectId writes it, and GetDigitObjectId reads it back
' and rejects it if the entity is erased. The XData helpers fetch or attach extended data on an
' entity, and the write path first registers the first list item as the application name.
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports CyroLia.c
Imports HostMgd.ApplicationServices
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Namespace DaldaTor
Public Class XmlGalrivanParameter1

    ''' <summary>
    ''' The constructor fills this with exactly six keys, and their insertion order sets the
    ''' position of each value in the stored buffer.
    ''' </summary>
    Public XmlGalrivanParameter As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' This list and XmlFiles are refilled from storage in the constructor, and UpdateParams writes
    ''' each of them back in full.
    ''' </summary>
    Public XmlOrgans As New List(Of String)
    Public XmlFiles As New List(Of String)
    Private Const ParameterVersion As Integer = 1
    Private Const GalrivanXmlXRcdName As String = "GalrivanXmlXRcd"
    Private Const GalrivanXmlDictName As String = "GalrivanXmlDict"
    Public Const AcRumbXml As String = "AcRumbXml"
    Private Const GalrivanDigitXRcdName As String = "GalrivanDigitXRcd"
    Private Const GalrivanDigitDictName As String = "GalrivanDigitDict"

    Public Sub New() 'Конструктор класса, производит чтение парамтеров из слоя "0"
        Try
            XmlGalrivanParameter = New Dictionary(Of String, String)
            ' The first three keys start empty, and the last three start with looked-up default
            ' values.
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10018), "")
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10033), "")
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10052), "")
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10088), SolutionStream.BatchBuildCommand(10276))
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10113), SolutionStream.BatchBuildCommand(10287))
            Me.XmlGalrivanParameter.Add(SolutionStream.BatchBuildCommand(10134), SolutionStream.BatchBuildCommand(5882))

            Dim ValueParameterLayer0 As ResultBuffer
            ' The two-argument call returns a buffer or Nothing, and Nothing is treated as
            ' "nothing stored yet".
            ValueParameterLayer0 = DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10167), SolutionStream.BatchBuildCommand(10188))

            If ValueParameterLayer0 Is Nothing Then
                Dim ValueAddData As New ResultBuffer
                For i = 0 To XmlGalrivanParameter.Count - 1
                    ValueAddData.Add(New TypedValue(DxfCode.Text, XmlGalrivanParameter.Item(XmlGalrivanParameter.ElementAt(i).Key).ToString))
                Next

                ' On first use the defaults are handed over, along with empty buffers for both
                ' lists, under the same name pairs the later reads use.
                DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10167), SolutionStream.BatchBuildCommand(10188), ValueAddData)
                DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10209), SolutionStream.BatchBuildCommand(10188), New ResultBuffer)
                DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10234), SolutionStream.BatchBuildCommand(10188), New ResultBuffer)
            Else
                ' Values are copied by position into the keys in Add order. A stored buffer with
                ' fewer than six entries leaves the remaining defaults in place.
                For i = 0 To ValueParameterLayer0.AsArray.Length - 1
                    Me.XmlGalrivanParameter.Item(Me.XmlGalrivanParameter.ElementAt(i).Key) = ValueParameterLayer0(i).Value.ToString
                Next

                Me.XmlOrgans.Clear()
                ValueParameterLayer0 = DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10209), SolutionStream.BatchBuildCommand(10188))
                If ValueParameterLayer0 IsNot Nothing Then
                    For i = 0 To ValueParameterLayer0.AsArray.Length - 1
                        Me.XmlOrgans.Add(ValueParameterLayer0(i).Value.ToString)
                    Next
                End If

                Me.XmlFiles.Clear()
                ValueParameterLayer0 = DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10234), SolutionStream.BatchBuildCommand(10188))
                If ValueParameterLayer0 IsNot Nothing Then
                    For i = 0 To ValueParameterLayer0.AsArray.Length - 1
                        Me.XmlFiles.Add(ValueParameterLayer0(i).Value.ToString)
                    Next
                End If
            End If

        Catch ex As Teigha.Runtime.Exception
            ' Only Teigha exceptions are shown to the user, and other exception types propagate
            ' out of the constructor. Parameters already copied at the point of failure keep their
            ' stored values.
            Dim dig As DialogResult = MessageBox.Show(ex.Message)
        End Try
    End Sub
    Friend Function GetDigitObjectId() As ObjectId
        Try
            ' This uses a different name pair from the parameter storage, the same pair that
            ' SetDigitObjectId writes to.
            Dim ValueParameterLayer0 As ResultBuffer = DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(9957), SolutionStream.BatchBuildCommand(9982))

            If ValueParameterLayer0 Is Nothing Then
                Return Nothing
            End If
            Dim ThisDrowing As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            Dim AcDataBase As Database = ThisDrowing.Database
            ' Only the first buffer entry is used. A Nothing value becomes ObjectId.Null,
            ' GetObject then fails, and the catch returns Nothing.
            Dim ID As ObjectId = If(ValueParameterLayer0(0).Value, Nothing)

            Using Transaction As Transaction = AcDataBase.TransactionManager.StartTransaction

                ' Passing True opens even an erased object, so the IsErased check below decides
                ' rather than an exception. A non-entity object fails the cast and is caught.
                Dim Ent As Entity = DirectCast(Transaction.GetObject(ID, OpenMode.ForRead, True), Entity)

                If Ent.IsErased Then
                    Return Nothing
                End If

            End Using
            ' The transaction is disposed without a commit, since the object was only read.
            Return ID
        Catch
            Return Nothing
        End Try
    End Function
    Friend Sub SetDigitObjectId(ByVal ID As ObjectId) 'Устанавливаем данные в слой "0"
        Dim ValueAddData As ResultBuffer = New ResultBuffer
        ' The id is stored as a soft pointer so that GetDigitObjectId can read it back as an
        ' ObjectId.
        ValueAddData.Add(New TypedValue(DxfCode.SoftPointerId, ID))
        DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(9957), SolutionStream.BatchBuildCommand(9982), ValueAddData)
    End Sub
    Public Sub SetXmlName(ByVal XmlName As String) 'Установка имени, по XML-выписке
        ' Like the other setters, this changes only the dictionary, and nothing is stored until
        ' UpdateParams runs.
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10018)) = XmlName
    End Sub
    Public Sub SetXmlNumber(ByVal XmlNumber As String) 'Установка номера, по XML-выписке
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10033)) = XmlNumber
    End Sub
    Public Sub SetXmlDate(ByVal XmlDate As String) 'Установка даты, по XML-выписке
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10052)) = XmlDate
    End Sub
    Public Function GetXmlDate() As DateTime 'Возвращает дату рубежа
        Dim DTResult As DateTime = DateTime.Now
        ' With a Nothing provider, parsing uses the current culture and must match the looked-up
        ' format exactly. Any mismatch, including an empty stored date, returns the current time.
        If DateTime.TryParseExact(XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10052)), SolutionStream.BatchBuildCommand(10067), Nothing, Globalization.DateTimeStyles.None, DTResult) = True Then
            Return DTResult
        Else
            Return DateTime.Now
        End If
    End Function
    Public Sub SetXmlCoordName(ByVal XmlCoordName As String) 'Установка наименования системы координат (по XML)
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10088)) = XmlCoordName
    End Sub
    Public Sub SetXmlCoordId(ByVal XmlCoordId As String) 'Установка идентификатора (кода) системы координат (по XML)
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10113)) = XmlCoordId
    End Sub
    Public Sub SetXmlFormingMethod(ByVal XmlFormingMethod As String) 'Установка способа образования/формирования (по XML)
        XmlGalrivanParameter.Item(SolutionStream.BatchBuildCommand(10134)) = XmlFormingMethod
    End Sub

    ''' <summary>
    ''' The number of parameter entries written comes from the dictionary, so every value is
    ''' written back.
    ''' </summary>
    Public Sub UpdateParams() 'Обновляет дынные в рубежном слое
        Dim ParamLayer As New ResultBuffer
        For i = 0 To XmlGalrivanParameter.Count - 1
            ' Values go out in dictionary order, the same positional order the constructor reads
            ' them back in.
            ParamLayer.Add(New TypedValue(DxfCode.Text, XmlGalrivanParameter.Item(XmlGalrivanParameter.ElementAt(i).Key)))
        Next
        DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10167), SolutionStream.BatchBuildCommand(10188), ParamLayer)
        ' Both lists are sent in full each time, so an empty list hands over an empty buffer.
        DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10209), SolutionStream.BatchBuildCommand(10188), ToResultBuffer(XmlOrgans))
        DomainLayout.BatchBuildCommand(SolutionStream.BatchBuildCommand(10234), SolutionStream.BatchBuildCommand(10188), ToResultBuffer(XmlFiles))
    End Sub
    Private Function ToResultBuffer(ByVal ValueGenericList As List(Of String)) As ResultBuffer
        Dim listResultBuffer As New ResultBuffer
        ' Each string becomes one text entry, in list order.
        For Each Organ As String In ValueGenericList
            listResultBuffer.Add(New TypedValue(DxfCode.Text, Organ))

        Next
        Return listResultBuffer
    End Function
    Public Function GetXData(ByVal obj As ObjectId) As List(Of Object)
        ' The object id is passed through with a looked-up name, and the resulting list is
        ' returned unchanged.
        Dim ResultData As List(Of Object) = StreamSet.BatchBuildCommand(SolutionStream.BatchBuildCommand(10257), obj, Nothing, Nothing)

        Return ResultData
    End Function
    Public Sub SetXData(ByVal obj As ObjectId, ByVal data As List(Of Object))

        Dim doc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = doc.Database
        If data.Count > 0 Then
            ' The application name must exist in the registered-application table before XData
            ' naming it can be assigned. It is committed in its own transaction first.
            Me.RegisterApplication(data.Item(0).ToString)

        End If

        Dim Types As New List(Of Integer)
        ' Position 0 is typed as the application name, and every later item is typed as an ASCII
        ' string. This keeps Types the same length as data.
        Types.Add(DxfCode.ExtendedDataRegAppName)
        For i = 1 To data.Count - 1
            Types.Add(DxfCode.ExtendedDataAsciiString)
        Next

        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ent As Entity = trans.GetObject(obj, OpenMode.ForWrite)
            Dim newResBuf As New ResultBuffer
            Try
                ' An empty data list adds nothing, so an empty buffer is assigned.
                For dataIndex As Integer = 0 To data.Count - 1
                    newResBuf.Add(New TypedValue(Types(dataIndex), data(dataIndex).ToString))
                Next
            Catch ex As Teigha.Runtime.Exception

            End Try
            ent.XData = newResBuf
            trans.Commit()
        End Using
    End Sub
    Private Sub RegisterApplication(ByVal appName As String)
        Dim oDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim oDb As Database = oDoc.Database
        ' Open the active document Registered Application table
        ' Looks for the application entry, creates it if it does not exist
        Using oTrx As Transaction = oDb.TransactionManager.StartTransaction
            Dim oRat As RegAppTable = oTrx.GetObject(oDb.RegAppTableId, OpenMode.ForRead, False)
            ' The table is opened for write only when the name is missing, so a repeated
            ' registration performs only a read.
            If Not oRat.Has(appName) Then
                oRat.UpgradeOpen()
                Dim oRa As RegAppTableRecord = New RegAppTableRecord
                oRa.Name = appName
                Dim AddRecord As ObjectId = oRat.Add(oRa)
                ' Registering the new record with the transaction makes the commit below write it
                ' to the database.
                oTrx.AddNewlyCreatedDBObject(oRa, True)
            End If
            oTrx.Commit()
        End Using
    End Sub

    Friend Function IsMatchPattern(ByVal input As String, ByVal pattern As String) As Boolean
        ' No options means the match is case-sensitive and may occur anywhere in the input unless
        ' the pattern is anchored. A malformed pattern throws ArgumentException.
        If Regex.IsMatch(input, pattern, RegexOptions.None) Then
            Return True
        End If
        Return False
    End Function


End Class
End Namespace
