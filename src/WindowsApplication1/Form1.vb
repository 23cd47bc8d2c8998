Imports WindowsApplication1
Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers bind to this field through Handles clauses. If the field is
    ''' reassigned, those handlers move to the new object.
    ''' </summary>
    WithEvents objSW As SyD.Shareware.Registration

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Friend WithEvents so Handles clauses can attach to these controls and other code in
    ''' the assembly can reach them.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A WithEvents field starts as Nothing, and the handlers named in Handles clauses are attached
    ''' only when a control is assigned to it, so no handler receives events raised before that
    ''' assignment.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Label holds its content only as the String in its Text property, so any date, time or
    ''' number shown there must be formatted first and parsed again if it is read back.
    ''' </summary>
    Friend WithEvents GUI_Plan_End As System.Windows.Forms.Label
    Friend WithEvents GUI_Plan_Start As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GUI_Session_Duration As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GUI_Moon_Time As System.Windows.Forms.Label
    Friend WithEvents GUI_Moon_Info As System.Windows.Forms.Label
    Friend WithEvents GUI_Moon_Illum As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents EZ_Guide As System.Windows.Forms.Button
    Friend WithEvents GUI_Object As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GUI_Start As System.Windows.Forms.Label
    Friend WithEvents GUI_Transit As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GUI_End As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GUI_Frames As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GUI_Duration As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox keeps a reference to its Image and does not dispose the previous image when
    ''' Image is replaced, so old images stay with whoever created them.
    ''' </summary>
    Friend WithEvents GUI_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GUI_Size As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GUI_Mag As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GUI_Type As System.Windows.Forms.Label
    Friend WithEvents T_Name As System.Windows.Forms.Label
    Friend WithEvents GUI_Name As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GUI_Target As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GUI_DEC As System.Windows.Forms.Label
    Friend WithEvents GUI_RA As System.Windows.Forms.Label
    Friend WithEvents GUI_Credit As System.Windows.Forms.Label
    Friend WithEvents GUI_Catalog_Header As System.Windows.Forms.Label
    Friend WithEvents GUI_Angle As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Checked in code raises CheckedChanged just as a click does, so handlers also run
    ''' when the value changes programmatically.
    ''' </summary>
    Friend WithEvents GUI_Check_Target As System.Windows.Forms.CheckBox
    Friend WithEvents InfoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A BindingSource sits between a data source and the controls bound to it and tracks a current
    ''' position, so bound controls follow that position instead of the DataSet directly.
    ''' </summary>
    Friend WithEvents DataSet1BindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' DataSet1 is a typed DataSet class from this project's own namespace, so its tables and
    ''' columns are fixed by that class.
    ''' </summary>
    Friend WithEvents DataSet1 As WindowsApplication1.DataSet1
    Friend WithEvents GUI_Plan_Duration As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GUI_Plan_Objs As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Save_Plan As System.Windows.Forms.Button
    Friend WithEvents Plan_Frames As System.Windows.Forms.Label
    Friend WithEvents GUI_Plan_Remaining As System.Windows.Forms.Label
    Friend WithEvents GUI_DarkCycle As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, and assigning a value outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException; with the default bounds of 0 to 100, assigning 150 throws.
    ''' </summary>
    Friend WithEvents N_Grn As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_Red As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_Lum As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_Blu As System.Windows.Forms.NumericUpDown
    Friend WithEvents N_Ha As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ToolStripMenuItem raises Click when chosen and can hold child items in DropDownItems,
    ''' which is how nested menus are built.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CameraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatalogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TextBox.Text is a String and is empty when nothing is typed, so turning it into a number or
    ''' time needs a parse that can fail on empty or malformed input.
    ''' </summary>
    Friend WithEvents Trnst_Wndw As System.Windows.Forms.TextBox
    Friend WithEvents GUI_Graph_T5 As System.Windows.Forms.Label
    Friend WithEvents CriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GUI_H As System.Windows.Forms.Label
    Friend WithEvents GUI_B As System.Windows.Forms.Label
    Friend WithEvents GUI_G As System.Windows.Forms.Label
    Friend WithEvents GUI_R As System.Windows.Forms.Label
    Friend WithEvents GUI_L As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' FileName should be read only after ShowDialog returns DialogResult.OK, because on Cancel the
    ''' user chose nothing.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The chosen folder comes back in SelectedPath after ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Next_In_Plan As System.Windows.Forms.Button
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents GUI_Graph_T3 As System.Windows.Forms.Label
    Friend WithEvents GUI_Graph_T4 As System.Windows.Forms.Label
    Friend WithEvents GUI_Graph_T2 As System.Windows.Forms.Label
    Friend WithEvents DSS_Event As System.Windows.Forms.Button
    Friend WithEvents GUI_N_Cycles As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Hiding or disabling a Panel hides or disables every control inside it, so one property
    ''' change switches a whole group.
    ''' </summary>
    Friend WithEvents Repeat_Panel As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LRGBH_Panel As System.Windows.Forms.Panel
    Friend WithEvents View_Plan As System.Windows.Forms.Button
    Friend WithEvents Clear_Plan As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSettingsAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetSessionPlanFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyTargetsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCurrentTargetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Moon_Wndw As System.Windows.Forms.TextBox
    Friend WithEvents Moon_Label As System.Windows.Forms.Label
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SIMBAD_Event As System.Windows.Forms.Button
    Friend WithEvents GUI_Session_Date As System.Windows.Forms.Label
    Friend WithEvents LoadMyTargetsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoguiderStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GUI_Sun_Set As System.Windows.Forms.Label
    Friend WithEvents GUI_Dark_Start As System.Windows.Forms.Label
    Friend WithEvents GUI_Sun_Rise As System.Windows.Forms.Label
    Friend WithEvents GUI_Dark_End As System.Windows.Forms.Label
    Friend WithEvents GUI_SUN_RISE_INFO As System.Windows.Forms.Label
    Friend WithEvents GUI_SUN_SET_INFO As System.Windows.Forms.Label
    Friend WithEvents GUI_DARK_START_INFO As System.Windows.Forms.Label
    Friend WithEvents GUI_DARK_END_INFO As System.Windows.Forms.Label
    Friend WithEvents Load_DSS As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component holds the tip text for many controls, each set with SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lun_Sep As System.Windows.Forms.Label
    Friend WithEvents Gen_Dark_Cycle As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only dispose the components on an explicit Dispose call and when some exist. During
        ' finalization, other managed objects may already be gone. MyBase.Dispose runs in both
        ' cases.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes each component that was added to it, such as
            ' non-visual components; child controls are disposed separately through the form's
            ' Controls collection.
            components.Dispose()
        End If
        ' The base Form call releases the window handle and disposes the child controls in its
        ' Controls collection.
        MyBase.Dispose(disposing)
    End Sub
