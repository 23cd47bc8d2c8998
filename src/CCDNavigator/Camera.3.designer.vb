Namespace CCDNavigator
Partial Class Camera
    Inherits System.Windows.Forms.Form

End Class
End Namespace
