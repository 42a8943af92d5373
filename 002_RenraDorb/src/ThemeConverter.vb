' ThemeConverter's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Friend Class ThemeConverter
    ''' <summary>Set by no file of any part, so it reads False.</summary>
    Friend Shared isOrderingArea As Boolean
End Class
