' Own types the code declares nowhere, with the members its call sites read.

Partial Public Class BookmarkProvider
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ReferenceSet
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ReferenceDictionary
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ClientToken
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class DiskService
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ResourceSite
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class OutlineSettings
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ActivityDesigner
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class MethodQueue
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class PcitureTable
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ConnectionSerializer
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class TreeNodeAttribute
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class IconCollection
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class ControlService
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Public Class BuilderLoader
    ' Declared nowhere in the part: its members join as the files that use them come into the build.
End Class

Partial Friend Class StoreStack
    Inherits System.Windows.Forms.Form
    ' The split dialog AssistantManager opens; declared in no part (its constructor says so).
End Class
