Namespace CCDNavigator
Partial Class Session
    Inherits System.Windows.Forms.Form

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PageControl As System.Windows.Forms.GroupBox
    Friend WithEvents FindButton As System.Windows.Forms.Button
    Friend WithEvents PageUp As System.Windows.Forms.Button
    Friend WithEvents RowFirst As System.Windows.Forms.Button
    Friend WithEvents PageDown As System.Windows.Forms.Button
    Friend WithEvents RowLast As System.Windows.Forms.Button
    Friend WithEvents ListStatus As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SessTime As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T5 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents FCT0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCL0 As System.Windows.Forms.Label
    Friend WithEvents FCL1 As System.Windows.Forms.Label
    Friend WithEvents FCL2 As System.Windows.Forms.Label
    Friend WithEvents FCL3 As System.Windows.Forms.Label
    Friend WithEvents FCL4 As System.Windows.Forms.Label
    Friend WithEvents FCL9 As System.Windows.Forms.Label
    Friend WithEvents FCL8 As System.Windows.Forms.Label
    Friend WithEvents FCL7 As System.Windows.Forms.Label
    Friend WithEvents FCL6 As System.Windows.Forms.Label
    Friend WithEvents FCL5 As System.Windows.Forms.Label
    Friend WithEvents FCT9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FCT5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FrameCounts As System.Windows.Forms.GroupBox
    Friend WithEvents Cycles As System.Windows.Forms.Label
    Friend WithEvents CycleCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents CamAdjust As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
