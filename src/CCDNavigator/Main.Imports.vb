Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Io

Namespace CCDNavigator
Partial Public Class Main
    Inherits System.Windows.Forms.Form

End Class
End Namespace
