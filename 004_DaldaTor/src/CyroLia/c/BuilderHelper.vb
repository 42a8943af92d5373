' Declares an empty friend class that holds no state or behavior.
Namespace CyroLia.c
Friend Class BuilderHelper

End Class
End Namespace
