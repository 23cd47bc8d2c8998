Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports RestoreState

Namespace CCDNavigator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chooser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Chooser))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.PNG = New System.Windows.Forms.CheckBox()
        Me.SNR = New System.Windows.Forms.CheckBox()
        Me.GUM = New System.Windows.Forms.CheckBox()
        Me.SH2 = New System.Windows.Forms.CheckBox()
        Me.PK = New System.Windows.Forms.CheckBox()
        Me.A = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PAL = New System.Windows.Forms.CheckBox()
        Me.NGC = New System.Windows.Forms.CheckBox()
        Me.M = New System.Windows.Forms.CheckBox()
        Me.LDN = New System.Windows.Forms.CheckBox()
        Me.VDB = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LBN = New System.Windows.Forms.CheckBox()
        Me.IC = New System.Windows.Forms.CheckBox()
        Me.HCG = New System.Windows.Forms.CheckBox()
        Me.CED = New System.Windows.Forms.CheckBox()
        Me.B = New System.Windows.Forms.CheckBox()
        Me.ARP = New System.Windows.Forms.CheckBox()
        Me.ABELL = New System.Windows.Forms.CheckBox()
        Me.RB_AIC = New System.Windows.Forms.RadioButton()
        Me.RB_DSE = New System.Windows.Forms.RadioButton()
        Me.RB_FAV = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RealPosition1 = New RestoreState.RealPosition(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Galaxy = New System.Windows.Forms.CheckBox()
        Me.OpenCluster = New System.Windows.Forms.CheckBox()
        Me.GlobularCluster = New System.Windows.Forms.CheckBox()
        Me.BrightNebula = New System.Windows.Forms.CheckBox()
        Me.PlanetaryNebula = New System.Windows.Forms.CheckBox()
        Me.SupernovaRemnant = New System.Windows.Forms.CheckBox()
        Me.Quasar = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.SystemColors.Control
        Me.OK_Button.Location = New System.Drawing.Point(211, 456)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(65, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'PNG
        '
        Me.PNG.AutoSize = True
        Me.PNG.Location = New System.Drawing.Point(247, 135)
        Me.PNG.Name = "PNG"
        Me.PNG.Size = New System.Drawing.Size(139, 17)
        Me.PNG.TabIndex = 36
        Me.PNG.Text = "Planetary Nebula (PNG)"
        Me.PNG.UseVisualStyleBackColor = True
        '
        'SNR
        '
        Me.SNR.AutoSize = True
        Me.SNR.Location = New System.Drawing.Point(247, 183)
        Me.SNR.Name = "SNR"
        Me.SNR.Size = New System.Drawing.Size(162, 17)
        Me.SNR.TabIndex = 35
        Me.SNR.Text = "Galactic SNR Catalog (SNR)"
        Me.SNR.UseVisualStyleBackColor = True
        '
        'GUM
        '
        Me.GUM.AutoSize = True
        Me.GUM.Location = New System.Drawing.Point(11, 137)
        Me.GUM.Name = "GUM"
        Me.GUM.Size = New System.Drawing.Size(144, 17)
        Me.GUM.TabIndex = 34
        Me.GUM.Text = "Gum H II Regions (GUM)"
        Me.GUM.UseVisualStyleBackColor = True
        '
        'SH2
        '
        Me.SH2.AutoSize = True
        Me.SH2.Location = New System.Drawing.Point(247, 158)
        Me.SH2.Name = "SH2"
        Me.SH2.Size = New System.Drawing.Size(164, 17)
        Me.SH2.TabIndex = 31
        Me.SH2.Text = "Sharpless H II Regions (SH2)"
        Me.SH2.UseVisualStyleBackColor = True
        '
        'PK
        '
        Me.PK.AutoSize = True
        Me.PK.Location = New System.Drawing.Point(247, 112)
        Me.PK.Name = "PK"
        Me.PK.Size = New System.Drawing.Size(210, 17)
        Me.PK.TabIndex = 30
        Me.PK.Text = "Perek-Kohoutek Planetary Nebula (PK)"
        Me.PK.UseVisualStyleBackColor = True
        '
        'A
        '
        Me.A.AutoSize = True
        Me.A.Location = New System.Drawing.Point(11, 45)
        Me.A.Name = "A"
        Me.A.Size = New System.Drawing.Size(149, 17)
        Me.A.TabIndex = 33
        Me.A.Text = "Abell Planetary Nebula (A)"
        Me.A.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox2.Controls.Add(Me.PAL)
        Me.GroupBox2.Controls.Add(Me.NGC)
        Me.GroupBox2.Controls.Add(Me.M)
        Me.GroupBox2.Controls.Add(Me.LDN)
        Me.GroupBox2.Controls.Add(Me.PNG)
        Me.GroupBox2.Controls.Add(Me.SNR)
        Me.GroupBox2.Controls.Add(Me.GUM)
        Me.GroupBox2.Controls.Add(Me.A)
        Me.GroupBox2.Controls.Add(Me.VDB)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.SH2)
        Me.GroupBox2.Controls.Add(Me.PK)
        Me.GroupBox2.Controls.Add(Me.LBN)
        Me.GroupBox2.Controls.Add(Me.IC)
        Me.GroupBox2.Controls.Add(Me.HCG)
        Me.GroupBox2.Controls.Add(Me.CED)
        Me.GroupBox2.Controls.Add(Me.B)
        Me.GroupBox2.Controls.Add(Me.ARP)
        Me.GroupBox2.Controls.Add(Me.ABELL)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(5, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.RealPosition1.SetRestoreLocation(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(467, 275)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deep Sky Explorer Options"
        '
        'PAL
        '
        Me.PAL.AutoSize = True
        Me.PAL.Location = New System.Drawing.Point(246, 91)
        Me.PAL.Name = "PAL"
        Me.PAL.Size = New System.Drawing.Size(140, 17)
        Me.PAL.TabIndex = 29
        Me.PAL.Text = "Palomar Globulars (PAL)"
        Me.PAL.UseVisualStyleBackColor = True
        '
        'NGC
        '
        Me.NGC.AutoSize = True
        Me.NGC.Location = New System.Drawing.Point(246, 68)
        Me.NGC.Name = "NGC"
        Me.NGC.Size = New System.Drawing.Size(159, 17)
        Me.NGC.TabIndex = 28
        Me.NGC.Text = "New General Catalog (NGC)"
        Me.NGC.UseVisualStyleBackColor = True
        '
        'M
        '
        Me.M.AutoSize = True
        Me.M.Location = New System.Drawing.Point(246, 45)
        Me.M.Name = "M"
        Me.M.Size = New System.Drawing.Size(119, 17)
        Me.M.TabIndex = 27
        Me.M.Text = "Messier Catalog (M)"
        Me.M.UseVisualStyleBackColor = True
        '
        'LDN
        '
        Me.LDN.AutoSize = True
        Me.LDN.Location = New System.Drawing.Point(246, 22)
        Me.LDN.Name = "LDN"
        Me.LDN.Size = New System.Drawing.Size(148, 17)
        Me.LDN.TabIndex = 26
        Me.LDN.Text = "Lynds Dark Nebula (LDN)"
        Me.LDN.UseVisualStyleBackColor = True
        '
        'VDB
        '
        Me.VDB.AutoSize = True
        Me.VDB.Location = New System.Drawing.Point(247, 206)
        Me.VDB.Name = "VDB"
        Me.VDB.Size = New System.Drawing.Size(218, 17)
        Me.VDB.TabIndex = 32
        Me.VDB.Text = "Van Den Bergh Reflection Nebula (VDB)"
        Me.VDB.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(170, 241)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 21)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "All"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(244, 241)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 21)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "None"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LBN
        '
        Me.LBN.AutoSize = True
        Me.LBN.Location = New System.Drawing.Point(11, 206)
        Me.LBN.Name = "LBN"
        Me.LBN.Size = New System.Drawing.Size(151, 17)
        Me.LBN.TabIndex = 25
        Me.LBN.Text = "Lynds Bright Nebula (LBN)"
        Me.LBN.UseVisualStyleBackColor = True
        '
        'IC
        '
        Me.IC.AutoSize = True
        Me.IC.Location = New System.Drawing.Point(11, 183)
        Me.IC.Name = "IC"
        Me.IC.Size = New System.Drawing.Size(110, 17)
        Me.IC.TabIndex = 24
        Me.IC.Text = "Index Catalog (IC)"
        Me.IC.UseVisualStyleBackColor = True
        '
        'HCG
        '
        Me.HCG.AutoSize = True
        Me.HCG.Location = New System.Drawing.Point(11, 160)
        Me.HCG.Name = "HCG"
        Me.HCG.Size = New System.Drawing.Size(214, 17)
        Me.HCG.TabIndex = 23
        Me.HCG.Text = "Hickson Compact Galaxy Groups (HCG)"
        Me.HCG.UseVisualStyleBackColor = True
        '
        'CED
        '
        Me.CED.AutoSize = True
        Me.CED.Location = New System.Drawing.Point(11, 114)
        Me.CED.Name = "CED"
        Me.CED.Size = New System.Drawing.Size(208, 17)
        Me.CED.TabIndex = 22
        Me.CED.Text = "Cederblad Bright Diffuse Nebula (CED)"
        Me.CED.UseVisualStyleBackColor = True
        '
        'B
        '
        Me.B.AutoSize = True
        Me.B.Location = New System.Drawing.Point(11, 91)
        Me.B.Name = "B"
        Me.B.Size = New System.Drawing.Size(142, 17)
        Me.B.TabIndex = 21
        Me.B.Text = "Barnard Dark Nebula (B)"
        Me.B.UseVisualStyleBackColor = True
        '
        'ARP
        '
        Me.ARP.AutoSize = True
        Me.ARP.Location = New System.Drawing.Point(11, 68)
        Me.ARP.Name = "ARP"
        Me.ARP.Size = New System.Drawing.Size(157, 17)
        Me.ARP.TabIndex = 20
        Me.ARP.Text = "Arp Peculiar Galaxies (ARP)"
        Me.ARP.UseVisualStyleBackColor = True
        '
        'ABELL
        '
        Me.ABELL.AutoSize = True
        Me.ABELL.Location = New System.Drawing.Point(11, 22)
        Me.ABELL.Name = "ABELL"
        Me.ABELL.Size = New System.Drawing.Size(166, 17)
        Me.ABELL.TabIndex = 19
        Me.ABELL.Text = "Abell Galaxy Clusters (ABELL)"
        Me.ABELL.UseVisualStyleBackColor = True
        '
        'RB_AIC
        '
        Me.RB_AIC.AutoSize = True
        Me.RB_AIC.Location = New System.Drawing.Point(10, 5)
        Me.RB_AIC.Name = "RB_AIC"
        Me.RB_AIC.Size = New System.Drawing.Size(170, 17)
        Me.RB_AIC.TabIndex = 39
        Me.RB_AIC.TabStop = True
        Me.RB_AIC.Text = "The Advanced Imager Catalog"
        Me.RB_AIC.UseVisualStyleBackColor = True
        '
        'RB_DSE
        '
        Me.RB_DSE.AutoSize = True
        Me.RB_DSE.Location = New System.Drawing.Point(10, 28)
        Me.RB_DSE.Name = "RB_DSE"
        Me.RB_DSE.Size = New System.Drawing.Size(174, 17)
        Me.RB_DSE.TabIndex = 40
        Me.RB_DSE.TabStop = True
        Me.RB_DSE.Text = "The Deep Sky Explorer Catalog"
        Me.RB_DSE.UseVisualStyleBackColor = True
        '
        'RB_FAV
        '
        Me.RB_FAV.AutoSize = True
        Me.RB_FAV.Location = New System.Drawing.Point(195, 5)
        Me.RB_FAV.Name = "RB_FAV"
        Me.RB_FAV.Size = New System.Drawing.Size(68, 17)
        Me.RB_FAV.TabIndex = 41
        Me.RB_FAV.TabStop = True
        Me.RB_FAV.Text = "Favorites"
        Me.RB_FAV.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RB_FAV)
        Me.Panel1.Controls.Add(Me.RB_DSE)
        Me.Panel1.Controls.Add(Me.RB_AIC)
        Me.Panel1.Location = New System.Drawing.Point(10, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 50)
        Me.Panel1.TabIndex = 41
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 71)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Catalog"
        '
        'RealPosition1
        '
        Me.RealPosition1.Parent = Nothing
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupBox3.Controls.Add(Me.Galaxy)
        Me.GroupBox3.Controls.Add(Me.OpenCluster)
        Me.GroupBox3.Controls.Add(Me.GlobularCluster)
        Me.GroupBox3.Controls.Add(Me.BrightNebula)
        Me.GroupBox3.Controls.Add(Me.PlanetaryNebula)
        Me.GroupBox3.Controls.Add(Me.SupernovaRemnant)
        Me.GroupBox3.Controls.Add(Me.Quasar)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 358)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 92)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Object Classes"
        '
        'Galaxy
        '
        Me.Galaxy.AutoSize = True
        Me.Galaxy.Location = New System.Drawing.Point(11, 19)
        Me.Galaxy.Name = "Galaxy"
        Me.Galaxy.Text = "Galaxy"
        '
        'OpenCluster
        '
        Me.OpenCluster.AutoSize = True
        Me.OpenCluster.Location = New System.Drawing.Point(160, 19)
        Me.OpenCluster.Name = "OpenCluster"
        Me.OpenCluster.Text = "Open Cluster"
        '
        'GlobularCluster
        '
        Me.GlobularCluster.AutoSize = True
        Me.GlobularCluster.Location = New System.Drawing.Point(310, 19)
        Me.GlobularCluster.Name = "GlobularCluster"
        Me.GlobularCluster.Text = "Globular Cluster"
        '
        'BrightNebula
        '
        Me.BrightNebula.AutoSize = True
        Me.BrightNebula.Location = New System.Drawing.Point(11, 42)
        Me.BrightNebula.Name = "BrightNebula"
        Me.BrightNebula.Text = "Bright Nebula"
        '
        'PlanetaryNebula
        '
        Me.PlanetaryNebula.AutoSize = True
        Me.PlanetaryNebula.Location = New System.Drawing.Point(160, 42)
        Me.PlanetaryNebula.Name = "PlanetaryNebula"
        Me.PlanetaryNebula.Text = "Planetary Nebula"
        '
        'SupernovaRemnant
        '
        Me.SupernovaRemnant.AutoSize = True
        Me.SupernovaRemnant.Location = New System.Drawing.Point(310, 42)
        Me.SupernovaRemnant.Name = "SupernovaRemnant"
        Me.SupernovaRemnant.Text = "Supernova Remnant"
        '
        'Quasar
        '
        Me.Quasar.AutoSize = True
        Me.Quasar.Location = New System.Drawing.Point(11, 65)
        Me.Quasar.Name = "Quasar"
        Me.Quasar.Text = "Quasar"
        '
        'Chooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(484, 482)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(490, 514)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(490, 514)
        Me.Name = "Dialog4"
        Me.RealPosition1.SetRestoreLocation(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Catalog Selection"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents PNG As System.Windows.Forms.CheckBox
    Friend WithEvents SNR As System.Windows.Forms.CheckBox
    Friend WithEvents GUM As System.Windows.Forms.CheckBox
    Friend WithEvents SH2 As System.Windows.Forms.CheckBox
    Friend WithEvents PK As System.Windows.Forms.CheckBox
    Friend WithEvents A As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VDB As System.Windows.Forms.CheckBox
    Friend WithEvents LBN As System.Windows.Forms.CheckBox
    Friend WithEvents IC As System.Windows.Forms.CheckBox
    Friend WithEvents HCG As System.Windows.Forms.CheckBox
    Friend WithEvents CED As System.Windows.Forms.CheckBox
    Friend WithEvents B As System.Windows.Forms.CheckBox
    Friend WithEvents ARP As System.Windows.Forms.CheckBox
    Friend WithEvents ABELL As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RB_AIC As System.Windows.Forms.RadioButton
    Friend WithEvents RB_DSE As System.Windows.Forms.RadioButton
    Friend WithEvents RB_FAV As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RealPosition1 As RestoreState.RealPosition
    Friend WithEvents PAL As System.Windows.Forms.CheckBox
    Friend WithEvents NGC As System.Windows.Forms.CheckBox
    Friend WithEvents M As System.Windows.Forms.CheckBox
    Friend WithEvents LDN As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Galaxy As System.Windows.Forms.CheckBox
    Friend WithEvents OpenCluster As System.Windows.Forms.CheckBox
    Friend WithEvents GlobularCluster As System.Windows.Forms.CheckBox
    Friend WithEvents BrightNebula As System.Windows.Forms.CheckBox
    Friend WithEvents PlanetaryNebula As System.Windows.Forms.CheckBox
    Friend WithEvents SupernovaRemnant As System.Windows.Forms.CheckBox
    Friend WithEvents Quasar As System.Windows.Forms.CheckBox

End Class
End Namespace
