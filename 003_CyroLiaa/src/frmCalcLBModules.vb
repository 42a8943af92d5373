' The modules of another version that frmCalcLB calls: they use this version's progress window (SymbolInvoker) and editor interaction where it has them, the host calls otherwise.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Module SymbolInvoker
    ''' <summary>Whether the progress window's Cancel button was pressed.</summary>
    Friend Function IsCancelled() As Boolean
        Return currentContext IsNot Nothing AndAlso currentContext.ve
    End Function
End Module

Friend Module AcadInfo
    Friend Function StartInteraction(ByVal form As System.Windows.Forms.Form) As EditorUserInteraction
        Return Application.DocumentManager.MdiActiveDocument.Editor.StartUserInteraction(form)
    End Function

    Friend ReadOnly Property AcadVer As Integer
        Get
            Return Application.Version.Major
        End Get
    End Property

    Friend ReadOnly Property AcadSubVer As Integer
        Get
            Return Application.Version.Minor
        End Get
    End Property
End Module

Friend Module Groups
    ''' <summary>The names of the drawing's groups.</summary>
    Friend Function GetGroupNames() As List(Of String)
        Dim names As New List(Of String)
        Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim dict As DBDictionary = DirectCast(tr.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            For Each entry As DBDictionaryEntry In dict
                names.Add(entry.Key)
            Next
            tr.Commit()
        End Using
        Return names
    End Function

    ''' <summary>The block references of the named group.</summary>
    Friend Function GetGroupBlocks(ByVal groupName As String) As List(Of ObjectId)
        Dim ids As New List(Of ObjectId)
        Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim dict As DBDictionary = DirectCast(tr.GetObject(db.GroupDictionaryId, OpenMode.ForRead), DBDictionary)
            If dict.Contains(groupName) Then
                Dim grp As Group = DirectCast(tr.GetObject(dict.GetAt(groupName), OpenMode.ForRead), Group)
                For Each id As ObjectId In grp.GetAllEntityIds()
                    If TypeOf tr.GetObject(id, OpenMode.ForRead) Is BlockReference Then ids.Add(id)
                Next
            End If
            tr.Commit()
        End Using
        Return ids
    End Function
End Module

Friend Module Common
    Friend ReadOnly NL As String = Environment.NewLine
End Module

Partial Module Builder
    Friend ReadOnly Property Geodesy As Object
        Get
            Throw New NotSupportedException("Builder.Geodesy")
        End Get
    End Property
End Module

Partial Public Class frmCalcLB
    Private Sub txtZone42_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmCalcLB.txtZone42_TextChanged")
    End Sub
End Class
