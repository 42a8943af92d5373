' Members that the files call and that no file of this part declares, under the name called or any other: each stops with NotSupportedException naming itself.

''' <summary>Another program's add-in module that ActivityDictionary reads the classifier area from.</summary>
Friend NotInheritable Class Connect
    Friend NotInheritable Class mainModul
        Friend Shared ReadOnly Property getClassifierArea As System.Windows.Rect
            Get
                Throw New NotSupportedException("Connect.mainModul.getClassifierArea: it is in no file of this part")
            End Get
        End Property
    End Class
End Class
