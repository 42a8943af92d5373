Imports System.Windows.Forms
Imports System.Xml

Namespace CyroLia.c
    ''' <summary>
    ''' Checks a license stored as an encrypted XML file and builds a connection string from it.
    ''' BatchBuildCommand() picks UncheckAspect or ChangeMethod based on the two module flags and
    ''' NetworkToken.cl. Both of those run ReadLicenseData, which decrypts the file, assembles
    ''' NetworkToken.cm and hands the parsed document to the private BatchBuildCommand(XmlDocument).
    ''' That method works out the days remaining, writes the document back and restores the file's
    ''' timestamps. The methods share state through the NetworkToken fields, and cn must be set
    ''' before any decryption key is derived.
    ''' </summary>
    Module Connection
#Disable Warning RECS0018 ' Comparison with Boolean constant is unclear
#Disable Warning RECS0018 ' Comparison with Boolean constant is unclear

        ''' <summary>
        ''' Holds the last result of UncheckAspect so later calls can repeat that branch.
        ''' </summary>
        Private userData As Boolean = False
        ''' <summary>
        ''' Holds the last result of ChangeMethod so later calls can repeat that branch.
        ''' </summary>
        Private pathDisposed As Boolean = False

        Friend Function BatchBuildCommand() As Boolean

#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear
            ' Comparison binds tighter than Not, so each clause reads Not (flag = True). On the
            ' first call both flags are False, which always enters this branch and clears cn so a
            ' fresh value is generated.
            If (Not userData = True Or NetworkToken.cl = False) And (Not pathDisposed = True Or NetworkToken.cl = True) Then
                NetworkToken.cn = ""
                userData = UncheckAspect()
                If userData = True Then
                    Return userData
                ElseIf userData = False Then
                    NetworkToken.cn = ""
                End If
                ' This is reached only when UncheckAspect failed, so ChangeMethod is tried as the
                ' fallback.
                pathDisposed = ChangeMethod()
                If pathDisposed = True Then
                    Return pathDisposed
                End If
            Else
                ' A flag that succeeded before selects the same routine again without resetting
                ' cn.
                If userData = True Then
                    userData = UncheckAspect()
                    Return userData
                Else
                    If pathDisposed = True Then
                        pathDisposed = ChangeMethod()
                        Return pathDisposed
                    End If
                End If
            End If
            Return False
#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear
        End Function


        Friend Function UncheckAspect() As Boolean

#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear

            ' UncheckAspect and ChangeMethod differ only in this value of NetworkToken.cl, which
            ' BatchBuildCommand() reads on the next call.
            NetworkToken.cl = True
#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear
            Dim status As String

            ' An empty cn means no value has been generated yet, so one is created before
            ' ReadLicenseData derives its key from it.
            If NetworkToken.cn = "" Then
                NetworkToken.cp = ConfigStream.yx(2, NetworkToken.cp)
                NetworkToken.cn = ConditionSite.BatchBuildCommand(False, False)
            End If
            ConfigStream.BatchBuildForm(ConfigStream.OrderFunction(0, NetworkToken.cp))
            status = ReadLicenseData()
            ' ReadLicenseData returns the license node's text, and a match with the value of cn
            ' passed through ConditionSite.BatchBuildCommand counts as success. On a mismatch cn
            ' is regenerated with different arguments and the file is read once more.
            If status <> ConditionSite.BatchBuildCommand(NetworkToken.cn) Then


                NetworkToken.cn = ConditionSite.BatchBuildCommand(True, False)
                status = ReadLicenseData()
            End If
            If status <> ConditionSite.BatchBuildCommand(NetworkToken.cn) Then
                NetworkToken.cp = ConfigStream.yx(1, NetworkToken.cp)
                Return ConfigStream.yx(2, NetworkToken.cp)
            Else
                NetworkToken.cp = ConfigStream.OrderFunction(3, NetworkToken.cp)
            End If
            Return NetworkToken.cp

        End Function
#Disable Warning RECS0018 ' Comparison with Boolean constant is unclear

        Friend Function ChangeMethod() As Boolean
#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear
            NetworkToken.cl = False
#Enable Warning RECS0018 ' Comparison with Boolean constant is unclear

            Dim status As String

            If NetworkToken.cn = "" Then
                NetworkToken.cp = ConfigStream.yx(2, NetworkToken.cp)

                NetworkToken.cn = ConditionSite.BatchBuildCommand(False, False)
            End If
            ConfigStream.BatchBuildForm(ConfigStream.OrderFunction(0, NetworkToken.cp))
            status = ReadLicenseData()
            If status <> ConditionSite.BatchBuildCommand(NetworkToken.cn) Then

                NetworkToken.cn = ConditionSite.BatchBuildCommand(True, False)
                status = ReadLicenseData()
            End If
            ' If the retry also fails, cp is updated through yx instead of OrderFunction and the
            ' yx result is returned.
            If status <> ConditionSite.BatchBuildCommand(NetworkToken.cn) Then
                NetworkToken.cp = ConfigStream.yx(1, NetworkToken.cp)
                Return ConfigStream.yx(2, NetworkToken.cp)
            Else
                NetworkToken.cp = ConfigStream.OrderFunction(3, NetworkToken.cp)
            End If


            Return NetworkToken.cp

        End Function

        Private Function ReadLicenseData() As String
' Any runtime error here or in the called helpers jumps to the label below and yields an empty
' string. That includes a missing file, a failed decryption, malformed XML or a non-numeric day
' count.
On Error GoTo idAvailable_Error
            Dim path As String, check As String, databaseName As String
            path = Environ(ConfigStream.yr(48, False)) + SolutionStream.BatchBuildCommand(25682)

            Dim reader As System.IO.StreamReader = New System.IO.StreamReader(path, System.Text.Encoding.UTF8)

            Using (reader)
                check$ = reader.ReadToEnd()

            End Using
            ' The file text is transformed before decryption, and the cipher key is derived from
            ' cn in the same way as in the writer.
            check$ = ConditionSite.SelectPackage(check)

            databaseName = ConditionSite.ChangeMethod(ConditionSite.BatchBuildCommand(NetworkToken.cn))

            Dim simple2Des As New DaldaTor.Simple3Des(ConditionSite.ChangeMethod(ConditionSite.BatchBuildCommand(NetworkToken.cn)), False)

            check$ = simple2Des.DecryptData(check$)

            Dim connectionText As String, doc As New XmlDocument, node As XmlNode
            doc.LoadXml(check$)

            connectionText$ = ""

            ' Five nodes are appended in order, each preceded by the separator yr(50). A missing
            ' node aborts with an empty result, and an empty value in the first, fourth or fifth
            ' node is replaced with a fixed default.
            node = doc.SelectSingleNode(ConfigStream.yr(49, False))
            If node Is Nothing Then Return ""

            If node.InnerText <> "" Then
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + ConditionSite.yz(node.InnerText)

            Else
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + SolutionStream.BatchBuildCommand(4436)

            End If

            node = doc.SelectSingleNode(ConfigStream.yr(51, False))
            If node Is Nothing Then Return ""
            connectionText$ = connectionText$ + ConfigStream.yr(50, False) + node.InnerText

            node = doc.SelectSingleNode(ConfigStream.yr(52, False))
            If node Is Nothing Then Return ""
            connectionText$ = connectionText$ + ConfigStream.yr(50, False) + node.InnerText

            node = doc.SelectSingleNode(ConfigStream.yr(53, False))
            If node Is Nothing Then Return ""

            If node.InnerText <> "" Then
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + ConditionSite.yz(node.InnerText)

            Else
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + SolutionStream.BatchBuildCommand(4436)

            End If

            node = doc.SelectSingleNode(ConfigStream.yr(54, False))
            If node Is Nothing Then Return ""

            If node.InnerText <> "" Then
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + ConditionSite.yz(node.InnerText)
            Else
                connectionText$ = connectionText$ + ConfigStream.yr(50, False) + SolutionStream.BatchBuildCommand(4436)

            End If
            ' The trailing separator closes the last field, and the result is kept in
            ' NetworkToken.cm.
            connectionText$ = connectionText$ + ConfigStream.yr(50, False)

            NetworkToken.cm = connectionText$


            node = doc.SelectSingleNode(ConfigStream.yr(44, False))
            check$ = node.InnerText

            ' The license text is returned only if the date and day-count checks also pass.
            If Not BatchBuildCommand(doc) Then
                check$ = ""
            End If

            Return check$
idAvailable_Error:
            Return ""

        End Function


        ''' <summary>
        ''' userData is the parsed license document. The method changes one of its nodes and
        ''' re-saves the whole document to disk.
        ''' </summary>
        Private Function BatchBuildCommand(ByRef userData As XmlDocument) As Boolean

            Dim node As XmlNode
            Dim created As DateTime
            Dim expriy As DateTime
            Dim noOfDayyLeft As Long

            node = userData.SelectSingleNode(ConfigStream.yr(47, True))
            created = Convert.ToDateTime(node.InnerText)

            node = userData.SelectSingleNode(ConfigStream.yr(46, True))
            expriy = Convert.ToDateTime(node.InnerText)

            node = userData.SelectSingleNode(ConfigStream.yr(45, True))

            ' The string is converted implicitly to Long, so a non-numeric value raises an error
            ' that ReadLicenseData's handler turns into an empty result.
            noOfDayyLeft = node.InnerText

            Dim path As String = Environ(ConfigStream.yr(48, False)) + SolutionStream.BatchBuildCommand(25682)
            Dim current As DateTime = Date.Now
            ' Days remaining equal the stored count minus the whole days since creation. For
            ' example, 30 stored and created 10 days ago gives 20.
            Dim answer As Long = (noOfDayyLeft - (current - created).Days)
            NetworkToken.idAvailable = CInt(answer)

            NetworkToken.co = created

            ConfigStream.BatchBuildForm(ConfigStream.yx(0, NetworkToken.cp))
            ' In either case below a message is shown and the method returns early without
            ' rewriting the file.
            If expriy > current Then
                MessageBox.Show(ConfigStream.yr(42, True), ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return ConfigStream.yx(2, NetworkToken.cp)
            End If

            If NetworkToken.idAvailable <= 0 Then

                MessageBox.Show(ConfigStream.yr(43, True), ConfigStream.yr(27, False), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return ConfigStream.yx(2, NetworkToken.cp)
            End If

            node = userData.SelectSingleNode(ConfigStream.yr(46, True))
            ' The node read as expriy above is overwritten with today's date before the document
            ' is re-encrypted.
            node.InnerText = current.ToShortDateString()
            ConfigStream.BatchBuildForm(ConfigStream.OrderFunction(0, NetworkToken.cp))

            Dim status As Boolean
            status = ConfigStream.OrderFunction(2, NetworkToken.cp)

            Dim cipher As New DaldaTor.Simple3Des(ConditionSite.ChangeMethod(ConditionSite.BatchBuildCommand(NetworkToken.cn)), False)
            Dim newText As String
            newText = cipher.EncryptData(userData.InnerXml)
            Dim created2 As DateTime, expiry2 As DateTime, lastAccess As DateTime

            Try

                ' The file times are captured before the write and restored afterwards, so
                ' rewriting the content leaves its creation, access and write times unchanged.
                created2 = System.IO.File.GetCreationTime(path)
                expiry2 = System.IO.File.GetLastWriteTime(path)
                lastAccess = System.IO.File.GetLastAccessTime(path)
                System.IO.File.WriteAllText(path, ConditionSite.BatchBuildCommand(newText), System.Text.Encoding.UTF8)
                System.IO.File.SetCreationTime(path, created2)
                System.IO.File.SetLastAccessTime(path, lastAccess)
                System.IO.File.SetLastWriteTime(path, expiry2)
            Catch ex As Exception
                MessageBox.Show(ex.Message())

            End Try


            Return status

        End Function


        ''' <summary>
        ''' Reverses a string one character at a time. For "abc", the loop takes "c" and leaves
        ''' "ab", then takes "b" and leaves "a", then takes "a". The result is "cba", and an empty
        ''' input skips the loop and returns "".
        ''' </summary>
        Private Function BatchBuildCommand(ByVal userData As String) As String
            Dim userName As String = "", notSupportedException As String, path As Integer, leftOverData As String, timeSpan As Long

            timeSpan = Len(userData)

            For path% = 1 To timeSpan

                notSupportedException = Right(userData, 1)
                ' The length to keep is the original length minus the loop counter, which drops
                ' the character just taken from the end.
                userData = Left(userData, timeSpan - path%)

                userName = userName & notSupportedException

            Next
            leftOverData = userName

            Return leftOverData
        End Function


    End Module

End Namespace
