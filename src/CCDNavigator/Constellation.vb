Namespace CCDNavigator
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Constellation
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Every control field below stays Nothing until InitializeComponent runs, so nothing may touch
	''' them before this call.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponent()
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Try/Finally makes MyBase.Dispose run even if disposing the components container throws,
		' so the form's own handle and child controls are still released.
		Try
			' When disposing is False the call comes from the finalizer, and other managed objects
			' may already be finalized, so the container is left alone. It can also still be
			' Nothing here.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	Friend WithEvents C_Sct As System.Windows.Forms.CheckBox
	Friend WithEvents C_Ser As System.Windows.Forms.CheckBox
	Friend WithEvents C_Sge As System.Windows.Forms.CheckBox
	Friend WithEvents C_Scl As System.Windows.Forms.CheckBox
	Friend WithEvents C_Ret As System.Windows.Forms.CheckBox
	Friend WithEvents C_Pyx As System.Windows.Forms.CheckBox
	Friend WithEvents C_Pup As System.Windows.Forms.CheckBox
	Friend WithEvents C_Psc As System.Windows.Forms.CheckBox
	''' <summary>
	''' The spelling SelectlAll is the field name that handlers and references must match, so it
	''' cannot be corrected here alone.
	''' </summary>
	Friend WithEvents SelectlAll As System.Windows.Forms.Button
	Friend WithEvents SelectNone As System.Windows.Forms.Button
	''' <summary>
	''' C_Col and C_Sex follow the buttons but are constellation checkboxes like the C_ fields
	''' above.
	''' </summary>
	Friend WithEvents C_Col As System.Windows.Forms.CheckBox
	Friend WithEvents C_Sex As System.Windows.Forms.CheckBox
	Friend WithEvents Tonight As System.Windows.Forms.Button
	''' <summary>
	''' Holds the explanatory tooltip text; a ToolTip is a component rather than a control, so it is
	''' not among the form's controls.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
