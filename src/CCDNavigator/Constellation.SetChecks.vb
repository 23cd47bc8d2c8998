Namespace CCDNavigator
Partial Public Class Constellation
    Inherits Form

    ''' <summary>
    ''' Sets every constellation tick box from CnstlnState. Both branches write every box, so no
    ''' tick from an earlier call survives. A new box needs a line in each branch. Setting Checked
    ''' raises CheckedChanged for each box whose value actually changes, so any handler runs once
    ''' per changed box.
    ''' </summary>
    Public Sub SetChecks()
        ' Only the exact string "*" means all. The test compares the whole string, so "*" with
        ' spaces or with other entries falls to the else branch and is searched as text. VB "="
        ' treats Nothing as an empty string, so Nothing also reaches the else branch, where
        ' calling IndexOf on it throws NullReferenceException.
        If CnstlnState = "*" Then
            ' With "*" no Tag is read, so every box ticks whatever its Tag holds, including a box
            ' whose tag the search in the other branch would never find. The branch is chosen once
            ' at the If, so even if a CheckedChanged handler changes CnstlnState while these lines
            ' run, the rest of this branch still ticks every box.
            C_And.Checked = True
            C_Ant.Checked = True
            C_Aps.Checked = True
            C_Aql.Checked = True
            C_Aqr.Checked = True
            C_Ara.Checked = True
            C_Ari.Checked = True
            C_Aur.Checked = True
            C_Boo.Checked = True
            C_Cae.Checked = True
            C_Cam.Checked = True
            C_Cap.Checked = True
            C_Car.Checked = True
            C_Cas.Checked = True
            C_Cen.Checked = True
            C_Cep.Checked = True
            C_Cet.Checked = True
            C_Cha.Checked = True
            C_Cir.Checked = True
            ' The boxes are set one at a time in the written order. When several change, their
            ' CheckedChanged handlers fire in this order, and a handler that reads other boxes
            ' sees those further down the list still holding their old values.
            C_CMa.Checked = True
            C_CMi.Checked = True
            C_Cnc.Checked = True
            C_Col.Checked = True
            C_Com.Checked = True
            C_CrA.Checked = True
            C_CrB.Checked = True
            C_Crt.Checked = True
            C_Cru.Checked = True
            C_Crv.Checked = True
            C_CVn.Checked = True
            C_Cyg.Checked = True
            C_Del.Checked = True
            C_Dor.Checked = True
            C_Dra.Checked = True
            C_Equ.Checked = True
            C_Eri.Checked = True
            C_For.Checked = True
            C_Gem.Checked = True
            C_Gru.Checked = True
            C_Her.Checked = True
            C_Hor.Checked = True
            C_Hya.Checked = True
            C_Hyi.Checked = True
            C_Ind.Checked = True
            C_Lac.Checked = True
            C_Leo.Checked = True
            C_Lep.Checked = True
            C_Lib.Checked = True
            C_LMi.Checked = True
            C_Lup.Checked = True
            C_Lyn.Checked = True
            C_Lyr.Checked = True
            C_Men.Checked = True
            C_Mic.Checked = True
            C_Mon.Checked = True
            C_Mus.Checked = True
            C_Nor.Checked = True
            C_Oct.Checked = True
            C_Oph.Checked = True
            C_Ori.Checked = True
            C_Pav.Checked = True
            C_Peg.Checked = True
            C_Per.Checked = True
            C_Phe.Checked = True
            C_Pic.Checked = True
            C_PsA.Checked = True
            C_Psc.Checked = True
            C_Pup.Checked = True
            C_Pyx.Checked = True
            C_Ret.Checked = True
            C_Scl.Checked = True
            C_Sco.Checked = True
            C_Sct.Checked = True
            C_Ser.Checked = True
            C_Sex.Checked = True
            C_Sge.Checked = True
            C_Sgr.Checked = True
            C_Tau.Checked = True
            C_Tel.Checked = True
            C_TrA.Checked = True
            C_Tri.Checked = True
            C_Tuc.Checked = True
            C_UMa.Checked = True
            C_UMi.Checked = True
            C_Vel.Checked = True
            C_Vir.Checked = True
            C_Vol.Checked = True
            ' Both branches set the same 88 boxes, in the same alphabetical order of control name.
            ' Comparing the two lists line for line, or counting them, is a quick check that an
            ' edit kept them matched.
            C_Vul.Checked = True
        Else
            ' A box ticks when its Tag occurs anywhere in CnstlnState as a substring. No separator
            ' or whole-entry match is needed, so a tag contained inside another saved entry ticks
            ' its box too. The search is case-sensitive: with state "Ori Tau", IndexOf("Tau") = 4
            ' ticks a box tagged "Tau", while IndexOf("tau") = -1 leaves a box tagged "tau"
            ' unticked. An empty CnstlnState ticks no box that has a non-empty tag. An empty Tag
            ' is found at position 0, so its box always ticks.
            C_And.Checked = (CnstlnState.IndexOf(C_And.Tag) >= 0)
            ' Tag is typed Object, so passing it to IndexOf relies on Option Strict Off. The call
            ' is then resolved from the Tag's run-time value, so a tag stored as a String gets the
            ' string search that the branch comment describes.
            C_Ant.Checked = (CnstlnState.IndexOf(C_Ant.Tag) >= 0)
            C_Aps.Checked = (CnstlnState.IndexOf(C_Aps.Tag) >= 0)
            C_Aql.Checked = (CnstlnState.IndexOf(C_Aql.Tag) >= 0)
            C_Aqr.Checked = (CnstlnState.IndexOf(C_Aqr.Tag) >= 0)
            C_Ara.Checked = (CnstlnState.IndexOf(C_Ara.Tag) >= 0)
            C_Ari.Checked = (CnstlnState.IndexOf(C_Ari.Tag) >= 0)
            C_Aur.Checked = (CnstlnState.IndexOf(C_Aur.Tag) >= 0)
            C_Boo.Checked = (CnstlnState.IndexOf(C_Boo.Tag) >= 0)
            C_Cae.Checked = (CnstlnState.IndexOf(C_Cae.Tag) >= 0)
            C_Cam.Checked = (CnstlnState.IndexOf(C_Cam.Tag) >= 0)
            C_Cap.Checked = (CnstlnState.IndexOf(C_Cap.Tag) >= 0)
            C_Car.Checked = (CnstlnState.IndexOf(C_Car.Tag) >= 0)
            C_Cas.Checked = (CnstlnState.IndexOf(C_Cas.Tag) >= 0)
            C_Cen.Checked = (CnstlnState.IndexOf(C_Cen.Tag) >= 0)
            C_Cep.Checked = (CnstlnState.IndexOf(C_Cep.Tag) >= 0)
            C_Cet.Checked = (CnstlnState.IndexOf(C_Cet.Tag) >= 0)
            C_Cha.Checked = (CnstlnState.IndexOf(C_Cha.Tag) >= 0)
            C_Cir.Checked = (CnstlnState.IndexOf(C_Cir.Tag) >= 0)
            C_CMa.Checked = (CnstlnState.IndexOf(C_CMa.Tag) >= 0)
            C_CMi.Checked = (CnstlnState.IndexOf(C_CMi.Tag) >= 0)
            C_Cnc.Checked = (CnstlnState.IndexOf(C_Cnc.Tag) >= 0)
            C_Col.Checked = (CnstlnState.IndexOf(C_Col.Tag) >= 0)
            C_Com.Checked = (CnstlnState.IndexOf(C_Com.Tag) >= 0)
            C_CrA.Checked = (CnstlnState.IndexOf(C_CrA.Tag) >= 0)
            C_CrB.Checked = (CnstlnState.IndexOf(C_CrB.Tag) >= 0)
            C_Crt.Checked = (CnstlnState.IndexOf(C_Crt.Tag) >= 0)
            C_Cru.Checked = (CnstlnState.IndexOf(C_Cru.Tag) >= 0)
            C_Crv.Checked = (CnstlnState.IndexOf(C_Crv.Tag) >= 0)
            C_CVn.Checked = (CnstlnState.IndexOf(C_CVn.Tag) >= 0)
            ' The test is ">= 0" because IndexOf returns the zero-based start of the first match
            ' and -1 when there is none. With state "Ori Tau", a box tagged "Ori" gets IndexOf = 0
            ' and still ticks, while a test of "> 0" would leave it unticked.
            C_Cyg.Checked = (CnstlnState.IndexOf(C_Cyg.Tag) >= 0)
            C_Del.Checked = (CnstlnState.IndexOf(C_Del.Tag) >= 0)
            C_Dor.Checked = (CnstlnState.IndexOf(C_Dor.Tag) >= 0)
            C_Dra.Checked = (CnstlnState.IndexOf(C_Dra.Tag) >= 0)
            C_Equ.Checked = (CnstlnState.IndexOf(C_Equ.Tag) >= 0)
            C_Eri.Checked = (CnstlnState.IndexOf(C_Eri.Tag) >= 0)
            C_For.Checked = (CnstlnState.IndexOf(C_For.Tag) >= 0)
            C_Gem.Checked = (CnstlnState.IndexOf(C_Gem.Tag) >= 0)
            C_Gru.Checked = (CnstlnState.IndexOf(C_Gru.Tag) >= 0)
            C_Her.Checked = (CnstlnState.IndexOf(C_Her.Tag) >= 0)
            C_Hor.Checked = (CnstlnState.IndexOf(C_Hor.Tag) >= 0)
            C_Hya.Checked = (CnstlnState.IndexOf(C_Hya.Tag) >= 0)
            C_Hyi.Checked = (CnstlnState.IndexOf(C_Hyi.Tag) >= 0)
            C_Ind.Checked = (CnstlnState.IndexOf(C_Ind.Tag) >= 0)
            C_Lac.Checked = (CnstlnState.IndexOf(C_Lac.Tag) >= 0)
            C_Leo.Checked = (CnstlnState.IndexOf(C_Leo.Tag) >= 0)
            C_Lep.Checked = (CnstlnState.IndexOf(C_Lep.Tag) >= 0)
            ' CnstlnState is read again on every line, so each box does its own full scan of the
            ' string, 88 scans per call. If a CheckedChanged handler assigns CnstlnState partway
            ' through, boxes after that point are tested against the new value, while earlier
            ' boxes keep the result from the old one.
            C_Lib.Checked = (CnstlnState.IndexOf(C_Lib.Tag) >= 0)
            C_LMi.Checked = (CnstlnState.IndexOf(C_LMi.Tag) >= 0)
            C_Lup.Checked = (CnstlnState.IndexOf(C_Lup.Tag) >= 0)
            C_Lyn.Checked = (CnstlnState.IndexOf(C_Lyn.Tag) >= 0)
            C_Lyr.Checked = (CnstlnState.IndexOf(C_Lyr.Tag) >= 0)
            C_Men.Checked = (CnstlnState.IndexOf(C_Men.Tag) >= 0)
            C_Mic.Checked = (CnstlnState.IndexOf(C_Mic.Tag) >= 0)
            C_Mon.Checked = (CnstlnState.IndexOf(C_Mon.Tag) >= 0)
            C_Mus.Checked = (CnstlnState.IndexOf(C_Mus.Tag) >= 0)
            C_Nor.Checked = (CnstlnState.IndexOf(C_Nor.Tag) >= 0)
            C_Oct.Checked = (CnstlnState.IndexOf(C_Oct.Tag) >= 0)
            C_Oph.Checked = (CnstlnState.IndexOf(C_Oph.Tag) >= 0)
            C_Ori.Checked = (CnstlnState.IndexOf(C_Ori.Tag) >= 0)
            C_Pav.Checked = (CnstlnState.IndexOf(C_Pav.Tag) >= 0)
            C_Peg.Checked = (CnstlnState.IndexOf(C_Peg.Tag) >= 0)
            C_Per.Checked = (CnstlnState.IndexOf(C_Per.Tag) >= 0)
            C_Phe.Checked = (CnstlnState.IndexOf(C_Phe.Tag) >= 0)
            C_Pic.Checked = (CnstlnState.IndexOf(C_Pic.Tag) >= 0)
            C_PsA.Checked = (CnstlnState.IndexOf(C_PsA.Tag) >= 0)
            C_Psc.Checked = (CnstlnState.IndexOf(C_Psc.Tag) >= 0)
            C_Pup.Checked = (CnstlnState.IndexOf(C_Pup.Tag) >= 0)
            C_Pyx.Checked = (CnstlnState.IndexOf(C_Pyx.Tag) >= 0)
            C_Ret.Checked = (CnstlnState.IndexOf(C_Ret.Tag) >= 0)
            C_Scl.Checked = (CnstlnState.IndexOf(C_Scl.Tag) >= 0)
            C_Sco.Checked = (CnstlnState.IndexOf(C_Sco.Tag) >= 0)
            C_Sct.Checked = (CnstlnState.IndexOf(C_Sct.Tag) >= 0)
            C_Ser.Checked = (CnstlnState.IndexOf(C_Ser.Tag) >= 0)
            C_Sex.Checked = (CnstlnState.IndexOf(C_Sex.Tag) >= 0)
            C_Sge.Checked = (CnstlnState.IndexOf(C_Sge.Tag) >= 0)
            C_Sgr.Checked = (CnstlnState.IndexOf(C_Sgr.Tag) >= 0)
            ' Entries need no particular separator between them, since only a match position is
            ' checked. In state "OriTau", IndexOf("Tau") = 3, so a box tagged "Tau" ticks just as
            ' it does with "Ori Tau".
            C_Tau.Checked = (CnstlnState.IndexOf(C_Tau.Tag) >= 0)
            C_Tel.Checked = (CnstlnState.IndexOf(C_Tel.Tag) >= 0)
            C_TrA.Checked = (CnstlnState.IndexOf(C_TrA.Tag) >= 0)
            C_Tri.Checked = (CnstlnState.IndexOf(C_Tri.Tag) >= 0)
            C_Tuc.Checked = (CnstlnState.IndexOf(C_Tuc.Tag) >= 0)
            ' With state "UMa UMi Vir", IndexOf("UMa") = 0, IndexOf("UMi") = 4 and IndexOf("Vir")
            ' = 8, so boxes with those tags tick. IndexOf("Vul") = -1, so a box tagged "Vul" is
            ' unticked even if an earlier call had ticked it.
            C_UMa.Checked = (CnstlnState.IndexOf(C_UMa.Tag) >= 0)
            C_UMi.Checked = (CnstlnState.IndexOf(C_UMi.Tag) >= 0)
            C_Vel.Checked = (CnstlnState.IndexOf(C_Vel.Tag) >= 0)
            C_Vir.Checked = (CnstlnState.IndexOf(C_Vir.Tag) >= 0)
            C_Vol.Checked = (CnstlnState.IndexOf(C_Vol.Tag) >= 0)
            ' Duplicate entries in CnstlnState change nothing, because only whether a match exists
            ' is used, not how many there are. If two boxes carry the same tag, they always tick
            ' or untick together.
            C_Vul.Checked = (CnstlnState.IndexOf(C_Vul.Tag) >= 0)
        End If
    End Sub

End Class
End Namespace
