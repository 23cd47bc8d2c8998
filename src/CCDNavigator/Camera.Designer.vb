Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Camera
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GuiGuiding As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GuiType As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GuiInitAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GuiFltrCountLbl As System.Windows.Forms.Label
    Friend WithEvents GuiNFltrs As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiFilters As System.Windows.Forms.GroupBox
    Friend WithEvents GuiFRL As System.Windows.Forms.Label
    Friend WithEvents GuiBRL As System.Windows.Forms.Label
    Friend WithEvents GuiFRefMag As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiBRefMag As System.Windows.Forms.NumericUpDown
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GuiExpL As System.Windows.Forms.Label
    Friend WithEvents GuiFRefExp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GuiBRefExp As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GuiMagL As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FltrBin0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrBin1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FltrExp0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FltrExp1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GuiAcquire As System.Windows.Forms.ComboBox
    Friend WithEvents SeqLbl As System.Windows.Forms.Label
    Friend WithEvents GuiSeqType As System.Windows.Forms.ComboBox
    Friend WithEvents GuiOverhead As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gui3x3Ohd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gui2x2Ohd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gui1x1Ohd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Gui3x3Lbl As System.Windows.Forms.Label
    Friend WithEvents Gui2x2Lbl As System.Windows.Forms.Label
    Friend WithEvents Gui1x1Lbl As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Groupbox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GuiGetSky6FOVI As System.Windows.Forms.Button
    Friend WithEvents GuiFOVI As System.Windows.Forms.TextBox
    Friend WithEvents GuiImport As System.Windows.Forms.Button
    Friend WithEvents GuiPrefLbl As System.Windows.Forms.Label
    Friend WithEvents GuiPref As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Filter0 As System.Windows.Forms.Button
    Friend WithEvents Filter4 As System.Windows.Forms.Button
    Friend WithEvents Filter3 As System.Windows.Forms.Button
    Friend WithEvents Filter2 As System.Windows.Forms.Button
    Friend WithEvents Filter1 As System.Windows.Forms.Button
    Friend WithEvents Filter9 As System.Windows.Forms.Button
    Friend WithEvents Filter8 As System.Windows.Forms.Button
    Friend WithEvents Filter7 As System.Windows.Forms.Button
    Friend WithEvents Filter6 As System.Windows.Forms.Button
    Friend WithEvents Filter5 As System.Windows.Forms.Button
    Friend WithEvents GuiRotator As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblInitSeries As System.Windows.Forms.Label
    Friend WithEvents GuiInitSeries As System.Windows.Forms.ComboBox
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EqualsButton As System.Windows.Forms.Button
End Class
End Namespace
