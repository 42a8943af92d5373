' Builds a list of selection sets, one for each step of an index range over the given ObjectId
' list. For each index it fetches a list of AspectContext entries and builds a context list from
' them entry by entry, consulting the tag list when a search of the context list gives a set
' result. The built list and values derived from the index then fill a new SelectionSet, which is
' added to the list that is returned.
Imports ClientTable = System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId)
Imports ModaeTable = System.Collections.Generic.List(Of RenraDor.b.AspectContext)
Imports Teigha.DatabaseServices

Module ProcessResolver
    Friend Function NavigateCondition(ByVal UtilityTable As System.Collections.Generic.List(Of Teigha.DatabaseServices.ObjectId), ByVal tag As ModaeTable) As List(Of SelectionSet)
        Dim ObjectArray As Long
        Dim ContextCounter As Long
        Dim QueueFactory As List(Of SelectionSet) = PartitionStack.NavigateCondition()
        Dim IntegerInterface As Long = ConditionFactory.NavigateCondition(150056)
        Dim IteratorMethod As ObjectId
        Dim IntegerArray As List(Of Integer)
        Dim StringArray As List(Of Object)
        ' The start, end and step of this loop all come from ConditionFactory lookups and from the
        ' value XmlFileResolver derives from UtilityTable, so the indices visited are set by those
        ' calls.
        For CryptoMethod As Long = IntegerInterface To XmlFileResolver.NavigateCondition(UtilityTable) - ConditionFactory.NavigateCondition(150060) Step ConditionFactory.NavigateCondition(150104)
            StringArray = EmulatorConverter.NavigateCondition()
            Dim EnumeratorCollection As New SelectionSet
            Dim ContextList As List(Of RenraDor.b.AspectContext) = ClientList.NavigateCondition()
            Dim ModaeList As List(Of RenraDor.b.AspectContext) = ClientList.NavigateCondition()
            IntegerArray = TreeNodeStream.NavigateCondition()
            Dim ResultList As List(Of Object) = DomainStream.NavigateCondition(TreeNodeSerializer.NavigateCondition(5611), TextFileInvoker.NavigateCondition(UtilityTable, CInt(CryptoMethod)), IntegerArray, StringArray)
            ' The entries the inner loop walks come from this call, which takes the same
            ' TextFileInvoker result that later becomes the set's pathHeader.
            ModaeList = PageLayout.NavigateCondition(TextFileInvoker.NavigateCondition(UtilityTable, CInt(CryptoMethod)), "", CBool(ConditionFactory.NavigateCondition(150064)), ConditionFactory.NavigateCondition(150068))

            ' ObjectArray, the inner loop's upper bound, is the value Assistant returns for
            ' ModaeList minus a ConditionFactory offset.
            ObjectArray = Assistant.NavigateCondition(ModaeList) - ConditionFactory.NavigateCondition(150072)
            SolutionFactory.NavigateCondition(ContextList)
            For HelpMethod As Long = ConditionFactory.NavigateCondition(150076) To ObjectArray Step ConditionFactory.NavigateCondition(150096)
                Dim ContextItem As RenraDor.b.AspectContext = Nothing
                Dim SocketFactory As Long
                ContextCounter = ContextCounter + ConditionFactory.NavigateCondition(150080)
                ' Each item takes only pathHeader and messageEnabled from the entry at the current
                ' index, while lockSet and l come from the same expressions for every item.
                ContextItem.pathHeader = QueueCollection.NavigateCondition(ModaeList, CInt(HelpMethod)).pathHeader
                ContextItem.messageEnabled = QueueCollection.NavigateCondition(ModaeList, CInt(HelpMethod)).messageEnabled
                ContextItem.lockSet = ConditionFactory.zw(150084)
                ContextItem.l = IteratorMethod
                SocketFactory = AssemblySet.ee.SearchServer(ContextList, ContextItem)
                ' Only when the search of ContextList gives this result is tag searched, and the
                ' tag entry at the returned index is passed with ContextList to FunctionStream.
                If SocketFactory = ConditionFactory.NavigateCondition(150092) Then
                    Try
                        SocketFactory = AssemblySet.ee.SearchServer(tag, ContextItem)
                        FunctionStream.NavigateCondition(ContextList, QueueCollection.NavigateCondition(tag, CInt(SocketFactory)))
                    Catch x As System.Exception
                        ' A failure for one item goes to OutlineQueue and CommandProvider without
                        ' ending the loop, so the remaining entries are still handled.
                        OutlineQueue.NavigateCondition(x)
                        CommandProvider.NavigateCondition()
                    End Try
                End If
            Next
            ' The later steps use whatever PluginTable returns for the built list.
            ContextList = PluginTable.NavigateCondition(ContextList)
            ViewAttribute.NavigateCondition(ContextList, TextFileInvoker.NavigateCondition(UtilityTable, CInt(CryptoMethod)))
            EnumeratorCollection.NavigateCondition(ContextList)
            EnumeratorCollection.az = Emulator.NavigateCondition(MenuItemHelper.NavigateCondition(StringArray, ConditionFactory.NavigateCondition(150100)))
            EnumeratorCollection.pathHeader = TextFileInvoker.NavigateCondition(UtilityTable, CInt(CryptoMethod))
            ' Each outer step adds one set to QueueFactory, which starts as the list from
            ' PartitionStack.
            DeviceContext.NavigateCondition(QueueFactory, EnumeratorCollection)
        Next
        Return QueueFactory
    End Function
End Module
