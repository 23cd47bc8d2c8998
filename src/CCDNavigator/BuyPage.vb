' Declares a BuyPage class in the CCDNavigator namespace that has no members.
Namespace CCDNavigator
Public Class BuyPage

End Class
End Namespace
