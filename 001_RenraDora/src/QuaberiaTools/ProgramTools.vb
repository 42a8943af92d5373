' The module of the other program that ComponentContext imports (QuaberiaTools.ProgramTools).
' StartUserInteraction hands on to this part's member of the same job (as AssistantManager's
' StartInteraction does); LastSelectedObject is the state the form keeps between openings; the
' command check and the selection are in no file of this part.
Imports Autodesk.AutoCAD.DatabaseServices

Namespace QuaberiaTools

    Friend Module ProgramTools

        Friend LastSelectedObject As ObjectId

        Friend Function StartUserInteraction(ByVal form As System.Windows.Forms.Form) As Autodesk.AutoCAD.EditorInput.EditorUserInteraction
            Return VectorSettings.StartUserInteraction(form)
        End Function

        Friend Function IsCommandAvailable() As Boolean
            Throw New NotSupportedException("ProgramTools.IsCommandAvailable: it is in no file of this part")
        End Function

        Friend Sub SelectObjects(ByVal ids As List(Of ObjectId))
            Throw New NotSupportedException("ProgramTools.SelectObjects: it is in no file of this part")
        End Sub

    End Module

End Namespace
