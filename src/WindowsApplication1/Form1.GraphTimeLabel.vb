' Adds one label field to the Form1 partial class, which is combined with the form's other partial
' declarations into a single class.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.math
Imports System.Resources
Imports System.globalization
Imports system.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Drawing.Imaging
Imports System.Drawing.Image
Imports ChartFX.Lite
Imports System.ComponentModel.TypeConverter
Imports RestoreState


Namespace WindowsApplication1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods in any part of Form1 handle this label's events through a Handles
    ''' clause; the field holds Nothing until a Label is assigned to it.
    ''' </summary>
    Private WithEvents GUI_Graph_T1 As System.Windows.Forms.Label

#End Region

End Class
End Namespace
