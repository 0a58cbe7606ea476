' Derives five hydration-model parameters (alpha, beta, tau, activation energy and Hu) for two
' mixtures and shows them in the form's numeric controls. One mixture comes from
' frmmixtureproportioninputs and the other from frmprecastpanelmixproportions. assignalphabetatau
' and assignsealalphabetatau each run the same chain. They gather binder masses and their sum,
' read the water-to-cementitious ratio, set admixture dosages from defaults and derive the fly
' ash, slag and silica fume fractions. They then feed those class fields, together with cement
' chemistry fields, into the assign* regression functions. Each regression function picks one of
' two coefficient sets from usebogueequations and rounds the result to three decimals before
' floor-clamping it.
Imports System.Math
Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the model parameters for the precast panel mixture unless manual hydration is
    ''' chosen, and writes each one to its seal-prefixed field and its numeric control.
    ''' </summary>
    Public Sub assignsealalphabetatau()
        ' When manual hydration is checked nothing is recomputed, so the numeric controls keep
        ' whatever the user typed.
        If Not chksealmanualhydration.Checked Then
            ' The order matters: the weights step sets sealWc and the fly ash and slag masses, and
            ' getsealscmvalues divides by sealWc, so it must run after this call. sealperls is
            ' read as last set by getseallimestonepercent, which this method does not call.
            getsealmaterialweights()
            sealwtocm = formtoc.frmprecastpanelmixproportions.watertocementitious
            getsealadmixturedosages()
            getsealscmvalues()
            ' Na2O + 0.658 * K2O is passed as the equivalent-alkali argument; C2S, SO3, C3A,
            ' blaine and the mineral-phase fields are shared cement chemistry, not per-mixture
            ' values.
            sealalpha = assignalpha(C2S, SO3, sealhrwr, sealcement, sealwrret, sealaccl, sealperfa, sealfacao, sealperslag, sealperslagalkali, sealperslagcalciumoxide, sealperslagalumina, sealwtocm, Na2O + 0.658 * K2O, sealair, sealpchrwr, sealWc)
            ' Assigning a Double to NumericUpDown.Value converts it to Decimal, and a value
            ' outside the control's Minimum to Maximum range raises ArgumentOutOfRangeException.
            nudsealalphau.Value = sealalpha
            sealbeta = assignbeta(sealhrwr, sealcement, sealwrret, seallrwr, sealmrwr, sealperfa, sealperslag, sealperslagalkali, sealperslagcalciumoxide, sealperslagalumina, blaine, SO3, C2S, sealpchrwr, sealair, sealperls, sealWc)
            nudsealbeta.Value = sealbeta
            sealtau = assigntau(sealhrwr, sealcement, sealwrret, sealaccl, C3A, blaine, sealperslag, sealperslagalkali, sealperslagcalciumoxide, sealperslagalumina, sealperfa, sealfacao, Na2O + 0.658 * K2O, sealmrwr, sealair, sealperls, sealWc)
            nudsealtau.Value = sealtau
            sealactenergy = assignactivationenergy(C3A, sealpersf, sealwrret, sealaccl, sealhrwr, sealpchrwr, sealperslag, sealperslagalkali, sealperslagcalciumoxide, sealperslagalumina, sealperfa, sealfacao, sealcement, sealWc)
            nudsealactenergy.Value = sealactenergy
            sealhu = assignHu(C3S, C2S, C3A, C4AF, SO3, freeCaO, MgO, sealcement, sealWc, alite, belite, aluminate, ferrite, periclase, arcanite, anhydrite, bassanite, gypsum, sealclassccao, sealflyc, sealclassfcao, sealflyf, sealslag)
            nudsealHu.Value = sealhu
            ' The creep and chloride diffusion steps run here too, so a seal recomputation also
            ' refreshes those outputs.
            assignMLLMcreep()
            assignchloridediffusionparam()
            ' Diffusion parameters are only assigned when the chosen shape number is 6 or less.
            If Not (formtoc.frmshape.Choice > 6) Then
                assigndiffusionparameters()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain as assignsealalphabetatau, but it reads frmmixtureproportioninputs and writes the
    ''' unprefixed fields and controls; it is gated by cbomanualhydration instead.
    ''' </summary>
    Public Sub assignalphabetatau()
        If Not cbomanualhydration.Checked Then
            getmaterialweights()
            wtocm = formtoc.frmmixtureproportioninputs.watertocementitious 'Calculating water-tocementitious ratio
            getadmixturedosages()
            getscmvalues()
            ' perls here is the value left by the last getlimestonepercent call, which this chain
            ' does not make.
            alpha = assignalpha(C2S, SO3, hrwr, cement, wrret, accl, perfa, facao, perslag, perslagalkali, perslagcalciumoxide, perslagalumina, wtocm, Na2O + 0.658 * K2O, air, pchrwr, Wc)
            nudalpha.Value = alpha
            beta = assignbeta(hrwr, cement, wrret, lrwr, mrwr, perfa, perslag, perslagalkali, perslagcalciumoxide, perslagalumina, blaine, SO3, C2S, pchrwr, air, perls, Wc)
            nudbeta.Value = beta
            tau = assigntau(hrwr, cement, wrret, accl, C3A, blaine, perslag, perslagalkali, perslagcalciumoxide, perslagalumina, perfa, facao, Na2O + 0.658 * K2O, mrwr, air, perls, Wc)
            nudtau.Value = tau
            actenergy = assignactivationenergy(C3A, persf, wrret, accl, hrwr, pchrwr, perslag, perslagalkali, perslagcalciumoxide, perslagalumina, perfa, facao, cement, Wc)
            nudactivationenergy.Value = actenergy
            hu = assignHu(C3S, C2S, C3A, C4AF, SO3, freeCaO, MgO, cement, Wc, alite, belite, aluminate, ferrite, periclase, arcanite, anhydrite, bassanite, gypsum, classccao, flyc, classfcao, flyf, slag)
            nudHu.Value = hu
            assignMLLMcreep()
            assignchloridediffusionparam()
            If Not (formtoc.frmshape.Choice > 6) Then
                assigndiffusionparameters()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads each binder and water quantity from the precast panel form into seal-prefixed fields
    ''' and sums the binders into sealWc.
    ''' </summary>
    Public Sub getsealmaterialweights()
        sealclassfcao = formtoc.frmprecastpanelmixproportions.classfCaO
        ' The fly ash CaO percentage is zeroed when its class box is unchecked, even if a class
        ' content is entered, so facao later ignores it.
        If Not formtoc.frmprecastpanelmixproportions.cboclassf.Checked Then
            sealclassfcao = 0
        End If
        sealclassccao = formtoc.frmprecastpanelmixproportions.classcCaO
        If Not formtoc.frmprecastpanelmixproportions.cboclassc.Checked Then
            sealclassccao = 0
        End If
        If formtoc.frmprecastpanelmixproportions.classccontent = 0 Then
            sealflyc = 0
        Else
            ' VB And binds tighter than Or, so this is (unittype 1 and newunittype 1) or (unittype
            ' 0 and newunittype 1): values are kept as entered only when newunittype is 1.
            ' Otherwise they are divided by 0.5932764, for example 300 becomes about 505.67.
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                sealflyc = formtoc.frmprecastpanelmixproportions.classccontent
            Else
                sealflyc = formtoc.frmprecastpanelmixproportions.classccontent / 0.5932764
            End If
        End If
        If formtoc.frmprecastpanelmixproportions.classfcontent = 0 Then
            sealflyf = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                sealflyf = formtoc.frmprecastpanelmixproportions.classfcontent
            Else
                sealflyf = formtoc.frmprecastpanelmixproportions.classfcontent / 0.5932764
            End If
        End If
        If formtoc.frmprecastpanelmixproportions.slagcontent = 0 Then
            sealslag = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                sealslag = formtoc.frmprecastpanelmixproportions.slagcontent
                ' Slag chemistry is only refreshed when slag content is nonzero; with zero slag
                ' the old values stay, but perslag becomes 0 and every slag term below is gated on
                ' perslag > 0.
                sealperslagalkali = formtoc.frmprecastpanelmixproportions.slagalkali
                sealperslagcalciumoxide = formtoc.frmprecastpanelmixproportions.slagcalciumoxide
                sealperslagalumina = formtoc.frmprecastpanelmixproportions.slagalumina
            Else
                sealslag = formtoc.frmprecastpanelmixproportions.slagcontent / 0.5932764
                sealperslagalkali = formtoc.frmprecastpanelmixproportions.slagalkali
                sealperslagcalciumoxide = formtoc.frmprecastpanelmixproportions.slagcalciumoxide
                sealperslagalumina = formtoc.frmprecastpanelmixproportions.slagalumina
            End If
        End If
        If formtoc.frmprecastpanelmixproportions.silicafumecontent = 0 Then
            sealsilica = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                sealsilica = formtoc.frmprecastpanelmixproportions.silicafumecontent
            Else
                sealsilica = formtoc.frmprecastpanelmixproportions.silicafumecontent / 0.5932764
            End If
        End If
        If formtoc.frmprecastpanelmixproportions.ultrafinecontent = 0 Then
            sealuffa = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                sealuffa = formtoc.frmprecastpanelmixproportions.ultrafinecontent
            Else
                sealuffa = formtoc.frmprecastpanelmixproportions.ultrafinecontent / 0.5932764
            End If
        End If
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
            sealcement = formtoc.frmprecastpanelmixproportions.cementcontent
        Else
            sealcement = formtoc.frmprecastpanelmixproportions.cementcontent / 0.5932764
        End If
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
            sealwater = formtoc.frmprecastpanelmixproportions.watercontent
        Else
            sealwater = formtoc.frmprecastpanelmixproportions.watercontent / 0.5932764
        End If
        ' sealWc is the total binder mass (cement plus all SCMs) and excludes water; it is the
        ' denominator for every fraction in getsealscmvalues and for cemt / weightcem in the model
        ' functions.
        sealWc = sealslag + sealflyc + sealflyf + sealsilica + sealuffa + sealcement
    End Sub

    ''' <summary>
    ''' Refreshes chloride diffusion parameters from the corrosion form unless its cast-in-place
    ''' manual box is checked; the same box gates both the seal and the main chain.
    ''' </summary>
    Public Sub assignchloridediffusionparam()
        If formtoc.frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked Then
        Else
            formtoc.frmcorrosioninputs.updatediffusionparameters()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors getsealmaterialweights step for step, but reads frmmixtureproportioninputs and
    ''' writes the unprefixed fields, ending with Wc.
    ''' </summary>
    Public Sub getmaterialweights()
        classfcao = formtoc.frmmixtureproportioninputs.classfCaO
        If Not formtoc.frmmixtureproportioninputs.cboclassf.Checked Then
            classfcao = 0
        End If
        classccao = formtoc.frmmixtureproportioninputs.classcCaO
        If Not formtoc.frmmixtureproportioninputs.cboclassc.Checked Then
            classccao = 0
        End If
        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            flyc = 0
        Else
            ' Same unit test as the seal version: kept as entered only when newunittype is 1 and
            ' unittype is 0 or 1, otherwise divided by 0.5932764.
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                flyc = formtoc.frmmixtureproportioninputs.classccontent
            Else
                flyc = formtoc.frmmixtureproportioninputs.classccontent / 0.5932764
            End If
        End If
        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            flyf = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                flyf = formtoc.frmmixtureproportioninputs.classfcontent
            Else
                flyf = formtoc.frmmixtureproportioninputs.classfcontent / 0.5932764
            End If
        End If
        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slag = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                slag = formtoc.frmmixtureproportioninputs.slagcontent
                perslagalkali = formtoc.frmmixtureproportioninputs.slagalkali
                perslagcalciumoxide = formtoc.frmmixtureproportioninputs.slagcalciumoxide
                perslagalumina = formtoc.frmmixtureproportioninputs.slagalumina
            Else
                slag = formtoc.frmmixtureproportioninputs.slagcontent / 0.5932764
                perslagalkali = formtoc.frmmixtureproportioninputs.slagalkali
                perslagcalciumoxide = formtoc.frmmixtureproportioninputs.slagcalciumoxide
                perslagalumina = formtoc.frmmixtureproportioninputs.slagalumina
            End If
        End If
        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silica = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                silica = formtoc.frmmixtureproportioninputs.silicafumecontent
            Else
                silica = formtoc.frmmixtureproportioninputs.silicafumecontent / 0.5932764
            End If
        End If
        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            uffa = 0
        Else
            If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
                uffa = formtoc.frmmixtureproportioninputs.ultrafinecontent
            Else
                uffa = formtoc.frmmixtureproportioninputs.ultrafinecontent / 0.5932764
            End If
        End If
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
            cement = formtoc.frmmixtureproportioninputs.cementcontent
        Else
            cement = formtoc.frmmixtureproportioninputs.cementcontent / 0.5932764
        End If
        If formtoc.frmGeneral.unittype = 1 And formtoc.frmGeneral.newunittype = 1 Or formtoc.frmGeneral.unittype = 0 And formtoc.frmGeneral.newunittype = 1 Then
            water = formtoc.frmmixtureproportioninputs.watercontent
        Else
            water = formtoc.frmmixtureproportioninputs.watercontent / 0.5932764
        End If
        Wc = slag + flyc + flyf + silica + uffa + cement
    End Sub

    Public Sub getchemistryvalues()
    End Sub

    ''' <summary>
    ''' Each admixture is either off (0) or on at a single default dosage from frmGeneral; the
    ''' form's checkboxes choose which are on, not how much.
    ''' </summary>
    Public Sub getsealadmixturedosages()
        If formtoc.frmprecastpanelmixproportions.chkhighrange.Checked Then
            sealhrwr = formtoc.frmGeneral.deffrmmaterialinputshrwrdosage
        Else
            sealhrwr = 0
        End If
        If formtoc.frmprecastpanelmixproportions.chkpchrwr.Checked Then
            sealpchrwr = formtoc.frmGeneral.deffrmmaterialinputspchrwrdosage
        Else
            sealpchrwr = 0
        End If
        If formtoc.frmprecastpanelmixproportions.chkmidrange.Checked Then
            sealmrwr = formtoc.frmGeneral.deffrmmaterialinputsmrwrdosage
        Else
            sealmrwr = 0
        End If
        sealwrret = 0
        ' The retarder dosage only counts when neither high-range nor polycarboxylate water
        ' reducer is checked; with either checked sealwrret stays 0 even if the retarder box is
        ' ticked.
        If formtoc.frmprecastpanelmixproportions.chkretarder.Checked And Not formtoc.frmprecastpanelmixproportions.chkhighrange.Checked And Not formtoc.frmprecastpanelmixproportions.chkpchrwr.Checked Then
            sealwrret = formtoc.frmGeneral.deffrmmaterialinputswrretdosage
        Else
            sealwrret = 0
        End If
        If formtoc.frmprecastpanelmixproportions.chklowrange.Checked Then
            seallrwr = formtoc.frmGeneral.deffrmmaterialinputslrwrdosage
        Else
            seallrwr = 0
        End If
        ' The air dosage applies only above 3; an air content of exactly 3 gives 0.
        If formtoc.frmprecastpanelmixproportions.aircontent > 3 Then
            sealair = formtoc.frmGeneral.deffrmmaterialinputsairdosage
        Else
            sealair = 0
        End If
        If formtoc.frmprecastpanelmixproportions.chkaccelerator.Checked Then
            sealaccl = formtoc.frmGeneral.deffrmmaterialinputsaccldosage
        Else
            sealaccl = 0
        End If
    End Sub

    ''' <summary>
    ''' Same switching as getsealadmixturedosages, reading the checkboxes of
    ''' frmmixtureproportioninputs into the unprefixed dosage fields.
    ''' </summary>
    Public Sub getadmixturedosages()
        If formtoc.frmmixtureproportioninputs.chkhighrange.Checked Then
            hrwr = formtoc.frmGeneral.deffrmmaterialinputshrwrdosage
        Else
            hrwr = 0
        End If
        If formtoc.frmmixtureproportioninputs.chkpchrwr.Checked Then
            pchrwr = formtoc.frmGeneral.deffrmmaterialinputspchrwrdosage
        Else
            pchrwr = 0
        End If
        If formtoc.frmmixtureproportioninputs.chkmidrange.Checked Then
            mrwr = formtoc.frmGeneral.deffrmmaterialinputsmrwrdosage
        Else
            mrwr = 0
        End If
        wrret = 0
        ' As in the seal version, a retarder is ignored whenever a high-range or polycarboxylate
        ' reducer is also checked.
        If formtoc.frmmixtureproportioninputs.chkretarder.Checked And Not formtoc.frmmixtureproportioninputs.chkhighrange.Checked And Not formtoc.frmmixtureproportioninputs.chkpchrwr.Checked Then
            wrret = formtoc.frmGeneral.deffrmmaterialinputswrretdosage
        Else
            wrret = 0
        End If
        If formtoc.frmmixtureproportioninputs.chklowrange.Checked Then
            lrwr = formtoc.frmGeneral.deffrmmaterialinputslrwrdosage
        Else
            lrwr = 0
        End If
        If formtoc.frmmixtureproportioninputs.aircontent > 3 Then
            air = formtoc.frmGeneral.deffrmmaterialinputsairdosage
        Else
            air = 0
        End If
        If formtoc.frmmixtureproportioninputs.chkaccelerator.Checked Then
            accl = formtoc.frmGeneral.deffrmmaterialinputsaccldosage
        Else
            accl = 0
        End If
    End Sub

    ''' <summary>
    ''' Turns the masses from getmaterialweights into binder fractions. Example: flyf 60, flyc 40,
    ''' uffa 0, Wc 400, classfcao 10, classccao 25 gives perfa 100/400 = 0.25 and facao 0.6*0.10 +
    ''' 0.4*0.25 = 0.16.
    ''' </summary>
    Public Sub getscmvalues()
        If flyf + flyc + uffa > 0 Then
            perflyash = flyf + flyc + uffa
            ' perfa is the combined fly ash share of all binder, class F, class C and ultrafine
            ' together.
            perfa = perflyash / Wc
            ' facao is the mass-weighted CaO fraction of the combined fly ash, with ultrafine ash
            ' always counted at a fixed 10.85 percent.
            facao = flyf / perflyash * classfcao / 100 + flyc / perflyash * classccao / 100 + uffa / perflyash * 10.85 / 100
        Else
            perfa = 0
            facao = 0
        End If
        ' The Wc > 0 test keeps slag and silica fume fractions at 0 for a mix with no binder.
        If Wc > 0 Then
            perslag = slag / Wc
            persf = silica / Wc
        Else
            perslag = 0
            persf = 0
        End If
    End Sub

    ''' <summary>
    ''' Same fraction logic as getscmvalues applied to the seal-prefixed masses and sealWc.
    ''' </summary>
    Public Sub getsealscmvalues()
        If sealflyf + sealflyc + sealuffa > 0 Then
            sealperflyash = sealflyf + sealflyc + sealuffa
            sealperfa = sealperflyash / sealWc
            sealfacao = sealflyf / sealperflyash * sealclassfcao / 100 + sealflyc / sealperflyash * sealclassccao / 100 + sealuffa / sealperflyash * 10.85 / 100
        Else
            sealperfa = 0
            sealfacao = 0
        End If
        If sealWc > 0 Then
            sealperslag = sealslag / sealWc
            sealpersf = sealsilica / sealWc
        Else
            sealperslag = 0
            sealpersf = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets perls to the share of total aggregate mass that is limestone, counting coarse aggregate
    ''' and fine aggregate separately. Unlike the binder reads, the unit test here looks only at
    ''' unittype = 1.
    ''' </summary>
    Public Sub getlimestonepercent()
        Dim ca, ls, ff As Double
        If formtoc.frmmixtureproportioninputs.coarseaggregatecontent = 0 Then
            ff = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                ff = formtoc.frmmixtureproportioninputs.coarseaggregatecontent
            Else
                ff = formtoc.frmmixtureproportioninputs.coarseaggregatecontent / 0.5932764
            End If
        End If
        Dim fs As Double
        If formtoc.frmmixtureproportioninputs.fineaggregatecontent = 0 Then
            fs = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                fs = formtoc.frmmixtureproportioninputs.fineaggregatecontent
            Else
                fs = formtoc.frmmixtureproportioninputs.fineaggregatecontent / 0.5932764
            End If
        End If
        ' Only the exact combo text "Limestone" (and "Limestone Sand" below) counts; any other
        ' text contributes 0.
        If cbocoarseaggtype.Text = "Limestone" Then
            ca = ff
        Else
            ca = 0
        End If
        If cbofineaggtype.Text = "Limestone Sand" Then
            ls = fs
        Else
            ls = 0
        End If
        ' Example: 1000 of limestone coarse aggregate and 800 of a non-limestone sand give perls =
        ' 1000 / 1800 ≈ 0.556.
        perls = (ca + ls) / (ff + fs)
    End Sub

    ''' <summary>
    ''' Seal variant: quantities come from the precast panel form, but the aggregate types still
    ''' come from this form's cbocoarseaggtype and cbofineaggtype.
    ''' </summary>
    Public Sub getseallimestonepercent()
        Dim sealca, sealls, ff As Double
        If formtoc.frmprecastpanelmixproportions.coarseaggregatecontent = 0 Then
            ff = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                ff = formtoc.frmprecastpanelmixproportions.coarseaggregatecontent
            Else
                ff = formtoc.frmprecastpanelmixproportions.coarseaggregatecontent / 0.5932764
            End If
        End If
        Dim fs As Double
        If formtoc.frmprecastpanelmixproportions.fineaggregatecontent = 0 Then
            fs = 0
        Else
            If formtoc.frmGeneral.unittype = 1 Then
                fs = formtoc.frmprecastpanelmixproportions.fineaggregatecontent
            Else
                fs = formtoc.frmprecastpanelmixproportions.fineaggregatecontent / 0.5932764
            End If
        End If
        If cbocoarseaggtype.Text = "Limestone" Then
            sealca = ff
        Else
            sealca = 0
        End If
        If cbofineaggtype.Text = "Limestone Sand" Then
            sealls = fs
        Else
            sealls = 0
        End If
        sealperls = (sealca + sealls) / (ff + fs)
    End Sub

#Region "Unused Equations"
    Public Sub assignbeta_version1(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal perfa As _
  Double, ByVal perslag As Double, ByVal CemBlaine As Double, ByVal so3 As Double, ByVal c2s As Double, ByVal pchrwr As Double, ByVal air As Double, ByVal perLS As Double)
        Dim [const], wrmrcoef, wrretcoef, pchrwrcoef, air1coef, air2coef, air3coef, air4coef, air5coef As Double
        ' One coefficient set is used only when fly ash and retarder are both present (their
        ' product is nonzero); otherwise the second set applies.
        If perfa * wrret <> 0 Then
            [const] = 0.6791
            wrmrcoef = -0.0258
            wrretcoef = 0.0145
            pchrwrcoef = 0
            air1coef = -0.2057
            air2coef = -0.9573
            air3coef = -1.066
            air4coef = 0.0045
            air5coef = -0.0721
        Else
            [const] = -0.1091
            wrmrcoef = 0.0139
            wrretcoef = 0.1149
            pchrwrcoef = 0.042
            air1coef = 0.0281
            air2coef = -0.6619
            air3coef = -1.0743
            air4coef = -0.0083
            air5coef = 0
        End If
        ' The exponent uses the class field C3A, since no c3a parameter exists here; the result is
        ' written to beta and to nudbeta directly.
        beta = Math.Round(Math.Exp([const] + wrmrcoef * hrwr + wrretcoef * wrret + pchrwrcoef * pchrwr + air1coef * air + air2coef * perfa + air3coef * perslag + air4coef * c2s + air5coef * C3A), 3) 'clkrel
        If beta > 0 Then
        Else ' Set to zero if negative
            beta = 0
        End If
        nudbeta.Value = beta
    End Sub
    Public Sub assignalpha_version1(ByVal c2s As Double, ByVal so3 As Double, ByVal hrwr As Double, ByVal Cemt As Double, ByVal wrret As Double, ByVal accl As Double, ByVal perfa As Double, ByVal perslag As Double, ByVal wtocm As Double, ByVal equivalkali As Double, ByVal air As Double, ByVal pchrwr As Double)
        Dim [const], wrmrcoef, wrretcoef, pchrwrcoef, air1coef, air2coef, air3coef, air4coef, air5coef As Double
        ' Same two-set choice as assignbeta_version1: fly ash with retarder versus everything
        ' else.
        If perfa * wrret <> 0 Then
            [const] = -0.4921
            wrmrcoef = -0.00925
            wrretcoef = -0.0302
            pchrwrcoef = -0.0189
            air1coef = -0.0198
            air2coef = 0.4704
            air3coef = 0.622
            air4coef = 0.0129
            air5coef = 0.0131
        Else
            [const] = -0.401
            wrmrcoef = -0.00674
            wrretcoef = -0.00171
            pchrwrcoef = -0.0189
            air1coef = 0.0237
            air2coef = 0.2557
            air3coef = 0.6249
            air4coef = 0.00176
            air5coef = 0.0033
        End If
        ' air1coef multiplies the mrwr field, not the air parameter; the result goes straight to
        ' alpha and nudalpha.
        alpha = Math.Round(Math.Exp([const] + wrmrcoef * hrwr + wrretcoef * wrret + pchrwrcoef * pchrwr + air1coef * mrwr + air2coef * perfa + air3coef * perslag + air4coef * so3 + air5coef * c2s), 3) 'clkrel
        If alpha > 0 Then
        Else ' Set to zero if negative
            alpha = 0
        End If
        nudalpha.Value = alpha
    End Sub
    Public Sub assigntau_version1(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal c3a As Double, ByVal cemblaine As Double, ByVal perslag As Double, ByVal perfa As Double, ByVal faCao As Double, ByVal equivalkali As Double, ByVal mrwr As Double, ByVal air As Double, ByVal perls As Double)
        Dim [const], wrmrcoef, acclcoef, perslagcoef, perfaCaocoef, c3acoef As Double
        If perfa * wrret <> 0 Then
            [const] = 2.6661
            wrmrcoef = -0.0184
            acclcoef = -0.00528
            perslagcoef = 2.6163
            perfaCaocoef = 7.9342
            c3acoef = 0
        Else
            [const] = 2.5025
            wrmrcoef = 0.0948
            acclcoef = -0.00528
            perslagcoef = 2.6207
            perfaCaocoef = 8.4684
            c3acoef = -0.00402
        End If
        ' Here c3a enters through its natural logarithm, Math.Log(c3a), scaled by c3acoef.
        tau = Math.Round(Math.Exp([const] + wrmrcoef * wrret + acclcoef * accl + perslagcoef * perslag + perfaCaocoef * perfa * faCao + c3acoef * Math.Log(c3a)), 3) 'clkrel
        If tau > 0 Then
        Else ' Set to zero if negative
            tau = 0
        End If
        nudtau.Value = tau
    End Sub
    Public Sub assignactivationenergy_version1(ByVal c3a As Double, ByVal persf As Double, ByVal wrret As Double, ByVal accl As Double, _
                                               ByVal hrwr As Double, ByVal pchrwr As Double, ByVal perslag As Double, ByVal perfa As Double, _
                                               ByVal faCao As Double)
        Dim [const], persfcoef, wrretcoef, acclcoef, admixcoef, perslagcoef, perfafacoefficient As Double
        [const] = 34944.4
        persfcoef = -13165.8
        wrretcoef = -1737.6
        acclcoef = -166.6
        admixcoef = 163.8
        perslagcoef = 13024
        perfafacoefficient = 30969.9

        ' A linear model: a constant plus weighted silica fume, retarder, accelerator, combined
        ' water reducer (hrwr + pchrwr), slag and fly-ash-CaO terms, rounded to 3 decimals.
        actenergy = Math.Round([const] + persfcoef * persf + wrretcoef * wrret + acclcoef * accl + admixcoef * (hrwr + pchrwr) + perslagcoef * perslag + perfafacoefficient * perfa * faCao, 3) 'clkrel
        If actenergy > 0 Then
        Else
            actenergy = 0
        End If
        nudactivationenergy.Value = actenergy
    End Sub

    Public Sub assignHu_version1()
        'Heat of Hydration of Cement
        Dim c3scoef, c2scoef, c3acoef, c4afcoef, so3coef, caocoef, mgocoef As Double
        c3scoef = 500
        c2scoef = 260
        c3acoef = 866
        c4afcoef = 420
        so3coef = 624
        caocoef = 1186
        mgocoef = 850
        ' Hcem weights each oxide percentage by a fixed factor; for C3S 55, C2S 18, C3A 8, C4AF
        ' 10, SO3 3, free CaO 1, MgO 2 it is about 480.66.
        Hcem = c3scoef * C3S / 100 + c2scoef * C2S / 100 + c3acoef * C3A / 100 + c4afcoef * C4AF / 100 + so3coef * SO3 / 100 + caocoef * freeCaO / 100 + mgocoef * MgO / 100
        'final value is heat in j/kg or  j/m^3
        hu = Math.Round((Hcem * cement / Wc + 461 * slag / Wc + 1800 * classccao / 100 * flyc / Wc + 1800 * classfcao / 100 * flyf / Wc) * 1000, 3) 'clkrel
        If hu > 0 Then
        Else
            hu = 0
        End If
        nudHu.Value = hu
    End Sub
#End Region

    ''' <summary>
    ''' Returns beta from an exponential regression on cement aluminate and admixture dosages.
    ''' Cement chemistry percentages are scaled by cemt / weightcem so they apply to the whole
    ''' binder, and the result is rounded to 3 decimals and floored at 0.
    ''' </summary>
    Public Function assignbeta(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal lrwr As Double, ByVal mrwr As Double, ByVal perfa As Double, ByVal perslag As Double, ByVal slagalkali As Double, ByVal slagcalciumoxide As Double, ByVal slagalumina As Double, ByVal CemBlaine As Double, ByVal so3 As Double, ByVal c2s As Double, ByVal pchrwr As Double, ByVal air As Double, ByVal perLS As Double, ByVal weightcem As Double) As Double
        Dim constant, c3acoef, perslagcoef, wrretcoef, lrwrcoef, mrwrcoef, pchrwrcoef, hrwrcoef, slagcoef, slagaluminacoef, slagalkalicoef, slagcaocoef, slagterm, result As Double
        ' usebogueequations selects the oxide-based coefficients with the class field C3A;
        ' otherwise the phase-based set with aluminate is used.
        If usebogueequations Then
            constant = -0.464
            c3acoef = 3.41
            wrretcoef = 106.6
            lrwrcoef = 33.797
            mrwrcoef = 15.7
            pchrwrcoef = 38.564
            hrwrcoef = 8.973
            slagcoef = 2.967
            slagaluminacoef = 0.081
            slagalkalicoef = -1.819
            slagcaocoef = -0.047
            ' The slag correction is quadratic in the slag fraction and is zero whenever there is
            ' no slag, so stale slag chemistry has no effect.
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' Example of the scaled chemistry term: C3A 8, cemt 300, weightcem 400 gives 3.41 *
            ' 0.08 * 0.75 ≈ 0.2046 in the exponent. The slag term is added after the exponential,
            ' so it can push the result down to or below 0.
            result = Math.Round(Math.Exp(constant + c3acoef * C3A / 100 * cemt / weightcem + wrretcoef * wrret + lrwrcoef * lrwr + mrwrcoef * mrwr + pchrwrcoef * pchrwr + hrwrcoef * hrwr), 3) + slagterm
        Else
            constant = -0.418
            c3acoef = 2.66
            perslagcoef = -0.864
            wrretcoef = 108.23
            lrwrcoef = 32.033
            mrwrcoef = 13.285
            pchrwrcoef = 42.508
            hrwrcoef = 10.954
            slagcoef = 3.031
            slagaluminacoef = 0.022
            slagalkalicoef = -1.94
            slagcaocoef = -1.94
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' This set also puts perslag inside the exponent through perslagcoef.
            result = Math.Round(Math.Exp(constant + c3acoef * aluminate / 100 * cemt / weightcem + perslagcoef * perslag + wrretcoef * wrret + lrwrcoef * lrwr + mrwrcoef * mrwr + pchrwrcoef * pchrwr + hrwrcoef * hrwr), 3)
        End If
        ' Any result at or below 0 becomes 0, so callers never receive a negative beta.
        If result > 0 Then
        Else ' Set to zero if negative
            result = 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns alpha as a water-to-cementitious saturation curve plus an exponential correction for
    ''' ferrite, alkali, fly ash CaO, retarder and polycarboxylate, plus the slag term. The result
    ''' is floored at 0.
    ''' </summary>
    Public Function assignalpha(ByVal c2s As Double, ByVal so3 As Double, ByVal hrwr As Double, ByVal Cemt As Double, ByVal wrret As Double, ByVal accl As Double, ByVal perfa As Double, ByVal faCao As Double, ByVal perslag As Double, ByVal slagalkali As Double, ByVal slagcalciumoxide As Double, ByVal slagalumina As Double, ByVal wtocm As Double, ByVal equivalkali As Double, ByVal air As Double, ByVal pchrwr As Double, ByVal weightcem As Double) As Double
        Dim wcmcoef1, wcmcoef2, constant, c4afcoef, alkalicoef, facaocoef, wrretcoef, pchrwrcoef, slagcoef, slagaluminacoef, slagalkalicoef, slagcaocoef, slagterm, result As Double
        If usebogueequations Then
            wcmcoef1 = 1.031
            wcmcoef2 = 0.194
            constant = -0.089
            c4afcoef = -13.65
            alkalicoef = -282.99
            facaocoef = -9.9
            wrretcoef = -339.363
            pchrwrcoef = -95.387
            slagcoef = -2.108
            slagaluminacoef = 0.015
            slagalkalicoef = -0.534
            slagcaocoef = 0.016
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' The first term rises with w/cm toward 1.031: w/cm 0.4 gives 1.031 * 0.4 / 0.594 ≈
            ' 0.694. facao resolves to the faCao parameter because VB names are case-insensitive.
            result = wcmcoef1 * wtocm / (wcmcoef2 + wtocm) + Math.Round(Math.Exp(constant + c4afcoef * C4AF / 100 * Cemt / weightcem + alkalicoef * equivalkali / 100 * Cemt / weightcem + facaocoef * perfa * facao + wrretcoef * wrret + pchrwrcoef * pchrwr), 3) + slagterm
        Else
            wcmcoef1 = 1.031
            wcmcoef2 = 0.194
            constant = -0.297
            c4afcoef = -9.73
            alkalicoef = -324.79
            facaocoef = -8.9
            wrretcoef = -331.086
            pchrwrcoef = -93.78
            slagcoef = -1.908
            slagaluminacoef = 0.007
            slagalkalicoef = 0.629
            slagcaocoef = 0.015
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' In the phase-based set the alkali term uses arcanite * 0.658 from the class field,
            ' and the equivalkali argument is not read.
            result = wcmcoef1 * wtocm / (wcmcoef2 + wtocm) + Math.Round(Math.Exp(constant + c4afcoef * ferrite / 100 * Cemt / weightcem + alkalicoef * (arcanite * 0.658) / 100 * Cemt / weightcem + facaocoef * perfa * facao + wrretcoef * wrret + pchrwrcoef * pchrwr), 3) + slagterm
        End If
        If result > 0 Then
        Else ' Set to zero if negative
            result = 0
        End If
        ' Returned only; the caller writes it to the field and the control.
        Return result
    End Function

    ''' <summary>
    ''' Returns tau from an exponential in C3S (or alite), Na2O, fly ash CaO, accelerator and
    ''' retarder, plus the slag term added outside the exponential, floored at 0.
    ''' </summary>
    Public Function assigntau(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal accl As Double, ByVal c3a As Double, ByVal cemblaine As Double, ByVal perslag As Double, ByVal slagalkali As Double, ByVal slagcalciumoxide As Double, ByVal slagalumina As Double, ByVal perfa As Double, ByVal faCao As Double, ByVal equivalkali As Double, ByVal mrwr As Double, ByVal air As Double, ByVal perls As Double, ByVal weightcem As Double) As Double
        Dim result, constant, c3scoef, na2ocoef, facaocoef, acclcoef, wrretcoef, slagcoef, slagaluminacoef, slagalkalicoef, slagcaocoef, slagterm As Double
        If usebogueequations Then
            constant = 2.915
            c3scoef = -0.757
            na2ocoef = 98.84
            facaocoef = 4.12
            acclcoef = -11.345
            wrretcoef = 98.072
            slagcoef = -25.403
            slagaluminacoef = -1.989
            slagalkalicoef = -38.918
            slagcaocoef = 2.154
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' C3S and Na2O come from class fields and are scaled by cemt / weightcem, like the
            ' other cement chemistry terms.
            result = Math.Round(Math.Exp(constant + c3scoef * C3S / 100 * cemt / weightcem + na2ocoef * Na2O / 100 * cemt / weightcem + facaocoef * perfa * faCao + acclcoef * accl + wrretcoef * wrret), 3) + slagterm
        Else
            constant = 2.949
            c3scoef = -0.972
            na2ocoef = 152
            facaocoef = 4
            acclcoef = -11.803
            wrretcoef = 95.062
            slagcoef = -35.54
            slagaluminacoef = -0.874
            slagalkalicoef = -56.01
            slagcaocoef = 2.102
            If perslag > 0 Then
                slagterm = perslag * (slagcoef * perslag + slagaluminacoef * slagalumina + slagalkalicoef * slagalkali + slagcaocoef * slagcalciumoxide)
            Else
                slagterm = 0
            End If
            ' The phase-based set swaps C3S for alite; Na2O is used by both sets.
            result = Math.Round(Math.Exp(constant + c3scoef * alite / 100 * cemt / weightcem + na2ocoef * Na2O / 100 * cemt / weightcem + facaocoef * perfa * faCao + acclcoef * accl + wrretcoef * wrret), 3) + slagterm
        End If
        If result > 0 Then
        Else ' Set to zero if negative
            result = 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the apparent activation energy from a linear model with a sulfate-aluminate
    ''' interaction term. Both branches are then floored at 25000, and 25000 also replaces a NaN
    ''' result.
    ''' </summary>
    Public Function assignactivationenergy(ByVal c3a As Double, ByVal persf As Double, ByVal wrret As Double, ByVal accl As Double, ByVal hrwr As Double, ByVal pchrwr As Double, ByVal perslag As Double, ByVal slagalkali As Double, ByVal slagcalciumoxide As Double, ByVal slagalumina As Double, ByVal perfa As Double, ByVal faCao As Double, ByVal cemt As Double, ByVal weightcem As Double) As Double
        Dim result As Double
        If usebogueequations Then
            Dim constant As Double = 41230
            Dim sulfatecoef As Double = 1416000
            Dim alkalicoef As Double = -346850
            Dim blainecoef As Double = -19.8
            Dim facaocoef As Double = 29634
            Dim slagcoef As Double = 16200
            Dim sfcoef As Double = -51600
            Dim wrretcoef As Double = -3087500
            Dim acclcoef As Double = -344657
            ' If cemt and weightcem are both 0, this is 0/0 = NaN and so is the whole result,
            ' which the NaN check below catches.
            Dim cemfraction As Double = cemt / weightcem
            ' The sulfate term is (C3A + C4AF) fraction times SO3 fraction, each multiplied by
            ' cemfraction. Alkali, blaine, SO3 and C4AF are read from class fields, while c3a is
            ' the caller's argument.
            result = Math.Round(constant + sulfatecoef * ((c3a / 100 + C4AF / 100) * cemfraction * SO3 / 100 * cemfraction) + alkalicoef * (Na2O + 0.658 * K2O) / 100 + blainecoef * blaine + facaocoef * (perfa * faCao) + slagcoef * perslag + sfcoef * persf + wrretcoef * wrret + acclcoef * accl, 3)
        Else
            Dim constant As Double = 39138
            Dim sulfatecoef As Double = 1069000
            Dim blainecoef As Double = -12
            Dim facaocoef As Double = 12429
            Dim slagcoef As Double = 12040
            Dim sfcoef As Double = -53280
            Dim wrretcoef As Double = -3016141
            Dim acclcoef As Double = -343309
            ' Here the sulfate phases and the aluminate are each scaled by cemt / weightcem.
            result = Math.Round(constant + sulfatecoef * ((gypsum + bassanite + anhydrite + arcanite) / 100 * cemt / weightcem) * aluminate / 100 * cemt / weightcem + blainecoef * blaine + facaocoef * perfa * faCao + slagcoef * perslag + sfcoef * persf + wrretcoef * wrret + acclcoef * accl, 3)
        End If
        ' Every result below 25000 is raised to 25000.
        If result < 25000 Then
            result = 25000
        End If
        ' This check is needed separately because NaN < 25000 is False, so a NaN passes the floor
        ' test above unchanged.
        If Double.IsNaN(result) Then
            result = 25000
        End If
        Return result
    End Function

End Class
