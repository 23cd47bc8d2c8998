' Computes the sun's apparent position for the session's Julian date from polynomial series in
' time. It then turns that position into the day's rise, transit and set times and into a dark
' window bounded by the observatory's twilight angle. Results land in shared fields of Sun, so all
' callers see one set, and each call to Init replaces the whole set. Position feeds timing: RA and
' DC are found first, SunTransit is built from RA in degrees, and both the horizon and twilight
' crossings are hour angles added to or subtracted from that transit. Init also refills SunOppRA
' with a fixed table that does not depend on the date.
Namespace CCDNavigator
''' <summary>
''' All members are Shared, so no instance is needed and every reader sees the values left by the
''' most recent Init call.
''' </summary>
Public Class Sun
    ''' <summary>
    ''' After Init, SunRise, SunSet, SunTransit, DarkStart and DarkEnd are fractions of a day (an
    ''' angle in degrees divided by 360), RA is in hours and DC is in degrees; before the first Init
    ''' they are all zero.
    ''' </summary>
    Public Shared SunRise, SunSet, SunTransit, DarkStart, DarkEnd, RA, DC As Double
    ''' <summary>
    ''' A bound of 365 gives 366 entries, indices 0 to 365; the array exists before Init but holds
    ''' only zeros until Init fills it.
    ''' </summary>
    Public Shared SunOppRA(365) As Double
    ''' <summary>
    ''' Reads Session.JDate, Session.SessDate and Observatory, so these must be set first. Every
    ''' call overwrites all the shared fields.
    ''' </summary>
    Public Shared Sub Init()
        ' These are declared As Object, so the arithmetic and Math calls that use them are bound
        ' at run time, which compiles only with Option Strict Off.
        Dim JC, M, GMAnom, GMLong, EOblique As Object
        Dim EMEnter, EOECenter, EOLong As Object
        ' x, y and z are reused: y starts as the apparent longitude, then holds the cosine product
        ' used as a denominator in both the rise/set and dark sections.
        Dim x, y, z As Object

        ' JC is time in units of 36525 days from Julian Date 2415020, and every series below is a
        ' polynomial in it; a JDate of exactly 2415020 gives JC = 0 and leaves only the constant
        ' terms.
        JC = (Session.JDate - 2.415020E+06) / 36525
        GMLong = Range(279.69668 + 36000.76892 * JC + 0.0003025 * JC * JC)                              'geometric mean longitude
        GMAnom = Range(358.47583 + 35999.04975 * JC - 0.00015 * JC * JC - 0.0000033 * JC * JC * JC)    'geometric mean anomaly
        EOECenter = Range(0.01675104 - 0.0000418 * JC - 0.000000126 * JC * JC)                          'eccenticity of Earth orbit
        ' The sines take GMAnom, 2*GMAnom and 3*GMAnom, converted from degrees to radians by
        ' PI/180; the result is a correction in degrees that the next line adds to the mean
        ' longitude.
        EMEnter = Range((1.919460 - 0.004789 * JC - 0.000014 * JC * JC) * Math.Sin(GMAnom * PI / 180) + (0.020094 - 0.000100 * JC) * Math.Sin(2 * GMAnom * PI / 180) + 0.000293 * Math.Sin(3 * GMAnom * PI / 180)) 'equation of centre
        EOLong = Range(GMLong + EMEnter)                                                                'Sun's true orbit longitude
        M = Range(259.18 - 1934.142 * JC)                                                               'longitude of lunar node
        ' Both RA and DC depend on this corrected longitude; M enters only through this small sine
        ' term and the cosine term in the obliquity below.
        y = Range(EOLong - 0.00569 - 0.004790 * Math.Sin(M * PI / 180))                                             'apparent longitude
        EOblique = Range(23.452294 - 0.0130125 * JC - 0.00000164 * JC * JC + 0.000000503 * JC * JC * JC + 0.00256 * Math.Cos(M * PI / 180))  'obliquity of the ecliptic
        ' x and z are the equatorial components of a unit vector at longitude y on an ecliptic
        ' tilted by EOblique; the angle between them gives the right ascension.
        x = Math.Cos(EOblique * PI / 180) * Math.Sin(y * PI / 180)
        z = Math.Cos(y * PI / 180)

        ' 180/PI turns the angle into degrees, and dividing by 15 turns degrees into hours, since
        ' 360 degrees span 24 hours; an angle of 90 degrees gives RA = 6.
        RA = Range(180 / PI * Atan2(x, z)) / 15                 'right ascension
        ' DC stays in degrees and is not passed through Range, so it keeps its sign, negative
        ' south of the celestial equator.
        DC = 180 / PI * Math.Asin(Math.Sin(EOblique * PI / 180) * Math.Sin(y * PI / 180))                                           'declination

        'rise, transit and set time and dark nights
        SunTransit = Range((15 * (RA + Observatory.Zone + DST(Session.SessDate)) - Observatory.Longitude - 360 * GST(Session.JDate)))           'transit time of sun in degrees
        ' Both sections below share these: equ is the numerator and y the denominator of the
        ' cosine of the hour angle H0 measured from transit, in degrees.
        Dim equ As Object
        Dim H0 As Object
        ' With latitude 0 and DC 0, equ is -0.01454 and y is 1, so H0 = acos(-0.01454) is about
        ' 90.83 degrees and sunrise falls about 90.83/15 = 6.06 hours before transit.
        equ = (-0.01454 - Math.Sin(Observatory.Latitude * PI / 180) * Math.Sin(DC * PI / 180))
        y = Math.Cos(Observatory.Latitude * PI / 180) * Math.Cos(DC * PI / 180)
        ' y is zero only when the cosine of the latitude or of DC is zero, for example at latitude
        ' 90; this branch avoids dividing by it.
        If y = 0 Then
            ' With no usable hour angle, rise and set both collapse onto the transit time.
            SunRise = SunTransit / 360 : SunSet = SunTransit / 360
        Else
            ' A ratio outside -1..1 means the sun never reaches the rise altitude that day, so
            ' Acos would be undefined. For latitude 70 and DC 23, equ = -0.01454 - 0.9397*0.3907 =
            ' -0.3817 and y = 0.3420*0.9205 = 0.3148, so the ratio is -1.21 and this branch is
            ' taken. Neither this case nor the y = 0 case separates continuous day from continuous
            ' night; both store the transit time.
            If Math.Abs(equ / y) > 1 Then
                SunRise = SunTransit / 360 : SunSet = SunTransit / 360
            Else
                ' H0 is half the time above the horizon, in degrees; subtracting it from transit
                ' gives rise, adding it gives set, and /360 turns each into a day fraction.
                H0 = 180 / PI * Math.Acos(equ / y)
                SunRise = Range(SunTransit - H0) / 360
                SunSet = Range(SunTransit + H0) / 360
            End If
        End If

        'dark night
        Dim TwilAng As Double = Observatory.TwilAng
        ' The two IIf branches give the sun's altitude at lower transit for northern and southern
        ' latitudes. When that lowest altitude is at or above TwilAng, the sun never sinks to the
        ' configured angle. Raising TwilAng to the ceiling of the lowest altitude puts it at or
        ' just above that point, so the ratio below falls inside -1..1 and gives a short window
        ' centred on transit + 180 degrees instead of none. IIf evaluates both branches and
        ' returns Object, so the comparison is late bound.
        If IIf(Observatory.Latitude >= 0, DC - (90 - Observatory.Latitude), -DC - (90 + Observatory.Latitude)) >= TwilAng Then TwilAng = Math.Ceiling(IIf(Observatory.Latitude >= 0, DC - (90 - Observatory.Latitude), -DC - (90 + Observatory.Latitude)))
        ' TwilAng may have just been raised to the ceiling of the sun's lowest altitude at this
        ' latitude. For example, latitude 52 and DC 23.4 give 23.4 - 38 = -14.6, so a TwilAng of
        ' -18 becomes -14. Only this date uses the raised value; Observatory.TwilAng is kept.
        equ = Math.Sin(TwilAng * PI / 180) - Math.Sin(Observatory.Latitude * PI / 180) * Math.Sin(DC * PI / 180)
        ' y gets the same value it held in the rise/set section, since neither latitude nor DC has
        ' changed; the twilight case differs only in equ.
        y = Math.Cos(Observatory.Latitude * PI / 180) * Math.Cos(DC * PI / 180)
        ' A zero y gives a zero-length dark window placed at transit + 180 degrees, half a day
        ' after transit.
        If y = 0 Then
            DarkStart = Range(SunTransit + 180) / 360 : DarkEnd = Range(SunTransit + 180) / 360
        Else
            ' This branch is also taken when the sun stays below TwilAng all day, because the
            ' ratio then exceeds 1. That case gets the same zero-length window at transit + 180
            ' degrees as the case where the sun never reaches TwilAng.
            If Math.Abs(equ / y) > 1 Then
                DarkStart = Range(SunTransit + 180) / 360 : DarkEnd = Range(SunTransit + 180) / 360
            Else
                H0 = 180 / PI * Math.Acos(equ / y)
                ' The order is reversed from rise and set: the dark window opens H0 after transit
                ' in the evening and closes H0 before transit. For example, H0 = 120 degrees puts
                ' DarkStart 8 hours after transit and DarkEnd 8 hours before it.
                DarkStart = Range(SunTransit + H0) / 360
                DarkEnd = Range(SunTransit - H0) / 360
            End If
        End If
        ' SunTransit is converted to days only here because the rise/set and dark sums above need
        ' it in degrees; moving this line earlier would mix units in those sums.
        SunTransit = SunTransit / 360     'transit time of sun in days

        ' SunOppRA is refilled with the same fixed constants on every call; none of them use JDate
        ' or the observatory, so the table is identical after any Init.
        SunOppRA(0) = 6.84939373612145
        SunOppRA(1) = 6.9228375634368
        SunOppRA(2) = 6.99617704940458
        SunOppRA(3) = 7.06940402086216
        SunOppRA(4) = 7.14251052010513
        SunOppRA(5) = 7.21548881763716
        SunOppRA(6) = 7.28833142413927
        SunOppRA(7) = 7.36103110161534
        SunOppRA(8) = 7.43358087371059
        SunOppRA(9) = 7.50597403517163
        SunOppRA(10) = 7.57820416044741
        SunOppRA(11) = 7.6502651114128
        SunOppRA(12) = 7.72215104422085
        SunOppRA(13) = 7.79385641527669
        SunOppRA(14) = 7.86537598635539
        SunOppRA(15) = 7.93670482885393
        SunOppRA(16) = 8.00783832720455
        SunOppRA(17) = 8.07877218146663
        SunOppRA(18) = 8.14950240911345
        SunOppRA(19) = 8.22002534604601
        SunOppRA(20) = 8.29033764684692
        SunOppRA(21) = 8.36043628431938
        SunOppRA(22) = 8.43031854833904
        SunOppRA(23) = 8.49998204403998
        SunOppRA(24) = 8.56942468938617
        SunOppRA(25) = 8.63864471215435
        SunOppRA(26) = 8.70764064636526
        SunOppRA(27) = 8.77641132820789
        SunOppRA(28) = 8.8449558914843
        SunOppRA(29) = 8.91327376261775
        SunOppRA(30) = 8.98136465526314
        SunOppRA(31) = 9.04922856455509
        SunOppRA(32) = 9.11686576102449
        SunOppRA(33) = 9.184276784232
        SunOppRA(34) = 9.25146243613479
        SunOppRA(35) = 9.31842377424319
        SunOppRA(36) = 9.38516210457441
        SunOppRA(37) = 9.4516789744545
        SunOppRA(38) = 9.51797616518699
        SunOppRA(39) = 9.58405568462015
        SunOppRA(40) = 9.64991975963871
        SunOppRA(41) = 9.71557082860511
        SunOppRA(42) = 9.78101153377144
        SunOppRA(43) = 9.84624471368987
        SunOppRA(44) = 9.91127339563589
        SunOppRA(45) = 9.97610078806034
        SunOppRA(46) = 10.040730273098
        SunOppRA(47) = 10.1051653991398
        SunOppRA(48) = 10.1694098734801
        SunOppRA(49) = 10.2334675550629
        SunOppRA(50) = 10.2973424473209
        SunOppRA(51) = 10.361038691139
        SunOppRA(52) = 10.4245605579261
        SunOppRA(53) = 10.4879124428218
        SunOppRA(54) = 10.5510988580356
        SunOppRA(55) = 10.6141244263174
        SunOppRA(56) = 10.6769938745791
        SunOppRA(57) = 10.739712027652
        SunOppRA(58) = 10.8022838021936
        SunOppRA(59) = 10.8647142007367
        SunOppRA(60) = 10.9270083058901
        SunOppRA(61) = 10.9891712746765
        SunOppRA(62) = 11.0512083330212
        SunOppRA(63) = 11.1131247703748
        SunOppRA(64) = 11.1749259344776
        SunOppRA(65) = 11.2366172262592
        SunOppRA(66) = 11.2982040948636
        SunOppRA(67) = 11.3596920328053
        SunOppRA(68) = 11.4210865712431
        SunOppRA(69) = 11.4823932753728
        SunOppRA(70) = 11.5436177399277
        SunOppRA(71) = 11.6047655847821
        SunOppRA(72) = 11.6658424506591
        SunOppRA(73) = 11.7268539949258
        SunOppRA(74) = 11.787805887476
        SunOppRA(75) = 11.8487038066912
        SunOppRA(76) = 11.9095534354775
        SunOppRA(77) = 11.9703604573656
        SunOppRA(78) = 12.03113055267
        SunOppRA(79) = 12.0918693947032
        SunOppRA(80) = 12.1525826460356
        SunOppRA(81) = 12.213275954791
        SunOppRA(82) = 12.2739549509809
        SunOppRA(83) = 12.3346252428587
        SunOppRA(84) = 12.3952924132962
        SunOppRA(85) = 12.4559620161774
        SunOppRA(86) = 12.5166395727914
        SunOppRA(87) = 12.5773305682343
        SunOppRA(88) = 12.6380404478005
        SunOppRA(89) = 12.6987746133698
        SunOppRA(90) = 12.7595384197751
        SunOppRA(91) = 12.8203371711512
        SunOppRA(92) = 12.8811761172571
        SunOppRA(93) = 12.9420604497729
        SunOppRA(94) = 13.0029952985581
        SunOppRA(95) = 13.0639857278761
        SunOppRA(96) = 13.1250367325751
        SunOppRA(97) = 13.186153234228
        SunOppRA(98) = 13.2473400772262
        SunOppRA(99) = 13.3086020248208
        SunOppRA(100) = 13.3699437551193
        SunOppRA(101) = 13.4313698570279
        SunOppRA(102) = 13.4928848261431
        SunOppRA(103) = 13.5544930605919
        SunOppRA(104) = 13.6161988568187
        SunOppRA(105) = 13.6780064053261
        SunOppRA(106) = 13.7399197863637
        SunOppRA(107) = 13.801942965573
        SunOppRA(108) = 13.8640797895864
        SunOppRA(109) = 13.9263339815929
        SunOppRA(110) = 13.9887091368633
        SunOppRA(111) = 14.0512087182472
        SunOppRA(112) = 14.1138360516514
        SunOppRA(113) = 14.1765943214913
        SunOppRA(114) = 14.239486566146
        SunOppRA(115) = 14.3025156734
        SunOppRA(116) = 14.365684375903
        SunOppRA(117) = 14.4289952466379
        SunOppRA(118) = 14.4924506944268
        SunOppRA(119) = 14.556052959472
        SunOppRA(120) = 14.6198041089497
        SunOppRA(121) = 14.6837060326672
        SunOppRA(122) = 14.7477604388057
        SunOppRA(123) = 14.8119688497487
        SunOppRA(124) = 14.8763325980269
        SunOppRA(125) = 14.9408528223801
        SunOppRA(126) = 15.0055304639678
        SunOppRA(127) = 15.0703662627334
        SunOppRA(128) = 15.1353607539442
        SunOppRA(129) = 15.2005142649282
        SunOppRA(130) = 15.2658269120208
        SunOppRA(131) = 15.3312985977447
        SunOppRA(132) = 15.396929008236
        SunOppRA(133) = 15.4627176109406
        SunOppRA(134) = 15.5286636526029
        SunOppRA(135) = 15.5947661575531
        SunOppRA(136) = 15.661023926326
        SunOppRA(137) = 15.7274355346191
        SunOppRA(138) = 15.7939993326181
        SunOppRA(139) = 15.8607134446947
        SunOppRA(140) = 15.927575769505
        SunOppRA(141) = 15.9945839804927
        SunOppRA(142) = 16.061735526828
        SunOppRA(143) = 16.1290276347774
        SunOppRA(144) = 16.1964573095263
        SunOppRA(145) = 16.2640213374724
        SunOppRA(146) = 16.3317162889786
        SunOppRA(147) = 16.3995385216167
        SunOppRA(148) = 16.467484183892
        SunOppRA(149) = 16.5355492194619
        SunOppRA(150) = 16.6037293718388
        SunOppRA(151) = 16.6720201895969
        SunOppRA(152) = 16.7404170320602
        SunOppRA(153) = 16.8089150754818
        SunOppRA(154) = 16.8775093196988
        SunOppRA(155) = 16.9461945952629
        SunOppRA(156) = 17.0149655710271
        SunOppRA(157) = 17.0838167621795
        SunOppRA(158) = 17.1527425387069
        SunOppRA(159) = 17.2217371342717
        SunOppRA(160) = 17.2907946554827
        SunOppRA(161) = 17.3599090915299
        SunOppRA(162) = 17.4290743241706
        SunOppRA(163) = 17.4982841380299
        SunOppRA(164) = 17.5675322311957
        SunOppRA(165) = 17.6368122260694
        SunOppRA(166) = 17.7061176804481
        SunOppRA(167) = 17.7754420988055
        SunOppRA(168) = 17.8447789437302
        SunOppRA(169) = 17.9141216474966
        SunOppRA(170) = 17.9834636237195
        SunOppRA(171) = 18.0527982790744
        SunOppRA(172) = 18.1221190250278
        SunOppRA(173) = 18.191419289554
        SunOppRA(174) = 18.260692528796
        SunOppRA(175) = 18.3299322386345
        SunOppRA(176) = 18.3991319661317
        SunOppRA(177) = 18.4682853208149
        SunOppRA(178) = 18.5373859857598
        SunOppRA(179) = 18.6064277284497
        SunOppRA(180) = 18.6754044113734
        SunOppRA(181) = 18.7443100023321
        SunOppRA(182) = 18.8131385844321
        SunOppRA(183) = 18.8818843657247
        SunOppRA(184) = 18.9505416884875
        SunOppRA(185) = 19.0191050381064
        SunOppRA(186) = 19.0875690515492
        SunOppRA(187) = 19.1559285254067
        SunOppRA(188) = 19.2241784234924
        SunOppRA(189) = 19.2923138839794
        SunOppRA(190) = 19.3603302260668
        SunOppRA(191) = 19.4282229561689
        SunOppRA(192) = 19.4959877736197
        SunOppRA(193) = 19.5636205758819
        SunOppRA(194) = 19.6311174632724
        SunOppRA(195) = 19.6984747431844
        SunOppRA(196) = 19.7656889338338
        SunOppRA(197) = 19.8327567675084
        SunOppRA(198) = 19.8996751933422
        SunOppRA(199) = 19.9664413796173
        SunOppRA(200) = 20.0330527156059
        SunOppRA(201) = 20.0995068129578
        SunOppRA(202) = 20.1658015066501
        SunOppRA(203) = 20.2319348555134
        SunOppRA(204) = 20.2979051423436
        SunOppRA(205) = 20.3637108736254
        SunOppRA(206) = 20.4293507788724
        SunOppRA(207) = 20.4948238096082
        SunOppRA(208) = 20.5601291380062
        SunOppRA(209) = 20.6252661552059
        SunOppRA(210) = 20.6902344693197
        SunOppRA(211) = 20.75503390316
        SunOppRA(212) = 20.8196644916909
        SunOppRA(213) = 20.8841264792401
        SunOppRA(214) = 20.9484203164777
        SunOppRA(215) = 21.0125466571835
        SunOppRA(216) = 21.0765063548239
        SunOppRA(217) = 21.1403004589583
        SunOppRA(218) = 21.2039302114849
        SunOppRA(219) = 21.2673970427511
        SunOppRA(220) = 21.3307025675397
        SunOppRA(221) = 21.393848580953
        SunOppRA(222) = 21.456837054203
        SunOppRA(223) = 21.5196701303279
        SunOppRA(224) = 21.5823501198457
        SunOppRA(225) = 21.644879496361
        SunOppRA(226) = 21.7072608921367
        SunOppRA(227) = 21.7694970936387
        SunOppRA(228) = 21.8315910370683
        SunOppRA(229) = 21.8935458038974
        SunOppRA(230) = 21.9553646164004
        SunOppRA(231) = 22.017050833209
        SunOppRA(232) = 22.0786079448872
        SunOppRA(233) = 22.1400395695341
        SunOppRA(234) = 22.2013494484285
        SunOppRA(235) = 22.2625414417092
        SunOppRA(236) = 22.3236195241064
        SunOppRA(237) = 22.3845877807196
        SunOppRA(238) = 22.4454504028551
        SunOppRA(239) = 22.5062116839165
        SunOppRA(240) = 22.5668760153537
        SunOppRA(241) = 22.6274478826766
        SunOppRA(242) = 22.6879318615264
        SunOppRA(243) = 22.7483326138129
        SunOppRA(244) = 22.8086548839088
        SunOppRA(245) = 22.8689034949076
        SunOppRA(246) = 22.9290833449451
        SunOppRA(247) = 22.9891994035735
        SunOppRA(248) = 23.0492567081939
        SunOppRA(249) = 23.109260360543
        SunOppRA(250) = 23.1692155232327
        SunOppRA(251) = 23.2291274163336
        SunOppRA(252) = 23.2890013140059
        SunOppRA(253) = 23.3488425411671
        SunOppRA(254) = 23.4086564701984
        SunOppRA(255) = 23.4684485176827
        SunOppRA(256) = 23.5282241411668
        SunOppRA(257) = 23.5879888359433
        SunOppRA(258) = 23.647748131857
        SunOppRA(259) = 23.7075075901102
        SunOppRA(260) = 23.7672728000832
        SunOppRA(261) = 23.8270493761463
        SunOppRA(262) = 23.886842954467
        SunOppRA(263) = 23.9466591898062
        ' The values climb to just under 24 at index 263 and restart just above 0 here, so the
        ' difference between these neighbouring entries is about -23.94 rather than a small step.
        SunOppRA(264) = 0.00650375229208322
        SunOppRA(265) = 0.0663823241666179
        SunOppRA(266) = 0.126300596500304
        SunOppRA(267) = 0.186264265870431
        SunOppRA(268) = 0.24627903098683
        SunOppRA(269) = 0.30635058927173
        SunOppRA(270) = 0.366484633372863
        SunOppRA(271) = 0.426686847616786
        SunOppRA(272) = 0.486962904384153
        SunOppRA(273) = 0.547318460408363
        SunOppRA(274) = 0.607759152982865
        SunOppRA(275) = 0.668290596085104
        SunOppRA(276) = 0.728918376390041
        SunOppRA(277) = 0.789648049188258
        SunOppRA(278) = 0.850485134183387
        SunOppRA(279) = 0.911435111181888
        SunOppRA(280) = 0.972503415653648
        SunOppRA(281) = 1.03369543416807
        SunOppRA(282) = 1.09501649969503
        SunOppRA(283) = 1.15647188677347
        SunOppRA(284) = 1.21806680653454
        SunOppRA(285) = 1.27980640158322
        SunOppRA(286) = 1.3416957407302
        SunOppRA(287) = 1.4037398135763
        SunOppRA(288) = 1.46594352494546
        SunOppRA(289) = 1.52831168916318
        SunOppRA(290) = 1.59084902418223
        SunOppRA(291) = 1.65356014555795
        SunOppRA(292) = 1.71644956027099
        SunOppRA(293) = 1.77952166040081
        SunOppRA(294) = 1.84278071665683
        SunOppRA(295) = 1.906230871761
        SunOppRA(296) = 1.96987613370379
        SunOppRA(297) = 2.03372036886594
        SunOppRA(298) = 2.0977672950178
        SunOppRA(299) = 2.16202047420811
        SunOppRA(300) = 2.22648330555357
        SunOppRA(301) = 2.29115901793468
        SunOppRA(302) = 2.35605066261581
        SunOppRA(303) = 2.42116110580538
        SunOppRA(304) = 2.48649302117134
        SunOppRA(305) = 2.55204888232475
        SunOppRA(306) = 2.61783095530317
        SunOppRA(307) = 2.68384129105748
        SunOppRA(308) = 2.75008171798741
        SunOppRA(309) = 2.8165538345256
        SunOppRA(310) = 2.88325900181593
        SunOppRA(311) = 2.95019833650279
        SunOppRA(312) = 3.01737270366419
        SunOppRA(313) = 3.08478270991792
        SunOppRA(314) = 3.15242869673369
        SunOppRA(315) = 3.22031073398108
        SunOppRA(316) = 3.28842861375533
        SunOppRA(317) = 3.35678184450361
        SunOppRA(318) = 3.42536964550238
        SunOppRA(319) = 3.49419094171051
        SunOppRA(320) = 3.56324435904088
        SunOppRA(321) = 3.63252822008885
        SunOppRA(322) = 3.70204054035688
        SunOppRA(323) = 3.77177902500056
        SunOppRA(324) = 3.84174106615191
        SunOppRA(325) = 3.91192374084221
        SunOppRA(326) = 3.9823238095648
        SunOppRA(327) = 4.05293771551153
        SunOppRA(328) = 4.12376158451486
        SunOppRA(329) = 4.19479122572642
        SunOppRA(330) = 4.26602213306017
        SunOppRA(331) = 4.33744948742656
        SunOppRA(332) = 4.40906815977489
        SunOppRA(333) = 4.48087271497851
        SunOppRA(334) = 4.55285741655838
        SunOppRA(335) = 4.62501623227422
        SunOppRA(336) = 4.69734284057839
        SunOppRA(337) = 4.76983063795432
        SunOppRA(338) = 4.84247274711756
        SunOppRA(339) = 4.91526202608881
        SunOppRA(340) = 4.98819107812377
        SunOppRA(341) = 5.06125226249218
        SunOppRA(342) = 5.13443770607031
        SunOppRA(343) = 5.20773931574066
        SunOppRA(344) = 5.28114879155473
        SunOppRA(345) = 5.35465764063586
        SunOppRA(346) = 5.42825719177121
        SunOppRA(347) = 5.50193861065977
        SunOppRA(348) = 5.57569291575738
        SunOppRA(349) = 5.64951099467406
        SunOppRA(350) = 5.72338362106742
        SunOppRA(351) = 5.79730147196524
        SunOppRA(352) = 5.87125514545887
        SunOppRA(353) = 5.94523517870418
        SunOppRA(354) = 6.01923206615679
        SunOppRA(355) = 6.09323627797777
        SunOppRA(356) = 6.1672382785307
        SunOppRA(357) = 6.24122854490884
        SunOppRA(358) = 6.31519758541335
        SunOppRA(359) = 6.38913595791367
        SunOppRA(360) = 6.46303428802013
        SunOppRA(361) = 6.53688328699611
        SunOppRA(362) = 6.61067376935093
        SunOppRA(363) = 6.6843966700372
        SunOppRA(364) = 6.75804306119969
        ' This last entry lies within about 0.02 of entry 0, so the table also runs on smoothly
        ' from its end back to its start.
        SunOppRA(365) = 6.83160416841015

        ' Every path that reaches here has written all seven shared Double fields and refilled
        ' SunOppRA.
        Return
    End Sub
End Class
End Namespace
