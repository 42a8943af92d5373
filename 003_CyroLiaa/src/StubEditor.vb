''' <summary>
''' Sealed; the Shared ReadOnly field cannot be reassigned outside StubEditor.
''' </summary>
Friend NotInheritable Class StubEditor
    Protected Friend Shared ReadOnly lockInitialized As StubEditor
End Class
