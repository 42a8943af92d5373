' Reads a text file line by line, splitting each line with PcitureLoader, to choose a mode from
' the first line that passes the header check. It then passes the file path and that mode to
' AssemblySet.ej, together with the caller's count and points. The file is read only when
' PartitionService reports a value above a table threshold. Otherwise nothing is called and the
' ByRef arguments are left untouched. The reader is released in Finally even when parsing throws,
' before AssemblySet.ej is called.
Imports System.IO

Friend Class BitmapInfo
    Public Sub New()
    End Sub
End Class

Partial Friend Module PageTable
    ''' <summary>
    ''' Built once from StreamManager when the module is first used.
    ''' </summary>
    Private pathHeader As System.Windows.Forms.OpenFileDialog = StreamManager.NavigateCondition()

    ''' <summary>
    ''' count and points are only forwarded ByRef to AssemblySet.ej, which may change them.
    ''' </summary>
    Public Sub NavigateCondition(ByRef count As Long, ByRef points As ServerSite(), ByRef name As String, ByVal filePath As String)
        Dim headerDone As Integer
        Dim parts As Object
        Dim firstArgs As Object()
        Dim secondArgs As Object()
        ' mode keeps this table value unless one of the two field comparisons below succeeds. When
        ' both succeed, the second block's value wins because it is assigned last.
        Dim mode As Integer = ConditionFactory.NavigateCondition(66524)
        If PartitionService.NavigateCondition(filePath) > ConditionFactory.NavigateCondition(66528) Then
            Dim reader As StreamReader = IconStack.NavigateCondition(filePath, DeviceConverter.NavigateCondition())
            Try
                Dim line As String = ""
                Do
                    ' A Nothing line marks the end of the stream and ends the loop, so a file
                    ' where no line passes the header check keeps the starting mode.
                    line = MemoryToken.NavigateCondition(reader)
                    If line Is Nothing Then Exit Do
                    ' parts is the result of splitting line with PcitureLoader, using a fixed
                    ' separator string from TreeNodeSerializer, a table count and a table compare
                    ' method.
                    parts = PcitureLoader.NavigateCondition(line, TreeNodeSerializer.NavigateCondition(1142), ConditionFactory.NavigateCondition(66532), CType(ConditionFactory.NavigateCondition(66536), CompareMethod))
                    ' headerDone starts at zero and is assigned only just before Exit Do, so this
                    ' test decides which line counts as the header; lines that fail it are
                    ' skipped.
                    If headerDone = ConditionFactory.NavigateCondition(66540) Then
                        ' The first comparison needs more fields than a table value. Each field is
                        ' fetched through ReferenceOptions with a one-element index array and
                        ' passed through ClientLoader, then TreeNodeDesigner combines the two and
                        ' OutlineFactory judges the result.
                        If SolutionEditor.NavigateCondition(CType(parts, Array), ConditionFactory.NavigateCondition(66544)) > ConditionFactory.NavigateCondition(66548) Then
                            firstArgs = New Object(ConditionFactory.NavigateCondition(66552) - 1) {}
                            firstArgs(ConditionFactory.NavigateCondition(66556)) = ConditionFactory.NavigateCondition(66560)
                            Dim firstPart As Object = ClientLoader.NavigateCondition(ReferenceOptions.NavigateCondition(parts, firstArgs, Nothing), "", ConditionFactory.NavigateCondition(66564) <> 0)
                            secondArgs = New Object(ConditionFactory.NavigateCondition(66568) - 1) {}
                            secondArgs(ConditionFactory.NavigateCondition(66572)) = ConditionFactory.NavigateCondition(66576)
                            If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(firstPart, ClientLoader.NavigateCondition(ReferenceOptions.NavigateCondition(parts, secondArgs, Nothing), "", ConditionFactory.NavigateCondition(66580) <> 0))) Then
                                mode = ConditionFactory.NavigateCondition(66584)
                            End If
                        End If
                        ' The second comparison needs an exact field count and builds its own pair
                        ' of index arrays from other table values.
                        If SolutionEditor.NavigateCondition(CType(parts, Array), ConditionFactory.NavigateCondition(66588)) = ConditionFactory.NavigateCondition(66592) Then
                            secondArgs = New Object(ConditionFactory.NavigateCondition(66596) - 1) {}
                            secondArgs(ConditionFactory.NavigateCondition(66600)) = ConditionFactory.NavigateCondition(66604)
                            Dim secondPart As Object = ClientLoader.NavigateCondition(ReferenceOptions.NavigateCondition(parts, secondArgs, Nothing), "", ConditionFactory.NavigateCondition(66608) <> 0)
                            firstArgs = New Object(ConditionFactory.NavigateCondition(66612) - 1) {}
                            firstArgs(ConditionFactory.NavigateCondition(66616)) = ConditionFactory.NavigateCondition(66620)
                            If OutlineFactory.NavigateCondition(TreeNodeDesigner.NavigateCondition(secondPart, ClientLoader.NavigateCondition(ReferenceOptions.NavigateCondition(parts, firstArgs, Nothing), "", ConditionFactory.NavigateCondition(66624) <> 0))) Then
                                mode = ConditionFactory.NavigateCondition(66628)
                            End If
                        End If
                        ' Exit Do follows immediately, so the checks examine at most one line.
                        headerDone = ConditionFactory.NavigateCondition(66632)
                        Exit Do
                    End If
                Loop
            Finally
                ' Runs on every exit path, so the reader is handed to OutlineDictionary even if
                ' ReferenceOptions or ClientLoader throws.
                If reader IsNot Nothing Then
                    OutlineDictionary.NavigateCondition(reader)
                End If
            End Try
            ' AssemblySet.ej receives the path rather than the open reader, with mode as chosen
            ' above.
            AssemblySet.ej.NavigateCondition(count, points, filePath, mode)
        End If
    End Sub
End Module
