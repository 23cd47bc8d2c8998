Namespace CCDNavigator
''' <summary>
''' Lists the favorites that transit in the dark; the title bar closes it.
''' </summary>
Public Class Favorites

End Class
End Namespace