#End Region

    ''' <summary>
    ''' Shared, so handlers attach to the class rather than to one form instance. It is a separate
    ''' event from Application.ApplicationExit and is only raised where this class raises it.
    ''' </summary>
    Private Shared Event ApplicationExit As EventHandler

    ''' <summary>
    ''' These Doubles start at 0 until assigned, so a limit read early compares against 0 instead of
    ''' being absent; as Public fields, any code holding this form can change them without checks.
    ''' </summary>
    Public Filter_Size As Double
    Public Filter_MaxSize As Double
    Public Filter_Elevation As Double
    Public Filter_Mag As Double

    ''' <summary>
    ''' These also start at 0, so from these fields alone a site at latitude 0 and longitude 0
    ''' cannot be told apart from a site that was never set.
    ''' </summary>
    Public Site_Latitude As Double
    Public Site_Longitude As Double
    Public Site_Altitude As Double
    Public Site_Twilight As Double
    ''' <summary>
    ''' With no As clause this field is typed Object and starts as Nothing; such declarations
    ''' compile only with Option Strict Off, and operations on the field are resolved at run time.
    ''' </summary>
    Public Site_DSE_Selections
    ''' <summary>
    ''' The Sequence_Type member of S_Target_Class is a separate field, so setting one does not
    ''' change the other.
    ''' </summary>
    Public Sequence

    ''' <summary>
    ''' Because DST is Object, using it as a number or Boolean converts at run time, and a value
    ''' that cannot convert throws InvalidCastException then instead of failing at compile time.
    ''' </summary>
    Public DST

    ''' <summary>
    ''' Late binding converts a stored String when arithmetic needs a number: "5" acts as 5, while
    ''' "abc" throws InvalidCastException.
    ''' </summary>
    Public Session_Duration
    ''' <summary>
    ''' A Date field starts at Date.MinValue, not Nothing. An unset session date still compares and
    ''' formats as a real date.
    ''' </summary>
    Public Session_Date As Date
    ''' <summary>
    ''' Sun_Rise through Plan_Override_Time are all Object and start as Nothing, and late-bound
    ''' arithmetic treats Nothing as zero, so an unset value can produce a result without any error.
    ''' </summary>
    Public Sun_Rise
    Public Sun_Set
    Public Sun_Transit
    Public Sun_RA
    Public Sun_DEC
    Public Moon_RA
    Public Moon_DEC
    Public Moon_Rise
    Public Moon_Transit
    Public Moon_Set
    Public Moon_Illum
    Public Moon_Info
    Public Moon_Time
    Public Plan_Start
    Public Plan_End
    Public Plan_Remaining
    ''' <summary>
    ''' Because it starts as Nothing, code can test Plan_Override_Time Is Nothing to tell whether a
    ''' value was ever stored, which the Date-typed Session_Date cannot show.
    ''' </summary>
    Public Plan_Override_Time

    ''' <summary>
    ''' Indexing Plan_Names, as in Plan_Names(0), is resolved at run time and fails then if the
    ''' stored value is Nothing or cannot be indexed.
    ''' </summary>
    Public Plan_Duration
    Public Plan_Names

    ''' <summary>
    ''' Nested class whose fields are all Object. Any type of value can be stored, and nothing is
    ''' checked until use.
    ''' </summary>
    Class Camera_Obj
        ''' <summary>
        ''' Camera_Obj is a class, so assigning one variable to another copies the reference, and
        ''' both names then see and change the same fields.
        ''' </summary>
        Public Make
        Public Model
        Public Pixel_Count_Width
        Public Pixel_Count_Height
        Public Pixel_Size_Width
        Public Pixel_Size_Height
        Public Focal_Length
        Public Software
        Public Filters
        Public Remote
        Public Port
    End Class

    ''' <summary>
    ''' Date_ carries a trailing underscore because Date is a reserved word in Visual Basic.
    ''' </summary>
    Class Session_Class
        ''' <summary>
        ''' Date_ is Object here, so unlike the form's Session_Date it starts as Nothing and can
        ''' hold a value that is not a date.
        ''' </summary>
        Public Date_
        Public Start_Frame
        Public Time_Left
        Public Start_Object
        Public End_Frame
        End Class

    ''' <summary>
    ''' The Color fields start as Color.Empty, while the LRGBH and Dnld arrays stay Nothing until
    ''' given a size.
    ''' </summary>
    Class S_Target_Class
        ''' <summary>
        ''' Apart from the five Color fields, every member is Object or an Object array, so an
        ''' instance can be created empty and filled one field at a time.
        ''' </summary>
        Public ID
        Public RA
        Public DC
        Public Guidestar_Name
        Public Guidestar_Mag
        Public Guidestar_Class
        Public Angle
        ''' <summary>
        ''' A one-dimensional array. It differs from the two-dimensional Catalog_LRGBH and
        ''' Save_LRGBH.
        ''' </summary>
        Public LRGBH()
        Public Sequence_Type
        Public L_Fltr_Name
        Public R_Fltr_Name
        Public G_Fltr_Name
        Public B_Fltr_Name
        Public H_Fltr_Name
        Public L_Fltr_Color As System.Drawing.Color
        Public R_Fltr_Color As System.Drawing.Color
        Public G_Fltr_Color As System.Drawing.Color
        Public B_Fltr_Color As System.Drawing.Color
        Public H_Fltr_Color As System.Drawing.Color
        Public L_Bin
        Public RGB_Bin
        Public H_Bin
        ''' <summary>
        ''' These late-bound values add by run-time conversion, so a String "30" plus a number 30
        ''' gives 60, while a non-numeric String throws InvalidCastException.
        ''' </summary>
        Public L_Secs
        Public R_Secs
        Public G_Secs
        Public B_Secs
        Public H_Secs
        ''' <summary>
        ''' Reading Dnld.Length or Dnld(0) before a ReDim throws NullReferenceException; ReDim
        ''' Preserve can later grow the array and keep the existing elements.
        ''' </summary>
        Public Dnld()
        Public Overhead
        Public N_Cycles
    End Class

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string.
    ''' </summary>
    Dim DaCulture As String

    ''' <summary>
    ''' PinPoint is an Object that is Nothing until assigned, so a late-bound member call on it
    ''' before then throws NullReferenceException.
    ''' </summary>
    Public PinPoint

End Class
End Namespace
