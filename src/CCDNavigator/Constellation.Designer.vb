Namespace CCDNavigator
Partial Class Constellation
    Inherits System.Windows.Forms.Form

    'NOTA: l'ordine delle procedure è importante per Windows Form Designer
    'Può essere modificato utilizzando Windows Form Designer.  
    'Non modificarlo con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Constellation))
        Me.C_And = New System.Windows.Forms.CheckBox()
        Me.C_Ant = New System.Windows.Forms.CheckBox()
        Me.C_Aps = New System.Windows.Forms.CheckBox()
        Me.C_Aql = New System.Windows.Forms.CheckBox()
        Me.C_Aqr = New System.Windows.Forms.CheckBox()
        Me.C_Ara = New System.Windows.Forms.CheckBox()
        Me.C_Ari = New System.Windows.Forms.CheckBox()
        Me.C_Aur = New System.Windows.Forms.CheckBox()
        Me.C_Boo = New System.Windows.Forms.CheckBox()
        Me.C_Cae = New System.Windows.Forms.CheckBox()
        Me.C_Cam = New System.Windows.Forms.CheckBox()
        Me.C_Cap = New System.Windows.Forms.CheckBox()
        Me.C_Car = New System.Windows.Forms.CheckBox()
        Me.C_Cas = New System.Windows.Forms.CheckBox()
        Me.C_Cen = New System.Windows.Forms.CheckBox()
        Me.C_Cep = New System.Windows.Forms.CheckBox()
        Me.C_Cet = New System.Windows.Forms.CheckBox()
        Me.C_Cha = New System.Windows.Forms.CheckBox()
        Me.C_Cir = New System.Windows.Forms.CheckBox()
        Me.C_CMa = New System.Windows.Forms.CheckBox()
        Me.C_CMi = New System.Windows.Forms.CheckBox()
        Me.C_Cnc = New System.Windows.Forms.CheckBox()
        Me.C_Ind = New System.Windows.Forms.CheckBox()
        Me.C_Hyi = New System.Windows.Forms.CheckBox()
        Me.C_Dor = New System.Windows.Forms.CheckBox()
        Me.C_Dra = New System.Windows.Forms.CheckBox()
        Me.C_Equ = New System.Windows.Forms.CheckBox()
        Me.C_Eri = New System.Windows.Forms.CheckBox()
        Me.C_For = New System.Windows.Forms.CheckBox()
        Me.C_Gem = New System.Windows.Forms.CheckBox()
        Me.C_Gru = New System.Windows.Forms.CheckBox()
        Me.C_Her = New System.Windows.Forms.CheckBox()
        Me.C_Hor = New System.Windows.Forms.CheckBox()
        Me.C_Hya = New System.Windows.Forms.CheckBox()
        Me.C_Cru = New System.Windows.Forms.CheckBox()
        Me.C_Crv = New System.Windows.Forms.CheckBox()
        Me.C_CVn = New System.Windows.Forms.CheckBox()
        Me.C_Cyg = New System.Windows.Forms.CheckBox()
        Me.C_Del = New System.Windows.Forms.CheckBox()
        Me.C_Crt = New System.Windows.Forms.CheckBox()
        Me.C_CrB = New System.Windows.Forms.CheckBox()
        Me.C_CrA = New System.Windows.Forms.CheckBox()
        Me.C_Com = New System.Windows.Forms.CheckBox()
        Me.C_PsA = New System.Windows.Forms.CheckBox()
        Me.C_Pic = New System.Windows.Forms.CheckBox()
        Me.C_Mon = New System.Windows.Forms.CheckBox()
        Me.C_Mus = New System.Windows.Forms.CheckBox()
        Me.C_Nor = New System.Windows.Forms.CheckBox()
        Me.C_Oct = New System.Windows.Forms.CheckBox()
        Me.C_Oph = New System.Windows.Forms.CheckBox()
        Me.C_Ori = New System.Windows.Forms.CheckBox()
        Me.C_Pav = New System.Windows.Forms.CheckBox()
        Me.C_Peg = New System.Windows.Forms.CheckBox()
        Me.C_Per = New System.Windows.Forms.CheckBox()
        Me.C_Phe = New System.Windows.Forms.CheckBox()
        Me.C_Lup = New System.Windows.Forms.CheckBox()
        Me.C_Lyn = New System.Windows.Forms.CheckBox()
        Me.C_Lyr = New System.Windows.Forms.CheckBox()
        Me.C_Men = New System.Windows.Forms.CheckBox()
        Me.C_Mic = New System.Windows.Forms.CheckBox()
        Me.C_LMi = New System.Windows.Forms.CheckBox()
        Me.C_Lib = New System.Windows.Forms.CheckBox()
        Me.C_Lep = New System.Windows.Forms.CheckBox()
        Me.C_Leo = New System.Windows.Forms.CheckBox()
        Me.C_Lac = New System.Windows.Forms.CheckBox()
        Me.C_Vul = New System.Windows.Forms.CheckBox()
        Me.C_Vol = New System.Windows.Forms.CheckBox()
        Me.C_Sgr = New System.Windows.Forms.CheckBox()
        Me.C_Tau = New System.Windows.Forms.CheckBox()
        Me.C_Tel = New System.Windows.Forms.CheckBox()
        Me.C_TrA = New System.Windows.Forms.CheckBox()
        Me.C_Tri = New System.Windows.Forms.CheckBox()
        Me.C_Tuc = New System.Windows.Forms.CheckBox()
        Me.C_UMa = New System.Windows.Forms.CheckBox()
        Me.C_UMi = New System.Windows.Forms.CheckBox()
        Me.C_Vel = New System.Windows.Forms.CheckBox()
        Me.C_Vir = New System.Windows.Forms.CheckBox()
        Me.C_Sco = New System.Windows.Forms.CheckBox()
        Me.C_Sct = New System.Windows.Forms.CheckBox()
        Me.C_Ser = New System.Windows.Forms.CheckBox()
        Me.C_Sex = New System.Windows.Forms.CheckBox()
        Me.C_Sge = New System.Windows.Forms.CheckBox()
        Me.C_Scl = New System.Windows.Forms.CheckBox()
        Me.C_Ret = New System.Windows.Forms.CheckBox()
        Me.C_Pyx = New System.Windows.Forms.CheckBox()
        Me.C_Pup = New System.Windows.Forms.CheckBox()
        Me.C_Psc = New System.Windows.Forms.CheckBox()
        Me.SelectlAll = New System.Windows.Forms.Button()
        Me.SelectNone = New System.Windows.Forms.Button()
        Me.C_Col = New System.Windows.Forms.CheckBox()
        Me.Tonight = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'C_And
        '
        Me.C_And.AutoSize = True
        Me.C_And.Location = New System.Drawing.Point(13, 7)
        Me.C_And.Name = "C_And"
        Me.C_And.Size = New System.Drawing.Size(108, 17)
        Me.C_And.TabIndex = 1
        Me.C_And.Tag = "#And#"
        Me.C_And.Text = "And (Andromeda)"
        Me.ToolTip1.SetToolTip(Me.C_And, "Andromeda")
        Me.C_And.UseVisualStyleBackColor = True
        '
        'C_Ant
        '
        Me.C_Ant.AutoSize = True
        Me.C_Ant.Location = New System.Drawing.Point(12, 31)
        Me.C_Ant.Name = "C_Ant"
        Me.C_Ant.Size = New System.Drawing.Size(77, 17)
        Me.C_Ant.TabIndex = 2
        Me.C_Ant.Tag = "#Ant#"
        Me.C_Ant.Text = "Ant (Antlia)"
        Me.ToolTip1.SetToolTip(Me.C_Ant, "The Air Pump")
        Me.C_Ant.UseVisualStyleBackColor = True
        '
        'C_Aps
        '
        Me.C_Aps.AutoSize = True
        Me.C_Aps.Location = New System.Drawing.Point(12, 53)
        Me.C_Aps.Name = "C_Aps"
        Me.C_Aps.Size = New System.Drawing.Size(77, 17)
        Me.C_Aps.TabIndex = 3
        Me.C_Aps.Tag = "#Aps#"
        Me.C_Aps.Text = "Aps (Apus)"
        Me.ToolTip1.SetToolTip(Me.C_Aps, "The Bird of Paradise")
        Me.C_Aps.UseVisualStyleBackColor = True
        '
        'C_Aql
        '
        Me.C_Aql.AutoSize = True
        Me.C_Aql.Location = New System.Drawing.Point(12, 76)
        Me.C_Aql.Name = "C_Aql"
        Me.C_Aql.Size = New System.Drawing.Size(79, 17)
        Me.C_Aql.TabIndex = 4
        Me.C_Aql.Tag = "#Aql#"
        Me.C_Aql.Text = "Aql (Aquila)"
        Me.ToolTip1.SetToolTip(Me.C_Aql, "The Eagle")
        Me.C_Aql.UseVisualStyleBackColor = True
        '
        'C_Aqr
        '
        Me.C_Aqr.AutoSize = True
        Me.C_Aqr.Location = New System.Drawing.Point(12, 99)
        Me.C_Aqr.Name = "C_Aqr"
        Me.C_Aqr.Size = New System.Drawing.Size(92, 17)
        Me.C_Aqr.TabIndex = 5
        Me.C_Aqr.Tag = "#Aqr#"
        Me.C_Aqr.Text = "Aqr (Aquarius)"
        Me.ToolTip1.SetToolTip(Me.C_Aqr, "The Water Carrier")
        Me.C_Aqr.UseVisualStyleBackColor = True
        '
        'C_Ara
        '
        Me.C_Ara.AutoSize = True
        Me.C_Ara.Location = New System.Drawing.Point(12, 122)
        Me.C_Ara.Name = "C_Ara"
        Me.C_Ara.Size = New System.Drawing.Size(67, 17)
        Me.C_Ara.TabIndex = 6
        Me.C_Ara.Tag = "#Ara#"
        Me.C_Ara.Text = "Ara (Ara)"
        Me.ToolTip1.SetToolTip(Me.C_Ara, "The Alter")
        Me.C_Ara.UseVisualStyleBackColor = True
        '
        'C_Ari
        '
        Me.C_Ari.AutoSize = True
        Me.C_Ari.Location = New System.Drawing.Point(12, 145)
        Me.C_Ari.Name = "C_Ari"
        Me.C_Ari.Size = New System.Drawing.Size(70, 17)
        Me.C_Ari.TabIndex = 7
        Me.C_Ari.Tag = "#Ari#"
        Me.C_Ari.Text = "Ari (Aries)"
        Me.ToolTip1.SetToolTip(Me.C_Ari, "The Ram")
        Me.C_Ari.UseVisualStyleBackColor = True
        '
        'C_Aur
        '
        Me.C_Aur.AutoSize = True
        Me.C_Aur.Location = New System.Drawing.Point(12, 168)
        Me.C_Aur.Name = "C_Aur"
        Me.C_Aur.Size = New System.Drawing.Size(81, 17)
        Me.C_Aur.TabIndex = 8
        Me.C_Aur.Tag = "#Aur#"
        Me.C_Aur.Text = "Aur (Auriga)"
        Me.ToolTip1.SetToolTip(Me.C_Aur, "The Charioteer")
        Me.C_Aur.UseVisualStyleBackColor = True
        '
        'C_Boo
        '
        Me.C_Boo.AutoSize = True
        Me.C_Boo.Location = New System.Drawing.Point(12, 191)
        Me.C_Boo.Name = "C_Boo"
        Me.C_Boo.Size = New System.Drawing.Size(87, 17)
        Me.C_Boo.TabIndex = 9
        Me.C_Boo.Tag = "#Boo#"
        Me.C_Boo.Text = "Boo (Bootes)"
        Me.ToolTip1.SetToolTip(Me.C_Boo, "The Herdsman")
        Me.C_Boo.UseVisualStyleBackColor = True
        '
        'C_Cae
        '
        Me.C_Cae.AutoSize = True
        Me.C_Cae.Location = New System.Drawing.Point(12, 214)
        Me.C_Cae.Name = "C_Cae"
        Me.C_Cae.Size = New System.Drawing.Size(89, 17)
        Me.C_Cae.TabIndex = 10
        Me.C_Cae.Tag = "#Cae#"
        Me.C_Cae.Text = "Cae (Caelum)"
        Me.ToolTip1.SetToolTip(Me.C_Cae, "The Graving Tool")
        Me.C_Cae.UseVisualStyleBackColor = True
        '
        'C_Cam
        '
        Me.C_Cam.AutoSize = True
        Me.C_Cam.Location = New System.Drawing.Point(12, 237)
        Me.C_Cam.Name = "C_Cam"
        Me.C_Cam.Size = New System.Drawing.Size(127, 17)
        Me.C_Cam.TabIndex = 11
        Me.C_Cam.Tag = "#Cam#"
        Me.C_Cam.Text = "Cam (Camelopardalis)"
        Me.ToolTip1.SetToolTip(Me.C_Cam, "The Giraffe")
        Me.C_Cam.UseVisualStyleBackColor = True
        '
        'C_Cap
        '
        Me.C_Cap.AutoSize = True
        Me.C_Cap.Location = New System.Drawing.Point(12, 260)
        Me.C_Cap.Name = "C_Cap"
        Me.C_Cap.Size = New System.Drawing.Size(110, 17)
        Me.C_Cap.TabIndex = 12
        Me.C_Cap.Tag = "#Cap#"
        Me.C_Cap.Text = "Cap (Capricornus)"
        Me.ToolTip1.SetToolTip(Me.C_Cap, "The Goat")
        Me.C_Cap.UseVisualStyleBackColor = True
        '
        'C_Car
        '
        Me.C_Car.AutoSize = True
        Me.C_Car.Location = New System.Drawing.Point(12, 283)
        Me.C_Car.Name = "C_Car"
        Me.C_Car.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.C_Car.Size = New System.Drawing.Size(81, 17)
        Me.C_Car.TabIndex = 13
        Me.C_Car.Tag = "#Car#"
        Me.C_Car.Text = "Car (Carina)"
        Me.ToolTip1.SetToolTip(Me.C_Car, "The Keel")
        Me.C_Car.UseVisualStyleBackColor = True
        '
        'C_Cas
        '
        Me.C_Cas.AutoSize = True
        Me.C_Cas.Location = New System.Drawing.Point(12, 306)
        Me.C_Cas.Name = "C_Cas"
        Me.C_Cas.Size = New System.Drawing.Size(104, 17)
        Me.C_Cas.TabIndex = 14
        Me.C_Cas.Tag = "#Cas#"
        Me.C_Cas.Text = "Cas (Cassiopeia)"
        Me.ToolTip1.SetToolTip(Me.C_Cas, "Cassiopeia")
        Me.C_Cas.UseVisualStyleBackColor = True
        '
        'C_Cen
        '
        Me.C_Cen.AutoSize = True
        Me.C_Cen.Location = New System.Drawing.Point(12, 329)
        Me.C_Cen.Name = "C_Cen"
        Me.C_Cen.Size = New System.Drawing.Size(102, 17)
        Me.C_Cen.TabIndex = 15
        Me.C_Cen.Tag = "#Cen#"
        Me.C_Cen.Text = "Cen (Centaurus)"
        Me.ToolTip1.SetToolTip(Me.C_Cen, "The Centaur")
        Me.C_Cen.UseVisualStyleBackColor = True
        '
        'C_Cep
        '
        Me.C_Cep.AutoSize = True
        Me.C_Cep.Location = New System.Drawing.Point(12, 352)
        Me.C_Cep.Name = "C_Cep"
        Me.C_Cep.Size = New System.Drawing.Size(90, 17)
        Me.C_Cep.TabIndex = 16
        Me.C_Cep.Tag = "#Cep#"
        Me.C_Cep.Text = "Cep (Cephus)"
        Me.ToolTip1.SetToolTip(Me.C_Cep, "Cephus")
        Me.C_Cep.UseVisualStyleBackColor = True
        '
        'C_Cet
        '
        Me.C_Cet.AutoSize = True
        Me.C_Cet.Location = New System.Drawing.Point(12, 375)
        Me.C_Cet.Name = "C_Cet"
        Me.C_Cet.Size = New System.Drawing.Size(78, 17)
        Me.C_Cet.TabIndex = 17
        Me.C_Cet.Tag = "#Cet#"
        Me.C_Cet.Text = "Cet (Cetus)"
        Me.ToolTip1.SetToolTip(Me.C_Cet, "The Whale")
        Me.C_Cet.UseVisualStyleBackColor = True
        '
        'C_Cha
        '
        Me.C_Cha.AutoSize = True
        Me.C_Cha.Location = New System.Drawing.Point(12, 398)
        Me.C_Cha.Name = "C_Cha"
        Me.C_Cha.Size = New System.Drawing.Size(113, 17)
        Me.C_Cha.TabIndex = 18
        Me.C_Cha.Tag = "#Cha#"
        Me.C_Cha.Text = "Cha (Chamaeleon)"
        Me.ToolTip1.SetToolTip(Me.C_Cha, "The Chamaeleon")
        Me.C_Cha.UseVisualStyleBackColor = True
        '
        'C_Cir
        '
        Me.C_Cir.AutoSize = True
        Me.C_Cir.Location = New System.Drawing.Point(12, 421)
        Me.C_Cir.Name = "C_Cir"
        Me.C_Cir.Size = New System.Drawing.Size(84, 17)
        Me.C_Cir.TabIndex = 19
        Me.C_Cir.Tag = "#Cir#"
        Me.C_Cir.Text = "Cir (Circinus)"
        Me.ToolTip1.SetToolTip(Me.C_Cir, "The Compasses")
        Me.C_Cir.UseVisualStyleBackColor = True
        '
        'C_CMa
        '
        Me.C_CMa.AutoSize = True
        Me.C_CMa.Location = New System.Drawing.Point(12, 444)
        Me.C_CMa.Name = "C_CMa"
        Me.C_CMa.Size = New System.Drawing.Size(112, 17)
        Me.C_CMa.TabIndex = 20
        Me.C_CMa.Tag = "#CMa#"
        Me.C_CMa.Text = "CMa (Canis Major)"
        Me.ToolTip1.SetToolTip(Me.C_CMa, "The Greater Dog")
        Me.C_CMa.UseVisualStyleBackColor = True
        '
        'C_CMi
        '
        Me.C_CMi.AutoSize = True
        Me.C_CMi.Location = New System.Drawing.Point(12, 467)
        Me.C_CMi.Name = "C_CMi"
        Me.C_CMi.Size = New System.Drawing.Size(108, 17)
        Me.C_CMi.TabIndex = 21
        Me.C_CMi.Tag = "#CMi#"
        Me.C_CMi.Text = "CMi (Canis Minor)"
        Me.ToolTip1.SetToolTip(Me.C_CMi, "The Lesser Dog")
        Me.C_CMi.UseVisualStyleBackColor = True
        '
        'C_Cnc
        '
        Me.C_Cnc.AutoSize = True
        Me.C_Cnc.Location = New System.Drawing.Point(12, 490)
        Me.C_Cnc.Name = "C_Cnc"
        Me.C_Cnc.Size = New System.Drawing.Size(88, 17)
        Me.C_Cnc.TabIndex = 22
        Me.C_Cnc.Tag = "#Cnc#"
        Me.C_Cnc.Text = "Cnc (Cancer)"
        Me.ToolTip1.SetToolTip(Me.C_Cnc, "The Crab")
        Me.C_Cnc.UseVisualStyleBackColor = True
        '
        'C_Ind
        '
        Me.C_Ind.AutoSize = True
        Me.C_Ind.Location = New System.Drawing.Point(149, 490)
        Me.C_Ind.Name = "C_Ind"
        Me.C_Ind.Size = New System.Drawing.Size(76, 17)
        Me.C_Ind.TabIndex = 44
        Me.C_Ind.Tag = "#Ind#"
        Me.C_Ind.Text = "Ind (Indus)"
        Me.ToolTip1.SetToolTip(Me.C_Ind, "The Indian")
        Me.C_Ind.UseVisualStyleBackColor = True
        '
        'C_Hyi
        '
        Me.C_Hyi.AutoSize = True
        Me.C_Hyi.Location = New System.Drawing.Point(149, 467)
        Me.C_Hyi.Name = "C_Hyi"
        Me.C_Hyi.Size = New System.Drawing.Size(83, 17)
        Me.C_Hyi.TabIndex = 43
        Me.C_Hyi.Tag = "#Hyi#"
        Me.C_Hyi.Text = "Hyi (Hydrus)"
        Me.ToolTip1.SetToolTip(Me.C_Hyi, "The Smaller Snake")
        Me.C_Hyi.UseVisualStyleBackColor = True
        '
        'C_Dor
        '
        Me.C_Dor.AutoSize = True
        Me.C_Dor.Location = New System.Drawing.Point(149, 237)
        Me.C_Dor.Name = "C_Dor"
        Me.C_Dor.Size = New System.Drawing.Size(87, 17)
        Me.C_Dor.TabIndex = 33
        Me.C_Dor.Tag = "#Dor#"
        Me.C_Dor.Text = "Dor (Dorado)"
        Me.ToolTip1.SetToolTip(Me.C_Dor, "The Goldfish")
        Me.C_Dor.UseVisualStyleBackColor = True
        '
        'C_Dra
        '
        Me.C_Dra.AutoSize = True
        Me.C_Dra.Location = New System.Drawing.Point(149, 260)
        Me.C_Dra.Name = "C_Dra"
        Me.C_Dra.Size = New System.Drawing.Size(81, 17)
        Me.C_Dra.TabIndex = 34
        Me.C_Dra.Tag = "#Dra#"
        Me.C_Dra.Text = "Dra (Draco)"
        Me.ToolTip1.SetToolTip(Me.C_Dra, "The Dragon")
        Me.C_Dra.UseVisualStyleBackColor = True
        '
        'C_Equ
        '
        Me.C_Equ.AutoSize = True
        Me.C_Equ.Location = New System.Drawing.Point(149, 283)
        Me.C_Equ.Name = "C_Equ"
        Me.C_Equ.Size = New System.Drawing.Size(98, 17)
        Me.C_Equ.TabIndex = 35
        Me.C_Equ.Tag = "#Equ#"
        Me.C_Equ.Text = "Equ (Equuleus)"
        Me.ToolTip1.SetToolTip(Me.C_Equ, "The Little Horse")
        Me.C_Equ.UseVisualStyleBackColor = True
        '
        'C_Eri
        '
        Me.C_Eri.AutoSize = True
        Me.C_Eri.Location = New System.Drawing.Point(149, 306)
        Me.C_Eri.Name = "C_Eri"
        Me.C_Eri.Size = New System.Drawing.Size(88, 17)
        Me.C_Eri.TabIndex = 36
        Me.C_Eri.Tag = "#Eri#"
        Me.C_Eri.Text = "Eri (Eridanus)"
        Me.ToolTip1.SetToolTip(Me.C_Eri, "The River")
        Me.C_Eri.UseVisualStyleBackColor = True
        '
        'C_For
        '
        Me.C_For.AutoSize = True
        Me.C_For.Location = New System.Drawing.Point(149, 329)
        Me.C_For.Name = "C_For"
        Me.C_For.Size = New System.Drawing.Size(82, 17)
        Me.C_For.TabIndex = 37
        Me.C_For.Tag = "#For#"
        Me.C_For.Text = "For (Fornax)"
        Me.ToolTip1.SetToolTip(Me.C_For, "The Furnace")
        Me.C_For.UseVisualStyleBackColor = True
        '
        'C_Gem
        '
        Me.C_Gem.AutoSize = True
        Me.C_Gem.Location = New System.Drawing.Point(149, 352)
        Me.C_Gem.Name = "C_Gem"
        Me.C_Gem.Size = New System.Drawing.Size(89, 17)
        Me.C_Gem.TabIndex = 38
        Me.C_Gem.Tag = "#Gem#"
        Me.C_Gem.Text = "Gem (Gemini)"
        Me.ToolTip1.SetToolTip(Me.C_Gem, "The Twins")
        Me.C_Gem.UseVisualStyleBackColor = True
        '
        'C_Gru
        '
        Me.C_Gru.AutoSize = True
        Me.C_Gru.Location = New System.Drawing.Point(149, 375)
        Me.C_Gru.Name = "C_Gru"
        Me.C_Gru.Size = New System.Drawing.Size(74, 17)
        Me.C_Gru.TabIndex = 39
        Me.C_Gru.Tag = "#Gru#"
        Me.C_Gru.Text = "Gru (Grus)"
        Me.ToolTip1.SetToolTip(Me.C_Gru, "The Crane")
        Me.C_Gru.UseVisualStyleBackColor = True
        '
        'C_Her
        '
        Me.C_Her.AutoSize = True
        Me.C_Her.Location = New System.Drawing.Point(149, 398)
        Me.C_Her.Name = "C_Her"
        Me.C_Her.Size = New System.Drawing.Size(94, 17)
        Me.C_Her.TabIndex = 40
        Me.C_Her.Tag = "#Her#"
        Me.C_Her.Text = "Her (Hercules)"
        Me.ToolTip1.SetToolTip(Me.C_Her, "Hercules")
        Me.C_Her.UseVisualStyleBackColor = True
        '
        'C_Hor
        '
        Me.C_Hor.AutoSize = True
        Me.C_Hor.Location = New System.Drawing.Point(149, 421)
        Me.C_Hor.Name = "C_Hor"
        Me.C_Hor.Size = New System.Drawing.Size(105, 17)
        Me.C_Hor.TabIndex = 41
        Me.C_Hor.Tag = "#Hor#"
        Me.C_Hor.Text = "Hor (Horologium)"
        Me.ToolTip1.SetToolTip(Me.C_Hor, "The Pendulum")
        Me.C_Hor.UseVisualStyleBackColor = True
        '
        'C_Hya
        '
        Me.C_Hya.AutoSize = True
        Me.C_Hya.Location = New System.Drawing.Point(149, 444)
        Me.C_Hya.Name = "C_Hya"
        Me.C_Hya.Size = New System.Drawing.Size(82, 17)
        Me.C_Hya.TabIndex = 42
        Me.C_Hya.Tag = "#Hya#"
        Me.C_Hya.Text = "Hya (Hydra)"
        Me.ToolTip1.SetToolTip(Me.C_Hya, "The Water Snake")
        Me.C_Hya.UseVisualStyleBackColor = True
        '
        'C_Cru
        '
        Me.C_Cru.AutoSize = True
        Me.C_Cru.Location = New System.Drawing.Point(149, 122)
        Me.C_Cru.Name = "C_Cru"
        Me.C_Cru.Size = New System.Drawing.Size(72, 17)
        Me.C_Cru.TabIndex = 28
        Me.C_Cru.Tag = "#Cru#"
        Me.C_Cru.Text = "Cru (Crux)"
        Me.ToolTip1.SetToolTip(Me.C_Cru, "The Cross")
        Me.C_Cru.UseVisualStyleBackColor = True
        '
        'C_Crv
        '
        Me.C_Crv.AutoSize = True
        Me.C_Crv.Location = New System.Drawing.Point(149, 145)
        Me.C_Crv.Name = "C_Crv"
        Me.C_Crv.Size = New System.Drawing.Size(84, 17)
        Me.C_Crv.TabIndex = 29
        Me.C_Crv.Tag = "#Crv#"
        Me.C_Crv.Text = "Crv (Corvus)"
        Me.ToolTip1.SetToolTip(Me.C_Crv, "The Crow")
        Me.C_Crv.UseVisualStyleBackColor = True
        '
        'C_CVn
        '
        Me.C_CVn.AutoSize = True
        Me.C_CVn.Location = New System.Drawing.Point(149, 168)
        Me.C_CVn.Name = "C_CVn"
        Me.C_CVn.Size = New System.Drawing.Size(122, 17)
        Me.C_CVn.TabIndex = 30
        Me.C_CVn.Tag = "#CVn#"
        Me.C_CVn.Text = "CVn (Canis Venatici)"
        Me.ToolTip1.SetToolTip(Me.C_CVn, "The Hunting Dogs")
        Me.C_CVn.UseVisualStyleBackColor = True
        '
        'C_Cyg
        '
        Me.C_Cyg.AutoSize = True
        Me.C_Cyg.Location = New System.Drawing.Point(149, 191)
        Me.C_Cyg.Name = "C_Cyg"
        Me.C_Cyg.Size = New System.Drawing.Size(88, 17)
        Me.C_Cyg.TabIndex = 31
        Me.C_Cyg.Tag = "#Cyg#"
        Me.C_Cyg.Text = "Cyg (Cygnus)"
        Me.ToolTip1.SetToolTip(Me.C_Cyg, "The Swan")
        Me.C_Cyg.UseVisualStyleBackColor = True
        '
        'C_Del
        '
        Me.C_Del.AutoSize = True
        Me.C_Del.Location = New System.Drawing.Point(149, 214)
        Me.C_Del.Name = "C_Del"
        Me.C_Del.Size = New System.Drawing.Size(98, 17)
        Me.C_Del.TabIndex = 32
        Me.C_Del.Tag = "#Del#"
        Me.C_Del.Text = "Del (Delphinus)"
        Me.ToolTip1.SetToolTip(Me.C_Del, "The Dolphin")
        Me.C_Del.UseVisualStyleBackColor = True
        '
        'C_Crt
        '
        Me.C_Crt.AutoSize = True
        Me.C_Crt.Location = New System.Drawing.Point(149, 99)
        Me.C_Crt.Name = "C_Crt"
        Me.C_Crt.Size = New System.Drawing.Size(76, 17)
        Me.C_Crt.TabIndex = 27
        Me.C_Crt.Tag = "#Crt#"
        Me.C_Crt.Text = "Crt (Crater)"
        Me.ToolTip1.SetToolTip(Me.C_Crt, "The Cup")
        Me.C_Crt.UseVisualStyleBackColor = True
        '
        'C_CrB
        '
        Me.C_CrB.AutoSize = True
        Me.C_CrB.Location = New System.Drawing.Point(149, 76)
        Me.C_CrB.Name = "C_CrB"
        Me.C_CrB.Size = New System.Drawing.Size(126, 17)
        Me.C_CrB.TabIndex = 26
        Me.C_CrB.Tag = "#CrB#"
        Me.C_CrB.Text = "CrB (Corona Borealis)"
        Me.ToolTip1.SetToolTip(Me.C_CrB, "The Northern Crown")
        Me.C_CrB.UseVisualStyleBackColor = True
        '
        'C_CrA
        '
        Me.C_CrA.AutoSize = True
        Me.C_CrA.Location = New System.Drawing.Point(149, 53)
        Me.C_CrA.Name = "C_CrA"
        Me.C_CrA.Size = New System.Drawing.Size(128, 17)
        Me.C_CrA.TabIndex = 25
        Me.C_CrA.Tag = "#CrA#"
        Me.C_CrA.Text = "CrA (Corona Australis)"
        Me.ToolTip1.SetToolTip(Me.C_CrA, "The Southern Crown")
        Me.C_CrA.UseVisualStyleBackColor = True
        '
        'C_Com
        '
        Me.C_Com.AutoSize = True
        Me.C_Com.Location = New System.Drawing.Point(149, 30)
        Me.C_Com.Name = "C_Com"
        Me.C_Com.Size = New System.Drawing.Size(133, 17)
        Me.C_Com.TabIndex = 24
        Me.C_Com.Tag = "#Com#"
        Me.C_Com.Text = "Com (Coma Berenices)"
        Me.ToolTip1.SetToolTip(Me.C_Com, "Berenice's Hair")
        Me.C_Com.UseVisualStyleBackColor = True
        '
        'C_PsA
        '
        Me.C_PsA.AutoSize = True
        Me.C_PsA.Location = New System.Drawing.Point(286, 490)
        Me.C_PsA.Name = "C_PsA"
        Me.C_PsA.Size = New System.Drawing.Size(127, 17)
        Me.C_PsA.TabIndex = 66
        Me.C_PsA.Tag = "#PsA#"
        Me.C_PsA.Text = "PsA (Piscis Austrinus)"
        Me.ToolTip1.SetToolTip(Me.C_PsA, "The Southern Fish")
        Me.C_PsA.UseVisualStyleBackColor = True
        '
        'C_Pic
        '
        Me.C_Pic.AutoSize = True
        Me.C_Pic.Location = New System.Drawing.Point(286, 467)
        Me.C_Pic.Name = "C_Pic"
        Me.C_Pic.Size = New System.Drawing.Size(77, 17)
        Me.C_Pic.TabIndex = 65
        Me.C_Pic.Tag = "#Pic#"
        Me.C_Pic.Text = "Pic (Pictor)"
        Me.ToolTip1.SetToolTip(Me.C_Pic, "The Painter's Easel")
        Me.C_Pic.UseVisualStyleBackColor = True
        '
        'C_Mon
        '
        Me.C_Mon.AutoSize = True
        Me.C_Mon.Location = New System.Drawing.Point(286, 237)
        Me.C_Mon.Name = "C_Mon"
        Me.C_Mon.Size = New System.Drawing.Size(109, 17)
        Me.C_Mon.TabIndex = 55
        Me.C_Mon.Tag = "#Mon#"
        Me.C_Mon.Text = "Mon (Monoceros)"
        Me.ToolTip1.SetToolTip(Me.C_Mon, "The Unicorn")
        Me.C_Mon.UseVisualStyleBackColor = True
        '
        'C_Mus
        '
        Me.C_Mus.AutoSize = True
        Me.C_Mus.Location = New System.Drawing.Point(286, 260)
        Me.C_Mus.Name = "C_Mus"
        Me.C_Mus.Size = New System.Drawing.Size(87, 17)
        Me.C_Mus.TabIndex = 56
        Me.C_Mus.Tag = "#Mus#"
        Me.C_Mus.Text = "Mus (Musca)"
        Me.ToolTip1.SetToolTip(Me.C_Mus, "The Fly")
        Me.C_Mus.UseVisualStyleBackColor = True
        '
        'C_Nor
        '
        Me.C_Nor.AutoSize = True
        Me.C_Nor.Location = New System.Drawing.Point(286, 283)
        Me.C_Nor.Name = "C_Nor"
        Me.C_Nor.Size = New System.Drawing.Size(83, 17)
        Me.C_Nor.TabIndex = 57
        Me.C_Nor.Tag = "#Nor#"
        Me.C_Nor.Text = "Nor (Norma)"
        Me.ToolTip1.SetToolTip(Me.C_Nor, "The Level")
        Me.C_Nor.UseVisualStyleBackColor = True
        '
        'C_Oct
        '
        Me.C_Oct.AutoSize = True
        Me.C_Oct.Location = New System.Drawing.Point(286, 306)
        Me.C_Oct.Name = "C_Oct"
        Me.C_Oct.Size = New System.Drawing.Size(86, 17)
        Me.C_Oct.TabIndex = 58
        Me.C_Oct.Tag = "#Oct#"
        Me.C_Oct.Text = "Oct (Octans)"
        Me.ToolTip1.SetToolTip(Me.C_Oct, "The Octant")
        Me.C_Oct.UseVisualStyleBackColor = True
        '
        'C_Oph
        '
        Me.C_Oph.AutoSize = True
        Me.C_Oph.Location = New System.Drawing.Point(286, 329)
        Me.C_Oph.Name = "C_Oph"
        Me.C_Oph.Size = New System.Drawing.Size(106, 17)
        Me.C_Oph.TabIndex = 59
        Me.C_Oph.Tag = "#Oph#"
        Me.C_Oph.Text = "Oph (Ophiuchus)"
        Me.ToolTip1.SetToolTip(Me.C_Oph, "The Serpent Holder")
        Me.C_Oph.UseVisualStyleBackColor = True
        '
        'C_Ori
        '
        Me.C_Ori.AutoSize = True
        Me.C_Ori.Location = New System.Drawing.Point(286, 352)
        Me.C_Ori.Name = "C_Ori"
        Me.C_Ori.Size = New System.Drawing.Size(73, 17)
        Me.C_Ori.TabIndex = 60
        Me.C_Ori.Tag = "#Ori#"
        Me.C_Ori.Text = "Ori (Orion)"
        Me.ToolTip1.SetToolTip(Me.C_Ori, "Orion")
        Me.C_Ori.UseVisualStyleBackColor = True
        '
        'C_Pav
        '
        Me.C_Pav.AutoSize = True
        Me.C_Pav.Location = New System.Drawing.Point(286, 375)
        Me.C_Pav.Name = "C_Pav"
        Me.C_Pav.Size = New System.Drawing.Size(79, 17)
        Me.C_Pav.TabIndex = 61
        Me.C_Pav.Tag = "#Pav#"
        Me.C_Pav.Text = "Pav (Pavo)"
        Me.ToolTip1.SetToolTip(Me.C_Pav, "The Peacock")
        Me.C_Pav.UseVisualStyleBackColor = True
        '
        'C_Peg
        '
        Me.C_Peg.AutoSize = True
        Me.C_Peg.Location = New System.Drawing.Point(286, 398)
        Me.C_Peg.Name = "C_Peg"
        Me.C_Peg.Size = New System.Drawing.Size(95, 17)
        Me.C_Peg.TabIndex = 62
        Me.C_Peg.Tag = "#Peg#"
        Me.C_Peg.Text = "Peg (Pegasus)"
        Me.ToolTip1.SetToolTip(Me.C_Peg, "Pegasus")
        Me.C_Peg.UseVisualStyleBackColor = True
        '
        'C_Per
        '
        Me.C_Per.AutoSize = True
        Me.C_Per.Location = New System.Drawing.Point(286, 421)
        Me.C_Per.Name = "C_Per"
        Me.C_Per.Size = New System.Drawing.Size(89, 17)
        Me.C_Per.TabIndex = 63
        Me.C_Per.Tag = "#Per#"
        Me.C_Per.Text = "Per (Perseus)"
        Me.ToolTip1.SetToolTip(Me.C_Per, "Perseus")
        Me.C_Per.UseVisualStyleBackColor = True
        '
        'C_Phe
        '
        Me.C_Phe.AutoSize = True
        Me.C_Phe.Location = New System.Drawing.Point(286, 444)
        Me.C_Phe.Name = "C_Phe"
        Me.C_Phe.Size = New System.Drawing.Size(92, 17)
        Me.C_Phe.TabIndex = 64
        Me.C_Phe.Tag = "#Phe#"
        Me.C_Phe.Text = "Phe (Phoenix)"
        Me.ToolTip1.SetToolTip(Me.C_Phe, "The Phoenix")
        Me.C_Phe.UseVisualStyleBackColor = True
        '
        'C_Lup
        '
        Me.C_Lup.AutoSize = True
        Me.C_Lup.Location = New System.Drawing.Point(286, 122)
        Me.C_Lup.Name = "C_Lup"
        Me.C_Lup.Size = New System.Drawing.Size(82, 17)
        Me.C_Lup.TabIndex = 50
        Me.C_Lup.Tag = "#Lup#"
        Me.C_Lup.Text = "Lup (Lupus)"
        Me.ToolTip1.SetToolTip(Me.C_Lup, "The Wolf")
        Me.C_Lup.UseVisualStyleBackColor = True
        '
        'C_Lyn
        '
        Me.C_Lyn.AutoSize = True
        Me.C_Lyn.Location = New System.Drawing.Point(286, 145)
        Me.C_Lyn.Name = "C_Lyn"
        Me.C_Lyn.Size = New System.Drawing.Size(74, 17)
        Me.C_Lyn.TabIndex = 51
        Me.C_Lyn.Tag = "#Lyn#"
        Me.C_Lyn.Text = "Lyn (Lynx)"
        Me.ToolTip1.SetToolTip(Me.C_Lyn, "The Lynx")
        Me.C_Lyn.UseVisualStyleBackColor = True
        '
        'C_Lyr
        '
        Me.C_Lyr.AutoSize = True
        Me.C_Lyr.Location = New System.Drawing.Point(286, 168)
        Me.C_Lyr.Name = "C_Lyr"
        Me.C_Lyr.Size = New System.Drawing.Size(69, 17)
        Me.C_Lyr.TabIndex = 52
        Me.C_Lyr.Tag = "#Lyr#"
        Me.C_Lyr.Text = "Lyr (Lyra)"
        Me.ToolTip1.SetToolTip(Me.C_Lyr, "The Lyre")
        Me.C_Lyr.UseVisualStyleBackColor = True
        '
        'C_Men
        '
        Me.C_Men.AutoSize = True
        Me.C_Men.Location = New System.Drawing.Point(286, 191)
        Me.C_Men.Name = "C_Men"
        Me.C_Men.Size = New System.Drawing.Size(88, 17)
        Me.C_Men.TabIndex = 53
        Me.C_Men.Tag = "#Men#"
        Me.C_Men.Text = "Men (Mensa)"
        Me.ToolTip1.SetToolTip(Me.C_Men, "The Table")
        Me.C_Men.UseVisualStyleBackColor = True
        '
        'C_Mic
        '
        Me.C_Mic.AutoSize = True
        Me.C_Mic.Location = New System.Drawing.Point(286, 214)
        Me.C_Mic.Name = "C_Mic"
        Me.C_Mic.Size = New System.Drawing.Size(117, 17)
        Me.C_Mic.TabIndex = 54
        Me.C_Mic.Tag = "#Mic#"
        Me.C_Mic.Text = "Mic (Microscopium)"
        Me.ToolTip1.SetToolTip(Me.C_Mic, "The Microscope")
        Me.C_Mic.UseVisualStyleBackColor = True
        '
        'C_LMi
        '
        Me.C_LMi.AutoSize = True
        Me.C_LMi.Location = New System.Drawing.Point(286, 99)
        Me.C_LMi.Name = "C_LMi"
        Me.C_LMi.Size = New System.Drawing.Size(99, 17)
        Me.C_LMi.TabIndex = 49
        Me.C_LMi.Tag = "#LMi#"
        Me.C_LMi.Text = "LMi (Leo Minor)"
        Me.ToolTip1.SetToolTip(Me.C_LMi, "The Smaller Lion")
        Me.C_LMi.UseVisualStyleBackColor = True
        '
        'C_Lib
        '
        Me.C_Lib.AutoSize = True
        Me.C_Lib.Location = New System.Drawing.Point(286, 76)
        Me.C_Lib.Name = "C_Lib"
        Me.C_Lib.Size = New System.Drawing.Size(72, 17)
        Me.C_Lib.TabIndex = 48
        Me.C_Lib.Tag = "#Lib#"
        Me.C_Lib.Text = "Lib (Libra)"
        Me.ToolTip1.SetToolTip(Me.C_Lib, "The Scales")
        Me.C_Lib.UseVisualStyleBackColor = True
        '
        'C_Lep
        '
        Me.C_Lep.AutoSize = True
        Me.C_Lep.Location = New System.Drawing.Point(286, 53)
        Me.C_Lep.Name = "C_Lep"
        Me.C_Lep.Size = New System.Drawing.Size(82, 17)
        Me.C_Lep.TabIndex = 47
        Me.C_Lep.Tag = "#Lep#"
        Me.C_Lep.Text = "Lep (Lepus)"
        Me.ToolTip1.SetToolTip(Me.C_Lep, "The Hare")
        Me.C_Lep.UseVisualStyleBackColor = True
        '
        'C_Leo
        '
        Me.C_Leo.AutoSize = True
        Me.C_Leo.Location = New System.Drawing.Point(286, 30)
        Me.C_Leo.Name = "C_Leo"
        Me.C_Leo.Size = New System.Drawing.Size(71, 17)
        Me.C_Leo.TabIndex = 46
        Me.C_Leo.Tag = "#Leo#"
        Me.C_Leo.Text = "Leo (Leo)"
        Me.ToolTip1.SetToolTip(Me.C_Leo, "The Lion")
        Me.C_Leo.UseVisualStyleBackColor = True
        '
        'C_Lac
        '
        Me.C_Lac.AutoSize = True
        Me.C_Lac.Location = New System.Drawing.Point(286, 7)
        Me.C_Lac.Name = "C_Lac"
        Me.C_Lac.Size = New System.Drawing.Size(89, 17)
        Me.C_Lac.TabIndex = 45
        Me.C_Lac.Tag = "#Lac#"
        Me.C_Lac.Text = "Lac (Lacerta)"
        Me.ToolTip1.SetToolTip(Me.C_Lac, "The Lizard")
        Me.C_Lac.UseVisualStyleBackColor = True
        '
        'C_Vul
        '
        Me.C_Vul.AutoSize = True
        Me.C_Vul.Location = New System.Drawing.Point(423, 490)
        Me.C_Vul.Name = "C_Vul"
        Me.C_Vul.Size = New System.Drawing.Size(97, 17)
        Me.C_Vul.TabIndex = 88
        Me.C_Vul.Tag = "#Vul#"
        Me.C_Vul.Text = "Vul (Vulpecula)"
        Me.ToolTip1.SetToolTip(Me.C_Vul, "The Fox")
        Me.C_Vul.UseVisualStyleBackColor = True
        '
        'C_Vol
        '
        Me.C_Vol.AutoSize = True
        Me.C_Vol.Location = New System.Drawing.Point(423, 467)
        Me.C_Vol.Name = "C_Vol"
        Me.C_Vol.Size = New System.Drawing.Size(82, 17)
        Me.C_Vol.TabIndex = 87
        Me.C_Vol.Tag = "#Vol#"
        Me.C_Vol.Text = "Vol (Volans)"
        Me.ToolTip1.SetToolTip(Me.C_Vol, "The Flying Fish")
        Me.C_Vol.UseVisualStyleBackColor = True
        '
        'C_Sgr
        '
        Me.C_Sgr.AutoSize = True
        Me.C_Sgr.Location = New System.Drawing.Point(423, 237)
        Me.C_Sgr.Name = "C_Sgr"
        Me.C_Sgr.Size = New System.Drawing.Size(100, 17)
        Me.C_Sgr.TabIndex = 77
        Me.C_Sgr.Tag = "#Sgr#"
        Me.C_Sgr.Text = "Sgr (Sagittarius)"
        Me.ToolTip1.SetToolTip(Me.C_Sgr, "The Archer")
        Me.C_Sgr.UseVisualStyleBackColor = True
        '
        'C_Tau
        '
        Me.C_Tau.AutoSize = True
        Me.C_Tau.Location = New System.Drawing.Point(423, 260)
        Me.C_Tau.Name = "C_Tau"
        Me.C_Tau.Size = New System.Drawing.Size(87, 17)
        Me.C_Tau.TabIndex = 78
        Me.C_Tau.Tag = "#Tau#"
        Me.C_Tau.Text = "Tau (Taurus)"
        Me.ToolTip1.SetToolTip(Me.C_Tau, "The Bull")
        Me.C_Tau.UseVisualStyleBackColor = True
        '
        'C_Tel
        '
        Me.C_Tel.AutoSize = True
        Me.C_Tel.Location = New System.Drawing.Point(423, 283)
        Me.C_Tel.Name = "C_Tel"
        Me.C_Tel.Size = New System.Drawing.Size(110, 17)
        Me.C_Tel.TabIndex = 79
        Me.C_Tel.Tag = "#Tel#"
        Me.C_Tel.Text = "Tel (Telescopium)"
        Me.ToolTip1.SetToolTip(Me.C_Tel, "The Telescope")
        Me.C_Tel.UseVisualStyleBackColor = True
        '
        'C_TrA
        '
        Me.C_TrA.AutoSize = True
        Me.C_TrA.Location = New System.Drawing.Point(423, 306)
        Me.C_TrA.Name = "C_TrA"
        Me.C_TrA.Size = New System.Drawing.Size(139, 17)
        Me.C_TrA.TabIndex = 80
        Me.C_TrA.Tag = "#TrA#"
        Me.C_TrA.Text = "TrA (Trianglum Australe)"
        Me.ToolTip1.SetToolTip(Me.C_TrA, "The Southern Triangle")
        Me.C_TrA.UseVisualStyleBackColor = True
        '
        'C_Tri
        '
        Me.C_Tri.AutoSize = True
        Me.C_Tri.Location = New System.Drawing.Point(423, 329)
        Me.C_Tri.Name = "C_Tri"
        Me.C_Tri.Size = New System.Drawing.Size(93, 17)
        Me.C_Tri.TabIndex = 81
        Me.C_Tri.Tag = "#Tri#"
        Me.C_Tri.Text = "Tri (Trianglum)"
        Me.ToolTip1.SetToolTip(Me.C_Tri, "The Triangle")
        Me.C_Tri.UseVisualStyleBackColor = True
        '
        'C_Tuc
        '
        Me.C_Tuc.AutoSize = True
        Me.C_Tuc.Location = New System.Drawing.Point(423, 352)
        Me.C_Tuc.Name = "C_Tuc"
        Me.C_Tuc.Size = New System.Drawing.Size(91, 17)
        Me.C_Tuc.TabIndex = 82
        Me.C_Tuc.Tag = "#Tuc#"
        Me.C_Tuc.Text = "Tuc (Tucana)"
        Me.ToolTip1.SetToolTip(Me.C_Tuc, "The Toucan")
        Me.C_Tuc.UseVisualStyleBackColor = True
        '
        'C_UMa
        '
        Me.C_UMa.AutoSize = True
        Me.C_UMa.Location = New System.Drawing.Point(423, 375)
        Me.C_UMa.Name = "C_UMa"
        Me.C_UMa.Size = New System.Drawing.Size(109, 17)
        Me.C_UMa.TabIndex = 83
        Me.C_UMa.Tag = "#UMa#"
        Me.C_UMa.Text = "UMa (Ursa Major)"
        Me.ToolTip1.SetToolTip(Me.C_UMa, "The Great Bear")
        Me.C_UMa.UseVisualStyleBackColor = True
        '
        'C_UMi
        '
        Me.C_UMi.AutoSize = True
        Me.C_UMi.Location = New System.Drawing.Point(423, 398)
        Me.C_UMi.Name = "C_UMi"
        Me.C_UMi.Size = New System.Drawing.Size(105, 17)
        Me.C_UMi.TabIndex = 84
        Me.C_UMi.Tag = "#UMi#"
        Me.C_UMi.Text = "UMi (Ursa Minor)"
        Me.ToolTip1.SetToolTip(Me.C_UMi, "The Little Bear")
        Me.C_UMi.UseVisualStyleBackColor = True
        '
        'C_Vel
        '
        Me.C_Vel.AutoSize = True
        Me.C_Vel.Location = New System.Drawing.Point(423, 421)
        Me.C_Vel.Name = "C_Vel"
        Me.C_Vel.Size = New System.Drawing.Size(71, 17)
        Me.C_Vel.TabIndex = 85
        Me.C_Vel.Tag = "#Vel#"
        Me.C_Vel.Text = "Vel (Vela)"
        Me.ToolTip1.SetToolTip(Me.C_Vel, "The Sails")
        Me.C_Vel.UseVisualStyleBackColor = True
        '
        'C_Vir
        '
        Me.C_Vir.AutoSize = True
        Me.C_Vir.Location = New System.Drawing.Point(423, 444)
        Me.C_Vir.Name = "C_Vir"
        Me.C_Vir.Size = New System.Drawing.Size(71, 17)
        Me.C_Vir.TabIndex = 86
        Me.C_Vir.Tag = "#Vir#"
        Me.C_Vir.Text = "Vir (Virgo)"
        Me.ToolTip1.SetToolTip(Me.C_Vir, "The Virgin")
        Me.C_Vir.UseVisualStyleBackColor = True
        '
        'C_Sco
        '
        Me.C_Sco.AutoSize = True
        Me.C_Sco.Location = New System.Drawing.Point(423, 122)
        Me.C_Sco.Name = "C_Sco"
        Me.C_Sco.Size = New System.Drawing.Size(95, 17)
        Me.C_Sco.TabIndex = 72
        Me.C_Sco.Tag = "#Sco#"
        Me.C_Sco.Text = "Sco (Scorpius)"
        Me.ToolTip1.SetToolTip(Me.C_Sco, "The Scorpion")
        Me.C_Sco.UseVisualStyleBackColor = True
        '
        'C_Sct
        '
        Me.C_Sct.AutoSize = True
        Me.C_Sct.Location = New System.Drawing.Point(423, 145)
        Me.C_Sct.Name = "C_Sct"
        Me.C_Sct.Size = New System.Drawing.Size(87, 17)
        Me.C_Sct.TabIndex = 73
        Me.C_Sct.Tag = "#Sct#"
        Me.C_Sct.Text = "Sct (Scutum)"
        Me.ToolTip1.SetToolTip(Me.C_Sct, "The Shield")
        Me.C_Sct.UseVisualStyleBackColor = True
        '
        'C_Ser
        '
        Me.C_Ser.AutoSize = True
        Me.C_Ser.Location = New System.Drawing.Point(423, 168)
        Me.C_Ser.Name = "C_Ser"
        Me.C_Ser.Size = New System.Drawing.Size(90, 17)
        Me.C_Ser.TabIndex = 74
        Me.C_Ser.Tag = "#Ser#"
        Me.C_Ser.Text = "Ser (Serpens)"
        Me.ToolTip1.SetToolTip(Me.C_Ser, "The Serpent")
        Me.C_Ser.UseVisualStyleBackColor = True
        '
        'C_Sex
        '
        Me.C_Sex.AutoSize = True
        Me.C_Sex.Location = New System.Drawing.Point(423, 191)
        Me.C_Sex.Name = "C_Sex"
        Me.C_Sex.Size = New System.Drawing.Size(91, 17)
        Me.C_Sex.TabIndex = 75
        Me.C_Sex.Tag = "#Sex#"
        Me.C_Sex.Text = "Sex (Sextans)"
        Me.ToolTip1.SetToolTip(Me.C_Sex, "The Sextant")
        Me.C_Sex.UseVisualStyleBackColor = True
        '
        'C_Sge
        '
        Me.C_Sge.AutoSize = True
        Me.C_Sge.Location = New System.Drawing.Point(423, 214)
        Me.C_Sge.Name = "C_Sge"
        Me.C_Sge.Size = New System.Drawing.Size(87, 17)
        Me.C_Sge.TabIndex = 76
        Me.C_Sge.Tag = "#Sge#"
        Me.C_Sge.Text = "Sge (Sagitta)"
        Me.ToolTip1.SetToolTip(Me.C_Sge, "The Arrow")
        Me.C_Sge.UseVisualStyleBackColor = True
        '
        'C_Scl
        '
        Me.C_Scl.AutoSize = True
        Me.C_Scl.Location = New System.Drawing.Point(423, 99)
        Me.C_Scl.Name = "C_Scl"
        Me.C_Scl.Size = New System.Drawing.Size(89, 17)
        Me.C_Scl.TabIndex = 71
        Me.C_Scl.Tag = "#Scl#"
        Me.C_Scl.Text = "Scl (Sculptor)"
        Me.ToolTip1.SetToolTip(Me.C_Scl, "The Scuptor")
        Me.C_Scl.UseVisualStyleBackColor = True
        '
        'C_Ret
        '
        Me.C_Ret.AutoSize = True
        Me.C_Ret.Location = New System.Drawing.Point(423, 76)
        Me.C_Ret.Name = "C_Ret"
        Me.C_Ret.Size = New System.Drawing.Size(99, 17)
        Me.C_Ret.TabIndex = 70
        Me.C_Ret.Tag = "#Ret#"
        Me.C_Ret.Text = "Ret (Reticulum)"
        Me.ToolTip1.SetToolTip(Me.C_Ret, "The Net")
        Me.C_Ret.UseVisualStyleBackColor = True
        '
        'C_Pyx
        '
        Me.C_Pyx.AutoSize = True
        Me.C_Pyx.Location = New System.Drawing.Point(423, 53)
        Me.C_Pyx.Name = "C_Pyx"
        Me.C_Pyx.Size = New System.Drawing.Size(76, 17)
        Me.C_Pyx.TabIndex = 69
        Me.C_Pyx.Tag = "#Pyx#"
        Me.C_Pyx.Text = "Pyx (Pyxis)"
        Me.ToolTip1.SetToolTip(Me.C_Pyx, "The Mariner's Compass")
        Me.C_Pyx.UseVisualStyleBackColor = True
        '
        'C_Pup
        '
        Me.C_Pup.AutoSize = True
        Me.C_Pup.Location = New System.Drawing.Point(423, 30)
        Me.C_Pup.Name = "C_Pup"
        Me.C_Pup.Size = New System.Drawing.Size(86, 17)
        Me.C_Pup.TabIndex = 68
        Me.C_Pup.Tag = "#Pup#"
        Me.C_Pup.Text = "Pup (Puppis)"
        Me.ToolTip1.SetToolTip(Me.C_Pup, "The Stern")
        Me.C_Pup.UseVisualStyleBackColor = True
        '
        'C_Psc
        '
        Me.C_Psc.AutoSize = True
        Me.C_Psc.Location = New System.Drawing.Point(423, 7)
        Me.C_Psc.Name = "C_Psc"
        Me.C_Psc.Size = New System.Drawing.Size(84, 17)
        Me.C_Psc.TabIndex = 67
        Me.C_Psc.Tag = "#Psc#"
        Me.C_Psc.Text = "Psc (Pisces)"
        Me.ToolTip1.SetToolTip(Me.C_Psc, "The Fishes")
        Me.C_Psc.UseVisualStyleBackColor = True
        '
        'SelectlAll
        '
        Me.SelectlAll.Location = New System.Drawing.Point(159, 517)
        Me.SelectlAll.Name = "SelectlAll"
        Me.SelectlAll.Size = New System.Drawing.Size(75, 23)
        Me.SelectlAll.TabIndex = 89
        Me.SelectlAll.Text = "All"
        Me.ToolTip1.SetToolTip(Me.SelectlAll, "CVhecs all constellations")
        Me.SelectlAll.UseVisualStyleBackColor = True
        '
        'SelectNone
        '
        Me.SelectNone.Location = New System.Drawing.Point(321, 517)
        Me.SelectNone.Name = "SelectNone"
        Me.SelectNone.Size = New System.Drawing.Size(75, 23)
        Me.SelectNone.TabIndex = 91
        Me.SelectNone.Text = "None"
        Me.ToolTip1.SetToolTip(Me.SelectNone, "Uncheck all constellations")
        Me.SelectNone.UseVisualStyleBackColor = True
        '
        'C_Col
        '
        Me.C_Col.AutoSize = True
        Me.C_Col.Location = New System.Drawing.Point(149, 7)
        Me.C_Col.Name = "C_Col"
        Me.C_Col.Size = New System.Drawing.Size(91, 17)
        Me.C_Col.TabIndex = 23
        Me.C_Col.Tag = "#Col#"
        Me.C_Col.Text = "Col (Columba)"
        Me.ToolTip1.SetToolTip(Me.C_Col, "The Dove")
        Me.C_Col.UseVisualStyleBackColor = True
        '
        'Tonight
        '
        Me.Tonight.Location = New System.Drawing.Point(240, 517)
        Me.Tonight.Name = "Tonight"
        Me.Tonight.Size = New System.Drawing.Size(75, 23)
        Me.Tonight.TabIndex = 90
        Me.Tonight.Text = "Tonight"
        Me.ToolTip1.SetToolTip(Me.Tonight, "Check all constellations for which any part reaches your minimum elevation crite" & _
        "ria and transits during darkness")
        Me.Tonight.UseVisualStyleBackColor = True
        '
        'Constellation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 553)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tonight)
        Me.Controls.Add(Me.C_Col)
        Me.Controls.Add(Me.SelectNone)
        Me.Controls.Add(Me.SelectlAll)
        Me.Controls.Add(Me.C_Vul)
        Me.Controls.Add(Me.C_Vol)
        Me.Controls.Add(Me.C_Sgr)
        Me.Controls.Add(Me.C_Tau)
        Me.Controls.Add(Me.C_Tel)
        Me.Controls.Add(Me.C_TrA)
        Me.Controls.Add(Me.C_Tri)
        Me.Controls.Add(Me.C_Tuc)
        Me.Controls.Add(Me.C_UMa)
        Me.Controls.Add(Me.C_UMi)
        Me.Controls.Add(Me.C_Vel)
        Me.Controls.Add(Me.C_Vir)
        Me.Controls.Add(Me.C_Sco)
        Me.Controls.Add(Me.C_Sct)
        Me.Controls.Add(Me.C_Ser)
        Me.Controls.Add(Me.C_Sex)
        Me.Controls.Add(Me.C_Sge)
        Me.Controls.Add(Me.C_Scl)
        Me.Controls.Add(Me.C_Ret)
        Me.Controls.Add(Me.C_Pyx)
        Me.Controls.Add(Me.C_Pup)
        Me.Controls.Add(Me.C_Psc)
        Me.Controls.Add(Me.C_PsA)
        Me.Controls.Add(Me.C_Pic)
        Me.Controls.Add(Me.C_Mon)
        Me.Controls.Add(Me.C_Mus)
        Me.Controls.Add(Me.C_Nor)
        Me.Controls.Add(Me.C_Oct)
        Me.Controls.Add(Me.C_Oph)
        Me.Controls.Add(Me.C_Ori)
        Me.Controls.Add(Me.C_Pav)
        Me.Controls.Add(Me.C_Peg)
        Me.Controls.Add(Me.C_Per)
        Me.Controls.Add(Me.C_Phe)
        Me.Controls.Add(Me.C_Lup)
        Me.Controls.Add(Me.C_Lyn)
        Me.Controls.Add(Me.C_Lyr)
        Me.Controls.Add(Me.C_Men)
        Me.Controls.Add(Me.C_Mic)
        Me.Controls.Add(Me.C_LMi)
        Me.Controls.Add(Me.C_Lib)
        Me.Controls.Add(Me.C_Lep)
        Me.Controls.Add(Me.C_Leo)
        Me.Controls.Add(Me.C_Lac)
        Me.Controls.Add(Me.C_Ind)
        Me.Controls.Add(Me.C_Hyi)
        Me.Controls.Add(Me.C_Dor)
        Me.Controls.Add(Me.C_Dra)
        Me.Controls.Add(Me.C_Equ)
        Me.Controls.Add(Me.C_Eri)
        Me.Controls.Add(Me.C_For)
        Me.Controls.Add(Me.C_Gem)
        Me.Controls.Add(Me.C_Gru)
        Me.Controls.Add(Me.C_Her)
        Me.Controls.Add(Me.C_Hor)
        Me.Controls.Add(Me.C_Hya)
        Me.Controls.Add(Me.C_Cru)
        Me.Controls.Add(Me.C_Crv)
        Me.Controls.Add(Me.C_CVn)
        Me.Controls.Add(Me.C_Cyg)
        Me.Controls.Add(Me.C_Del)
        Me.Controls.Add(Me.C_Crt)
        Me.Controls.Add(Me.C_CrB)
        Me.Controls.Add(Me.C_CrA)
        Me.Controls.Add(Me.C_Com)
        Me.Controls.Add(Me.C_Cnc)
        Me.Controls.Add(Me.C_CMi)
        Me.Controls.Add(Me.C_Cam)
        Me.Controls.Add(Me.C_Cap)
        Me.Controls.Add(Me.C_Car)
        Me.Controls.Add(Me.C_Cas)
        Me.Controls.Add(Me.C_Cen)
        Me.Controls.Add(Me.C_Cep)
        Me.Controls.Add(Me.C_Cet)
        Me.Controls.Add(Me.C_Cha)
        Me.Controls.Add(Me.C_Cir)
        Me.Controls.Add(Me.C_CMa)
        Me.Controls.Add(Me.C_Ara)
        Me.Controls.Add(Me.C_Ari)
        Me.Controls.Add(Me.C_Aur)
        Me.Controls.Add(Me.C_Boo)
        Me.Controls.Add(Me.C_Cae)
        Me.Controls.Add(Me.C_Aqr)
        Me.Controls.Add(Me.C_Aql)
        Me.Controls.Add(Me.C_Aps)
        Me.Controls.Add(Me.C_Ant)
        Me.Controls.Add(Me.C_And)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(679, 28)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(580, 585)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(580, 585)
        Me.Name = "Constellation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Constellation Criteria"
        Me.ToolTip1.SetToolTip(Me, "Only targets within the checked constellations will be chosen from the catalogs")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
