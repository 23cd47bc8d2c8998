Option Explicit On

Imports System.Math


Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Session
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ClearToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents UseStartDelay As System.Windows.Forms.CheckBox
    Friend WithEvents InitializeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Today is read once, when the form is constructed. A form that stays open past midnight keeps
    ''' the earlier date until L_Date is reassigned.
    ''' </summary>
    Dim L_Date As Date = Today          'selected observing date
    Dim L_Start As Double               'Increment for start time
    Public SunSet As Double             'Sunset time
    Public SunRise As Double            'Sunrise time
    Public DarkStart As Double          'Start of dark time
    Public DarkEnd As Double            'End of dark time
    Public DarkCycleInfo As String      'Last date-time/site/camera
    Public Targets As New Catalog       'Holds information from DESI list
    Dim CurrentTarget As Integer = 0    'Pointer to current annual list table
    ''' <summary>
    ''' This is a variable, not a constant, so changing it after construction does not resize
    ''' Cameras.
    ''' </summary>
    Dim NumCameras As Integer = 300
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 301 slots, 0 through 300. NumCameras must stay
    ''' declared above this line: field initializers run in textual order, and if it were still zero
    ''' here the array would get a single slot.
    ''' </summary>
    Public Cameras(NumCameras) As CamObj
    Dim NextCamera As Integer = 0
    Dim TargetRow As Integer = 0        'annual list table row
    Dim NRows As Integer = 1            'annual list table row count
    Dim NCols As Integer = 5            'annual list table column count
    Public FindString As String = ""    'string to find
    Public Plan As New PlanClass        'Plan for this session

    ''' <summary>
    ''' Plan and TPlan are separate instances, so editing the template does not alter the current
    ''' plan.
    ''' </summary>
    Public TPlan As New PlanClass       'Template for this session

    ''' <summary>
    ''' Field initializers run before InitializeComponent. Any control event raised while the
    ''' designer sets initial values therefore already sees Targets, Plan, TPlan and Cameras
    ''' created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when the designer added no container-owned components. When
            ' disposing is False the call comes from finalization, and managed objects are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
