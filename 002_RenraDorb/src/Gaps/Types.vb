' Own types the code declares nowhere, with the members its call sites read.

Partial Public Class BookmarkProvider
    ' placeholder
End Class

Partial Public Class ReferenceSet
    ' placeholder
End Class

Partial Public Class ReferenceDictionary
    ' placeholder
End Class

Partial Public Class ClientToken
    ' placeholder
End Class

Partial Public Class DiskService
    ' placeholder
End Class

Partial Public Class ResourceSite
    ' placeholder
End Class

Partial Public Class OutlineSettings
    ' placeholder
End Class
