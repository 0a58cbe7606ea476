' Computes cement hydration parameters (ultimate heat, beta, alpha, tau and activation energy),
' aggregate thermal properties, the concrete expansion coefficient, diffusion values, RCPT and two
' creep times for a concrete mix, and shows the results in numeric controls. The usebogueequations
' flag selects the coefficient set in every hydration and creep formula: one branch reads oxide
' fields such as C3S and C4AF, the other reads phase fields such as alite and ferrite. Selecting
' an aggregate type sets that rock's heat capacity, conductivity and CTE, and the percent controls
' blend those values. calcCTE and calcaggthermalprops then combine the blended aggregate values
' with mixture contents read from the mixture form through formtoc. The manual-entry checkboxes
' unlock the output controls, and unchecking them recomputes values over the user's entries.
Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

#Region "VariableDeclaration"


    ''' <summary>
    ''' Returns the ultimate heat for the values passed in instead of the class fields, but still
    ''' overwrites the shared Hcem field in both branches. It does not touch any control; assignHuV2
    ''' does the same work from fields and shows the result.
    ''' </summary>
    Function assignHu(ByVal tempc3s As Double, ByVal tempc2s As Double, ByVal tempc3a As Double, ByVal tempc4af As Double, ByVal tempso3 As Double, ByVal tempfreecao As Double, ByVal tempmgo As Double, ByVal tempcement As Double, ByVal tempWc As Double, ByVal tempalite As Double, ByVal tempbelite As Double, ByVal tempaluminate As Double, ByVal tempferrite As Double, ByVal temppericlase As Double, ByVal temparcanite As Double, ByVal tempanhydrite As Double, ByVal tempbassanite As Double, ByVal tempgypsum As Double, ByVal tempclasscCao As Double, ByVal tempflyc As Double, ByVal tempclassfCao As Double, ByVal tempflyf As Double, ByVal tempslag As Double) As Double


        ' Both branches weight each component's percentage by a heat coefficient. They then scale
        ' the cement heat by cement/Wc and add slag and fly ash terms, each scaled by its own
        ' content over Wc.
        If usebogueequations = True Then

            ' Example: C3S 55, C2S 18, C3A 7, C4AF 10, SO3 3, free CaO 1 and MgO 2 give 275 + 46.8
            ' + 60.62 + 42 + 18.72 + 11.86 + 17 = 472.
            Hcem = (500 * tempc3s / 100) + (260 * tempc2s / 100) + (866 * tempc3a / 100) + (420 * tempc4af / 100) + (624 * tempso3 / 100) + (1186 * tempfreecao / 100) + (850 * tempmgo / 100)
            Dim HcChanger
            ' With that Hcem of 472, cement 400, slag 100, Wc 500 and no fly ash: (472*0.8 +
            ' 461*0.2)*1000 = 469800. A tempWc of zero with all contents zero gives 0/0, which is
            ' NaN.
            HcChanger = System.Math.Round((Hcem * tempcement / tempWc + 461 * tempslag / tempWc + 1800 * tempclasscCao / 100 * tempflyc / tempWc + 1800 * tempclassfCao / 100 * tempflyf / tempWc) * 1000, 3)
            ' NaN fails this comparison just as zero and negative results do, so each of those
            ' cases is returned as 0.
            If HcChanger > 0 Then
                'ready to continue
            Else
                HcChanger = 0
            End If
            assignHu = HcChanger
        Else
            'using Taylor's equations

            Hcem = ((500 * tempalite) + (260 * tempbelite) + (866 * tempaluminate) + (420 * tempferrite) + (624 * (temparcanite * 0.4595 + tempanhydrite * 0.5881 + tempbassanite * 0.5516 + tempgypsum * 0.465)) + (850 * temppericlase)) / 100
            ' In this branch the four sulfate phase percentages are each scaled by their own
            ' factor and summed before being weighted by 624, and periclase replaces MgO. There is
            ' no free CaO term. The scaling and clamping after that match the other branch.
            Dim hcchanger As Object = System.Math.Round(((Hcem * tempcement / tempWc) + (461 * tempslag / tempWc) + (1800 * tempclasscCao / 100 * tempflyc / tempWc) + (1800 * tempclassfCao / 100 * tempflyf / tempWc)) * 1000, 3)
            If hcchanger > 0 Then
                'ready to continue
            Else
                hcchanger = 0
            End If
            assignHu = hcchanger
        End If
     
    End Function

    'where Wc = cementitious content, lbs/yd3 and cement = cement content, lbs
    Sub assignbetaV2(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal perfa As Double, ByVal perslag As Double, ByVal CemBlaine As Double, ByVal so3 As Double, ByVal c2s As Double, ByVal pchrwr As Double, ByVal air As Double, ByVal perLS As Double)

        ' Sets the beta field to e raised to a linear sum. C3A or aluminate is scaled to the
        ' cement share of the binder, and admixture and slag terms are added. lrwr and mrwr come
        ' from class-level values, not from the parameter list. A zero Wc with zero cement makes
        ' the sum NaN, which the later check turns into 0.
        Dim constant, variablec3a, variableperslag, variablewr, variablelrwr, variablemrwr, pcdr, sd As Double

        ' The two branches share the formula shape and differ only in coefficients and in reading
        ' C3A versus aluminate.
        If usebogueequations = True Then
            constant = -0.464
            variablec3a = 3.41
            variableperslag = -0.846
            variablewr = 106.6
            variablelrwr = 33.797
            variablemrwr = 15.7
            pcdr = 38.564
            sd = 8.973
            ' Example with C3A 7, cement equal to Wc and every admixture and slag term zero:
            ' exp(-0.464 + 3.41*0.07) = exp(-0.2253) = 0.798 after rounding to three places.
            beta = System.Math.Round(Math.Exp(constant + variablec3a * C3A / 100 * cement / Wc + variableperslag * perslag + variablewr * wrret + variablelrwr * lrwr + variablemrwr * mrwr + pcdr * pchrwr + sd * hrwr), 3)
        Else

            constant = -0.418
            variablec3a = 2.66
            variableperslag = -0.864
            variablewr = 108.23
            variablelrwr = 32.033
            variablemrwr = 13.285
            pcdr = 42.508
            sd = 10.954
            beta = System.Math.Round(Math.Exp(constant + variablec3a * aluminate / 100 * cement / Wc + variableperslag * perslag + variablewr * wrret + variablelrwr * lrwr + variablemrwr * mrwr + pcdr * pchrwr + sd * hrwr), 3)

        End If
        ' Exp is never negative, so this only catches NaN, or results that round down to 0.
        If beta > 0 Then
            'ready to continue
        Else
            beta = 0
        End If
        ' The value must lie within nudbeta's Minimum and Maximum, or the assignment throws, and
        ' nothing here catches that.
        nudbeta.Value = beta
    End Sub

    'where Wc = cementitious content, lbs/yd3; cement = cement content, lbs; fa = fly ash content, lbs; slag = slag content, lbs; fume = silica fume content, lbs; perfa = percent flyash in cementitious materials; 
    Sub assignalphaV2(ByVal c2s As Double, ByVal so3 As Double, ByVal hrwr As Double, ByVal Cemt As Double, ByVal wrret As Double, ByVal accl As Double, ByVal perfa As Double, ByVal perslag As Double, ByVal wtocm As Double, ByVal equivalkali As Double, ByVal air As Double, ByVal pchrwr As Double)
        ' Alpha is a saturating function of wtocm plus a rounded exponential correction. The local
        ' lrwr shadows the class-level lrwr and holds the coefficient applied to pchrwr. facao,
        ' C4AF and the alkali fields are read from class-level values.
        Dim constant, variableFA, variableNa2O, variableperfa, facaochangevariable, variablewr, acaccl, lrwr As Double

        If usebogueequations = True Then
            constant = 1.031
            variableFA = 0.194
            variableNa2O = -0.089
            variableperfa = -13.65
            facaochangevariable = -282.99
            variablewr = -9.9
            acaccl = -339.363
            lrwr = -95.387

            ' Only the exponential term is rounded. Example: wtocm 0.45 gives 1.031*0.45/0.644 =
            ' 0.7204. With C4AF 10, equivalkali 0.5, cement equal to Wc and no other terms,
            ' exp(-0.089 - 1.365 - 1.41495) rounds to 0.057, so alpha is about 0.777. A wtocm of
            ' -0.194 would divide by zero.
            alpha = constant * wtocm / (variableFA + wtocm) + System.Math.Round(Math.Exp(variableNa2O + variableperfa * C4AF / 100 * cement / Wc + facaochangevariable * equivalkali / 100 * cement / Wc + variablewr * perfa * facao + acaccl * wrret + lrwr * pchrwr), 3)
        Else

            constant = 1.031
            variableFA = 0.194
            variableNa2O = -0.297
            variableperfa = -9.73
            facaochangevariable = -324.79
            variablewr = -8.9
            acaccl = -331.086
            lrwr = -93.78
            ' The alkali term here uses arcanite times 0.658 in place of the equivalkali
            ' parameter, and ferrite replaces C4AF.
            alpha = constant * wtocm / (variableFA + wtocm) + System.Math.Round(Math.Exp(variableNa2O + variableperfa * ferrite / 100 * cement / Wc + facaochangevariable * (arcanite * 0.658) / 100 * cement / Wc + variablewr * perfa * facao + acaccl * wrret + lrwr * pchrwr), 3)
        End If


        ' Besides negatives, this turns a NaN alpha, for example from a zero Wc, into 0 before the
        ' control is set.
        If alpha > 0 Then
            'ready to continue
        Else
            alpha = 0
        End If
        ' Setting the control throws if alpha falls outside nudalpha's range; the method does not
        ' clamp to that range.
        nudalpha.Value = alpha
    End Sub

    'where c3a = % C3A; cemt = cement content, lbs; wrret = water reducer and/or retarder content, lbs; fa = high calcium fly ash content, lbs; cemBlaine =cement Blaine fineness, m2/kg; slag = slag content, lbs; fume = silica fume content, lbs; accl = calcium or other accelerator content, lbs; kAlkgal = solvent alkalinity, N/A; facao = fly ash CaO content, N/A; equivalkali = equivalent alkali content in portland cement, N/A;
    'changed 4-24-19
    Sub assigntauV2(ByVal hrwr As Double, ByVal cemt As Double, ByVal wrret As Double, ByVal c3a As Double, ByVal cemblaine As Double, ByVal perslag As Double, ByVal perfa As Double, ByVal faCao As Double, ByVal equivalkali As Double, ByVal mrwr As Double, ByVal air As Double, ByVal perls As Double)

        ' Tau is e raised to a sum of a C3S or alite term, an alkali term, slag and fly ash terms,
        ' the accelerator field accl and wrret. Several declared coefficients are not used in
        ' either branch.
        Dim constant, variablec3s, variablena2o, variableperslag, variablefa, fac2, accacce, variablesignals, variablewr As Double

        If usebogueequations = True Then
            constant = 2.915
            variablec3s = -0.757
            variablena2o = 98.84
            variableperslag = 1.44
            variablefa = 4.12
            fac2 = -11.345
            accacce = 98.072

            ' Na2O and C3S are class-level values scaled to the cement share of the binder. For
            ' example, C3S 55 with cement equal to Wc contributes -0.757*0.55 = -0.416.
            tau = System.Math.Round(Math.Exp(constant + variablec3s * C3S / 100 * cement / Wc + variablena2o * Na2O / 100 * cement / Wc + variableperslag * perslag + variablefa * perfa * faCao + fac2 * accl + accacce * wrret), 3)

        Else

            constant = 2.949
            variablec3s = -0.972
            variablena2o = 152
            variableperslag = 1.75
            variablefa = 4
            fac2 = -11.803
            accacce = 95.062
            ' The alkali coefficient is multiplied by 0, so in this branch tau does not depend on
            ' alkali content at all.
            tau = System.Math.Round(Math.Exp(constant + variablec3s * alite / 100 * cement / Wc + variablena2o * 0 / 100 * cement / Wc + variableperslag * perslag + variablefa * perfa * faCao + fac2 * accl + accacce * wrret), 3)

        End If

        ' Only NaN or a result that rounds to 0 can reach the else branch, because an exponential
        ' is positive.
        If tau > 0 Then
            'ready to continue
        Else
            tau = 0
        End If
        ' As with beta and alpha, the value must fit nudtau's range or the assignment throws.
        nudtau.Value = tau
    End Sub

    ''' <summary>
    ''' Produces the activation energy from sulfate and aluminate terms, alkali, Blaine fineness,
    ''' fly ash, slag and admixture terms. The result has a floor of 25000. The c3a parameter
    ''' overrides any class-level C3A here, while SO3, C4AF, blaine, na2o and k2o come from
    ''' class-level values.
    ''' </summary>
    Sub assignactivationenergyV2(ByVal c3a As Double, ByVal persf As Double, ByVal wrret As Double, ByVal accl As Double, ByVal hrwr As Double, ByVal pchrwr As Double, ByVal perslag As Double, ByVal perfa As Double, ByVal faCao As Double)
        Dim pcdr, variablena2ok2oea, variableperslag, variablefa, variableblaine, variablelrwr, variablesilicafume, constant, variablec3a, variablec3afso32, variablec3asd, variableso3asd, variablepcdr, variablehrwr, variablemrwr, variablewr, accacce, c3asf, cementratio As Double
        Dim equivalkali As Double

        ' The hrwr coefficient is applied to persf, and the pcdr coefficient to wrret; hrwr and
        ' pchrwr themselves are not used.
        If usebogueequations = True Then
            constant = 41230
            variablec3a = 1416000
            variablec3afso32 = -346850
            variableblaine = -19.8
            variablefa = 29634
            variableperslag = 16200
            variablehrwr = -51600
            pcdr = -3.0875 * 1000000.0
            accacce = -344657
            ' The equivalent alkali is computed locally from the oxide fields and is not taken as
            ' a parameter.
            equivalkali = na2o + 0.658 * k2o
            cementratio = cement / Wc
            ' Example: C3A 7, C4AF 10, SO3 3, cement equal to Wc, alkali 0.5, Blaine 380 and
            ' nothing else gives 41230 + 1416000*0.0051 - 346850*0.005 - 19.8*380 = 39193.35.
            actenergy = System.Math.Round(constant + variablec3a * ((c3a / 100 + C4AF / 100) * cementratio * SO3 / 100 * cementratio) + variablec3afso32 * equivalkali / 100 + variableblaine * blaine + variablefa * (perfa * faCao) + variableperslag * perslag + variablehrwr * persf + pcdr * wrret + accacce * accl, 3)
        Else
            'slightly different constants
            constant = 39138
            variablec3a = 1069000
            variableblaine = -12
            variablefa = 12429
            variableperslag = 12040
            variablehrwr = -53280
            pcdr = -3016141.0
            accacce = -343309
            ' The sum of the four sulfate phases times the cement share is multiplied by aluminate
            ' times the cement share. There is no alkali term in this branch.
            actenergy = System.Math.Round(constant + variablec3a * ((gypsum + bassanite + anhydrite + arcanite) / 100 * cement / Wc) * aluminate / 100 * cement / Wc + variableblaine * blaine + variablefa * perfa * faCao + variableperslag * perslag + variablehrwr * persf + pcdr * wrret + accacce * accl, 3)
        End If

        ' This floor runs before the NaN check because a NaN comparison is false, so NaN passes
        ' this test untouched and the check below is still needed.
        If actenergy < 25000 Then
            actenergy = 25000
        Else
        End If

        If Double.IsNaN(actenergy) = True Then 'there can be no NaNs in the output data or an error message will be encountered; 
            actenergy = 25000
        Else
        End If

        ' actenergy is never below 25000 or NaN here, but it can still exceed the control's
        ' Maximum.
        nudactivationenergy.Value = actenergy
    End Sub

    ''' <summary>
    ''' Does the same calculation as assignHu, but reads cement, slag and fly ash from class-level
    ''' values and stores the result in hu and nudHu. It overwrites Hcem just as assignHu does.
    ''' </summary>
    Sub assignHuV2()
        If usebogueequations = True Then
            Hcem = (500 * C3S / 100) + (260 * C2S / 100) + (866 * C3A / 100) + (420 * C4AF / 100) + (624 * SO3 / 100) + (1186 * freeCaO / 100) + (850 * MgO / 100)
            ' Wc is the divisor for every term, so the slag and fly ash shares are relative to the
            ' same total as cement.
            hu = System.Math.Round((Hcem * cement / Wc + 461 * slag / Wc + 1800 * classccao / 100 * flyc / Wc + 1800 * classfcao / 100 * flyf / Wc) * 1000, 3)
            If hu > 0 Then
                'ready to continue
            Else
                hu = 0
            End If
            ' Setting nudHu throws if hu is outside the control's range. A NaN hu was already
            ' turned into 0 above.
            nudHu.Value = hu
        Else
            'using Taylor's equations
            Hcem = ((500 * alite) + (260 * belite) + (866 * aluminate) + (420 * ferrite) + (624 * (arcanite * 0.4595 + anhydrite * 0.5881 + bassanite * 0.5516 + gypsum * 0.465)) + (850 * periclase)) / 100
            hu = System.Math.Round(((Hcem * cement / Wc) + (461 * slag / Wc) + (1800 * classccao / 100 * flyc / Wc) + (1800 * classfcao / 100 * flyf / Wc)) * 1000, 3)
            If hu > 0 Then
                'ready to continue
            Else
                hu = 0
            End If
            nudHu.Value = hu
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Each recognized rock sets the heat capacity, conductivity and CTE for the first coarse slot.
    ''' Text that matches no case leaves the previous values in place, but the blend is still
    ''' recomputed.
    ''' </summary>
    Private Sub cbocoarseaggregatetype_TextChanged(sender As Object, e As EventArgs) Handles cbocoarseaggtype.TextChanged
        ' The second and third coarse handlers and the fine handlers use the same per-rock
        ' numbers, so the same rock gives identical properties in either role.
        Select Case cbocoarseaggtype.Text
            Case "Limestone"
                cpcoarse1 = 910
                kcoarse1 = 2.5
                CTEcoarse1 = 3.5
            Case "Siliceous River Gravel"
                cpcoarse1 = 770
                kcoarse1 = 3.0
                CTEcoarse1 = 11.0
            Case "Granite"
                cpcoarse1 = 780
                kcoarse1 = 2.6
                CTEcoarse1 = 7.5
            Case "Dolomite"
                cpcoarse1 = 910
                kcoarse1 = 3.3
                CTEcoarse1 = 7.0
        End Select
        ' Recomputes the blended coarse values, the concrete CTE and the aggregate thermal
        ' properties from the new slot values.
        calcpercentcoarseagg()

    End Sub

    Private Sub cbosecondcoarseagg_TextChanged(sender As Object, e As EventArgs) Handles cbosecondcoarseagg.TextChanged
        Select Case cbosecondcoarseagg.Text
            Case "Limestone"
                cpcoarse2 = 910
                kcoarse2 = 2.5
                CTEcoarse2 = 3.5
            Case "Siliceous River Gravel"
                cpcoarse2 = 770
                kcoarse2 = 3.0
                CTEcoarse2 = 11.0
            Case "Granite"
                cpcoarse2 = 780
                kcoarse2 = 2.6
                CTEcoarse2 = 7.5
            Case "Dolomite"
                cpcoarse2 = 910
                kcoarse2 = 3.3
                CTEcoarse2 = 7.0
        End Select
        calcpercentcoarseagg()

    End Sub

    Private Sub cbothirdcoarseagg_TextChanged(sender As Object, e As EventArgs) Handles cbothirdcoarseagg.TextChanged
        Select Case cbothirdcoarseagg.Text
            Case "Limestone"
                cpcoarse3 = 910
                kcoarse3 = 2.5
                CTEcoarse3 = 3.5
            Case "Siliceous River Gravel"
                cpcoarse3 = 770
                kcoarse3 = 3.0
                CTEcoarse3 = 11.0
            Case "Granite"
                cpcoarse3 = 780
                kcoarse3 = 2.6
                CTEcoarse3 = 7.5
            Case "Dolomite"
                cpcoarse3 = 910
                kcoarse3 = 3.3
                CTEcoarse3 = 7.0
        End Select
        calcpercentcoarseagg()

    End Sub


    ''' <summary>
    ''' The fine table matches the coarse table rock for rock. Changing a type recomputes the fine
    ''' blend, the CTE and the thermal properties.
    ''' </summary>
    Private Sub cbofineaggtype_TextChanged(sender As Object, e As EventArgs) Handles cbofineaggtype.TextChanged
        Select Case cbofineaggtype.Text
            Case "Siliceous River Sand"
                cpfine1 = 770
                kfine1 = 3.0
                CTEfine1 = 11.0
            Case "Limestone Sand"
                cpfine1 = 910
                kfine1 = 2.5
                CTEfine1 = 3.5
            Case "Granite Sand"
                cpfine1 = 780
                kfine1 = 2.6
                CTEfine1 = 7.5
            Case "Dolomitic Sand"
                cpfine1 = 910
                kfine1 = 3.3
                CTEfine1 = 7.0
        End Select
        calcpercentfineagg()

    End Sub

    Private Sub cbosecondfineagg_TextChanged(sender As Object, e As EventArgs) Handles cbosecondfineagg.TextChanged
        Select Case cbosecondfineagg.Text
            Case "Siliceous River Sand"
                cpfine2 = 770
                kfine2 = 3.0
                CTEfine2 = 11.0
            Case "Limestone Sand"
                cpfine2 = 910
                kfine2 = 2.5
                CTEfine2 = 3.5
            Case "Granite Sand"
                cpfine2 = 780
                kfine2 = 2.6
                CTEfine2 = 7.5
            Case "Dolomitic Sand"
                cpfine2 = 910
                kfine2 = 3.3
                CTEfine2 = 7.0
        End Select
        calcpercentfineagg()

    End Sub

    ''' <summary>
    ''' Checking only unlocks the five hydration controls, so their current values stay until the
    ''' user edits them.
    ''' </summary>
    Private Sub cbomanualhydration_CheckedChanged(sender As Object, e As EventArgs) Handles cbomanualhydration.CheckedChanged
        If cbomanualhydration.Checked = True Then
            nudalpha.Enabled = True
            nudactivationenergy.Enabled = True
            nudtau.Enabled = True
            nudbeta.Enabled = True
            nudHu.Enabled = True
        Else
            nudalpha.Enabled = False
            nudactivationenergy.Enabled = False
            nudtau.Enabled = False
            nudbeta.Enabled = False
            nudHu.Enabled = False
            ' Unchecking locks the controls and calls assignalphabetatau, so manual entries do not
            ' persist once the box is cleared.
            assignalphabetatau()
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the cement handler but for the five seal controls, and calls
    ''' assignsealalphabetatau when the box is cleared.
    ''' </summary>
    Private Sub chkslagmanualhydration_CheckedChanged(sender As Object, e As EventArgs) Handles chksealmanualhydration.CheckedChanged
        If chksealmanualhydration.Checked = True Then
            nudsealactenergy.Enabled = True
            nudsealalphau.Enabled = True
            nudsealtau.Enabled = True
            nudsealbeta.Enabled = True
            nudsealHu.Enabled = True
        Else
            nudsealactenergy.Enabled = False
            nudsealalphau.Enabled = False
            nudsealtau.Enabled = False
            nudsealbeta.Enabled = False
            nudsealHu.Enabled = False
            assignsealalphabetatau()
        End If
    End Sub
    ''' <summary>
    ''' The Text is compared with integers, so only 1, 2 or 3 take effect; any other text changes
    ''' nothing.
    ''' </summary>
    Private Sub cbonumcoarseagg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbonumcoarseagg.SelectedIndexChanged
        Select Case cbonumcoarseagg.Text
            Case 1
                lblsecondcoarseagg.Visible = False
                cbosecondcoarseagg.Visible = False
                lblthirdcoarseagg.Visible = False
                cbothirdcoarseagg.Visible = False
                nudfirstcoarsepercent.Visible = False
                lblpercentcoarse.Visible = False
                nudsecondcoarsepercent.Visible = False
                ' Zeroing a hidden share fires its ValueChanged handler, which recomputes the
                ' blend so the first aggregate takes up the freed percent. For example, a second
                ' share of 40 reset to 0 leaves the first at 100.
                nudsecondcoarsepercent.Value = 0
                nudthirdcoarsepercent.Visible = False
                nudthirdcoarsepercent.Value = 0
            Case 2
                lblsecondcoarseagg.Visible = True
                cbosecondcoarseagg.Visible = True
                lblthirdcoarseagg.Visible = False
                cbothirdcoarseagg.Visible = False
                nudfirstcoarsepercent.Visible = True
                lblpercentcoarse.Visible = True
                nudsecondcoarsepercent.Visible = True
                nudthirdcoarsepercent.Visible = False
                nudthirdcoarsepercent.Value = 0
            Case 3
                lblsecondcoarseagg.Visible = True
                cbosecondcoarseagg.Visible = True
                lblthirdcoarseagg.Visible = True
                cbothirdcoarseagg.Visible = True
                nudfirstcoarsepercent.Visible = True
                lblpercentcoarse.Visible = True
                nudsecondcoarsepercent.Visible = True
                ' Choosing 3 shows every control but resets no values, so shares entered earlier
                ' are kept.
                nudthirdcoarsepercent.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' With one fine aggregate the second share is zeroed, and its handler sets the first to 100.
    ''' </summary>
    Private Sub cbonumfineagg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbonumfineagg.SelectedIndexChanged
        Select Case cbonumfineagg.Text
            Case 1
                lblsecondfineagg.Visible = False
                cbosecondfineagg.Visible = False
                lblpercentfineagg.Visible = False
                nudfirstfinepercent.Visible = False
                nudsecondfinepercent.Visible = False
                nudsecondfinepercent.Value = 0
            Case 2
                lblsecondfineagg.Visible = True
                cbosecondfineagg.Visible = True
                lblpercentfineagg.Visible = True
                nudfirstfinepercent.Visible = True
                nudsecondfinepercent.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' The first share is whatever the other two leave. It is held at the first control's Minimum
    ''' when second plus third leave less than that. Example: second 30 gravel and
    ''' third 20 granite leave 50 limestone, and cp = 910*0.5 + 770*0.3 + 780*0.2 = 842.
    ''' </summary>
    Sub calcpercentcoarseagg()

        'Subtract those given percents from 100 and that answer is the first coarse aggregate percent
        nudfirstcoarsepercent.Value = Math.Max(nudfirstcoarsepercent.Minimum, 100 - nudsecondcoarsepercent.Value - nudthirdcoarsepercent.Value)
        'then add each aggregate's property multiplied by its percent of use in the total coarse aggregate together to get the mixed coarse aggregate properties 
        cpcoarse = cpcoarse1 * nudfirstcoarsepercent.Value / 100 + cpcoarse2 * nudsecondcoarsepercent.Value / 100 + cpcoarse3 * nudthirdcoarsepercent.Value / 100
        kcoarse = kcoarse1 * nudfirstcoarsepercent.Value / 100 + kcoarse2 * nudsecondcoarsepercent.Value / 100 + kcoarse3 * nudthirdcoarsepercent.Value / 100
        CTEcoarse = CTEcoarse1 * nudfirstcoarsepercent.Value / 100 + CTEcoarse2 * nudsecondcoarsepercent.Value / 100 + CTEcoarse3 * nudthirdcoarsepercent.Value / 100


        ' Both calls read the blended coarse and fine fields just assigned, so they must come
        ' after the three sums above.
        calcCTE()
        calcaggthermalprops()

    End Sub

    ''' <summary>
    ''' Gives the first fine share whatever the second leaves. Unlike the coarse version it applies
    ''' no Minimum clamp, so a second share over 100 makes a result outside the first control's
    ''' range. Example: 30 limestone sand leaves 70 river sand, so cp = 770*0.7 + 910*0.3 = 812.
    ''' </summary>
    Sub calcpercentfineagg()

        'Subtract the given percent from 100 and that answer is the first fine aggregate percent
        nudfirstfinepercent.Value = 100 - nudsecondfinepercent.Value
        'then add each aggregate's property multiplied by its percent of use in the total fine aggregate together to get the mixed fine aggregate properties 
        cpfine = cpfine1 * nudfirstfinepercent.Value / 100 + cpfine2 * nudsecondfinepercent.Value / 100
        kfine = kfine1 * nudfirstfinepercent.Value / 100 + kfine2 * nudsecondfinepercent.Value / 100
        CTEfine = CTEfine1 * nudfirstfinepercent.Value / 100 + CTEfine2 * nudsecondfinepercent.Value / 100


        calcCTE()
        calcaggthermalprops()

    End Sub

    ''' <summary>
    ''' Mixes the coarse and fine blends in proportion to their mass per unit volume, giving the
    ''' aggregate heat capacity Ca and the conductivity concretek. It then shows both values in
    ''' their controls using the current unit type.
    ''' </summary>
    Sub calcaggthermalprops()
        'in lb/yd3
        Dim gen As New generalcalcs
        Dim agglbyd3 As Double = gen.getweigthtpervolume(formtoc.frmmixtureproportioninputs.cementcontent, formtoc.frmGeneral.unittype)
        Dim coarseagglbyd3 As Double = gen.getweigthtpervolume(formtoc.frmmixtureproportioninputs.coarseaggregatecontent, formtoc.frmGeneral.unittype)
        Dim fineagglbyd3 As Double = gen.getweigthtpervolume(formtoc.frmmixtureproportioninputs.fineaggregatecontent, formtoc.frmGeneral.unittype)
        ' When both aggregate contents are zero this total is zero, and Ca and concretek become
        ' NaN. NaN fails every range test below, so the controls keep their old values.
        Dim tagglbyd3 As Double = coarseagglbyd3 + fineagglbyd3

        ' Example: 1800 coarse with cp 910 and 1200 fine with cp 770 give 910*0.6 + 770*0.4 = 854.
        Ca = coarseagglbyd3 * formtoc.frmmaterialinputs.cpcoarse / tagglbyd3 + fineagglbyd3 * formtoc.frmmaterialinputs.cpfine / tagglbyd3
        concretek = coarseagglbyd3 * formtoc.frmmaterialinputs.kcoarse / tagglbyd3 + fineagglbyd3 * formtoc.frmmaterialinputs.kfine / tagglbyd3


        Dim BtperlbphrperdegFtoJperkggpercdkginputconversion, BtuperhrftFoJpersmkgpercconversion As Double

        ' For unit type 1 the computed values are multiplied by these factors before being shown;
        ' in the other branch both factors are 1.
        If formtoc.frmGeneral.unittype = 1 Then

            BtuperhrftFoJpersmkgpercconversion = 0.5781759824
            BtperlbphrperdegFtoJperkggpercdkginputconversion = 0.0002388458966
            ' This branch sets the Minimums before the value checks and the Maximums after, so
            ' each check compares against the Maximum left from the previous call.
            nudaggregateCp.Minimum = 400 * BtperlbphrperdegFtoJperkggpercdkginputconversion
            nudconcretek.Minimum = 0.001 * BtuperhrftFoJpersmkgpercconversion
            ' A value is written only if it lies strictly between the bounds in force at that
            ' moment; otherwise the control keeps its previous value.
            If (concretek * BtuperhrftFoJpersmkgpercconversion < nudconcretek.Maximum And concretek * BtuperhrftFoJpersmkgpercconversion > nudconcretek.Minimum) Then nudconcretek.Value = concretek * BtuperhrftFoJpersmkgpercconversion
            If (Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion < nudaggregateCp.Maximum And Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion > nudaggregateCp.Minimum) Then nudaggregateCp.Value = Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion

            ' Changing a bound afterwards pulls a current value that falls outside it onto the new
            ' bound, as NumericUpDown does.
            nudaggregateCp.Maximum = 1300 * BtperlbphrperdegFtoJperkggpercdkginputconversion
            nudconcretek.Maximum = 5.0 * BtuperhrftFoJpersmkgpercconversion

        Else
            BtuperhrftFoJpersmkgpercconversion = 1.0
            BtperlbphrperdegFtoJperkggpercdkginputconversion = 1.0
            ' This branch sets the Maximums first and the Minimums after the checks, the reverse
            ' of the order above.
            nudaggregateCp.Maximum = 1300 * BtperlbphrperdegFtoJperkggpercdkginputconversion
            nudconcretek.Maximum = 5.0 * BtuperhrftFoJpersmkgpercconversion

            If (concretek * BtuperhrftFoJpersmkgpercconversion < nudconcretek.Maximum And concretek * BtuperhrftFoJpersmkgpercconversion > nudconcretek.Minimum) Then nudconcretek.Value = concretek * BtuperhrftFoJpersmkgpercconversion
            If (Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion < nudaggregateCp.Maximum And Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion > nudaggregateCp.Minimum) Then nudaggregateCp.Value = Ca * BtperlbphrperdegFtoJperkggpercdkginputconversion
            nudaggregateCp.Minimum = 400 * BtperlbphrperdegFtoJperkggpercdkginputconversion
            nudconcretek.Minimum = 0.001 * BtuperhrftFoJpersmkgpercconversion
        End If

    End Sub

    ''' <summary>
    ''' Each share control recomputes the blend. Setting nudfirstcoarsepercent inside
    ''' calcpercentcoarseagg has no handler here, so the update does not loop.
    ''' </summary>
    Private Sub nudsecondcoarsepercent_ValueChanged(sender As Object, e As EventArgs) Handles nudsecondcoarsepercent.ValueChanged
        calcpercentcoarseagg()

    End Sub

    Private Sub nudthirdcoarsepercent_ValueChanged(sender As Object, e As EventArgs) Handles nudthirdcoarsepercent.ValueChanged
        calcpercentcoarseagg()
    End Sub

    Private Sub nudsecondfinepercent_ValueChanged(sender As Object, e As EventArgs) Handles nudsecondfinepercent.ValueChanged
        calcpercentfineagg()
    End Sub
    ''' <summary>
    ''' Turns each mix content into a volume by dividing by a fixed value per material. It then
    ''' averages the CTE by volume, with the paste at 10.8 and the aggregates at their blended CTEs,
    ''' and shows the result.
    ''' </summary>
    Sub calcCTE()

        Dim fweight As Double

        Dim mweight As Double
        Dim coweight As Double
        Dim glweight As Double
        Dim cpcartweight As Double
        Dim ccweight As Double
        Dim icweight As Double
        Dim scweight As Double
        Dim calcweight As Double
        Dim paststweight As Double
        Dim ascweight As Double
        Dim acteclte As Double

        If formtoc.frmGeneral.unittype = 1 Then
            ' Example for unit type 1: water 300 gives 4.808, cement 600 gives 3.061, coarse 1800
            ' gives 10.885 and fine 1200 gives 7.257.
            fweight = formtoc.frmmixtureproportioninputs.watercontent / 62.4
            mweight = formtoc.frmmixtureproportioninputs.cementcontent / 196.02960000000002
            coweight = formtoc.frmmixtureproportioninputs.classfcontent / 149.76
            glweight = formtoc.frmmixtureproportioninputs.classccontent / 168.48000000000002
            cpcartweight = formtoc.frmmixtureproportioninputs.slagcontent / 179.088
            ccweight = formtoc.frmmixtureproportioninputs.ultrafinecontent / 160.368
            icweight = formtoc.frmmixtureproportioninputs.silicafumecontent / 137.28
            scweight = formtoc.frmmixtureproportioninputs.coarseaggregatecontent / 165.35999999999999
            calcweight = formtoc.frmmixtureproportioninputs.fineaggregatecontent / 165.35999999999999
            ' The paste volume sums water and every binder, so every binder shares the paste CTE
            ' of 10.8.
            paststweight = fweight + mweight + coweight + glweight + cpcartweight + ccweight + icweight
            ascweight = 27 - paststweight - scweight - calcweight
            ' Continuing the example, the paste volume is 7.869 and the total is 26.011. With
            ' coarse CTE 3.5 and fine CTE 11, the average is (84.985 + 38.098 + 79.827)/26.011 =
            ' 7.801. With every content zero the result is 0/0, which is NaN.
            acteclte = (paststweight * 10.8 + scweight * CTEcoarse + calcweight * CTEfine) / (paststweight + scweight + calcweight)

        Else
            ' The other unit type divides each content by one extra constant factor. The weighted
            ' average does not change when every volume is scaled by the same factor.
            fweight = formtoc.frmmixtureproportioninputs.watercontent / 62.4 / 0.5932764
            mweight = formtoc.frmmixtureproportioninputs.cementcontent / 196.02960000000002 / 0.5932764
            coweight = formtoc.frmmixtureproportioninputs.classfcontent / 149.76 / 0.5932764
            glweight = formtoc.frmmixtureproportioninputs.classccontent / 168.48000000000002 / 0.5932764
            cpcartweight = formtoc.frmmixtureproportioninputs.slagcontent / 179.088 / 0.5932764
            ccweight = formtoc.frmmixtureproportioninputs.ultrafinecontent / 160.368 / 0.5932764
            icweight = formtoc.frmmixtureproportioninputs.silicafumecontent / 137.28 / 0.5932764
            scweight = formtoc.frmmixtureproportioninputs.coarseaggregatecontent / 165.35999999999999 / 0.5932764
            calcweight = formtoc.frmmixtureproportioninputs.fineaggregatecontent / 165.35999999999999 / 0.5932764
            paststweight = fweight + mweight + coweight + glweight + cpcartweight + ccweight + icweight
            ascweight = 27 - paststweight - scweight - calcweight
            acteclte = (paststweight * 10.8 + scweight * CTEcoarse + calcweight * CTEfine) / (paststweight + scweight + calcweight)
        End If


        ' An out-of-range value, or a NaN that cannot become a Decimal, throws when assigned. It
        ' is swallowed here, and nudCTE keeps its previous value.
        Try 'added above the checks for error or nonNumeric output 3-18-20

            If formtoc.frmGeneral.unittype = 1 Then
                ' Continuing the example, 7.801/1.8 shows as 4.334.
                nudCTE.Value = acteclte / 1.8 'convert to degC after calculation of CTE in degF
            Else
                nudCTE.Value = acteclte

            End If
        Catch ex As Exception
            'do nothing to avoid an error when the mix values do not give a valid CTE; this occurs when a manual input is used
        End Try

    End Sub
    ''' <summary>
    ''' The called method returns an array; only elements 0 and 1 are shown, and the array declared
    ''' here is replaced by the returned one.
    ''' </summary>
    Sub assigndiffusionparameters()
        Dim diffusionparameters(2) As Double
        ' When cmdnext reads "OK", the bottom values are set and the last flag is forced False.
        ' Otherwise the top values use the radio button, and D is capped at 500.
        If cmdnext.Text = "OK" Then
            diffusionparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious, formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmmixtureproportioninputs.sackscementtemp, formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmmixtureproportioninputs.slagcontent, False)
            formtoc.frmcorrosioninputs.nudbottomD.Text = diffusionparameters(0)
            formtoc.frmcorrosioninputs.nudbottomm.Text = diffusionparameters(1)
        Else
            diffusionparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious, formtoc.frmmixtureproportioninputs.silicafumecontent, formtoc.frmmixtureproportioninputs.sackscementtemp, formtoc.frmmixtureproportioninputs.classccontent, formtoc.frmmixtureproportioninputs.classfcontent, formtoc.frmmixtureproportioninputs.ultrafinecontent, formtoc.frmmixtureproportioninputs.slagcontent, formtoc.frmcorrosioninputs.radaminesandesters.Checked)
            If diffusionparameters(0) > 500 Then diffusionparameters(0) = 500

            formtoc.frmcorrosioninputs.nudtopD.Text = diffusionparameters(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = diffusionparameters(1)
        End If
        ' RCPT is recomputed on both paths, after the diffusion values, from the same
        ' water-to-cementitious ratio.
        calcRCPT()
    End Sub
    ''' <summary>
    ''' Example: a ratio of 0.45 gives (450 + 1004)/10 = 145.4, which rounds to 145, so RCPT is
    ''' 1450. Math.Round's default sends a midpoint to the even neighbour.
    ''' </summary>
    Sub calcRCPT()
        'trying this formulas from Hooton et al. (2008) instead of the NIST thesis by Bentz: RCPT = 1000 x W/CM + 1004
        RCPT = Math.Round((1000 * formtoc.frmmixtureproportioninputs.watertocementitious + 1004) / 10, 0) * 10
    End Sub

    ''' <summary>
    ''' Checking only unlocks the three controls. Unchecking recomputes CTE, conductivity and heat
    ''' capacity before locking them, so manual values are replaced.
    ''' </summary>
    Private Sub chkmanualCTE_CheckedChanged(sender As Object, e As EventArgs) Handles chkmanualCTE.CheckedChanged
        If chkmanualCTE.Checked = True Then
            nudCTE.Enabled = True
            nudconcretek.Enabled = True
            nudaggregateCp.Enabled = True
        Else
            ' These run while the controls are still enabled, and they overwrite the manual
            ' entries with computed values.
            calcCTE()
            calcaggthermalprops()
            nudCTE.Enabled = False
            nudconcretek.Enabled = False
            nudaggregateCp.Enabled = False
        End If
    End Sub

    Private Sub nudCTE_Leave(sender As Object, e As EventArgs) Handles nudCTE.Leave
        nudCTE.Text = nudCTE.Text & vbLf
    End Sub

    ''' <summary>
    ''' Skips every creep calculation when Wc is zero, because each formula divides cement by Wc.
    ''' </summary>
    Sub assignMLLMcreep()
        If Wc = 0 Then
        Else
            calcta1(wtocm)
            calcta2(wtocm)
            calcna2(wtocm)
        End If

    End Sub

    ''' <summary>
    ''' Writes a creep time to the mechanical-properties form from the fly ash fraction, the natural
    ''' log of wcm and the C4AF or ferrite share. The flag is read through the form instance held by
    ''' formtoc.
    ''' </summary>
    Sub calcta1(ByVal wcm As Double)
        Dim prelimta1 As Double
        If formtoc.frmmaterialinputs.usebogueequations = True Then
            ' Example: perfa 0, wcm 0.45, C4AF 10 and cement equal to Wc give 0.728 +
            ' 0.448*(-0.7985) - 0.111 = 0.259.
            prelimta1 = 0.728 + 0.61 * perfa + 0.448 * Math.Log(wcm) - 0.0111 * C4AF * cement / Wc

        Else
            'using Smadi, Tayor, and Stokes equation instead of the Bazant equation
            prelimta1 = 0.68 + 0.64 * perfa + 0.429 * Math.Log(wcm) - 0.00965 * ferrite * cement / Wc

        End If

        ' A wcm of zero or below makes the log -Infinity or NaN, which fails the strict range
        ' test. In that case, or for any value outside the bounds, nudta1 keeps its old value.
        If prelimta1 < formtoc.frmmechanicalproperties.nudta1.Maximum And prelimta1 > formtoc.frmmechanicalproperties.nudta1.Minimum Then formtoc.frmmechanicalproperties.nudta1.Value = prelimta1
    End Sub

    ''' <summary>
    ''' Computes a second creep time as e raised to a sum of fly ash plus slag, wcm, C2S or sulfate
    ''' phases and C4AF or ferrite terms. It writes the result only when it falls inside nudta2's
    ''' range.
    ''' </summary>
    Sub calcta2(ByVal wcm As Double)
        Dim prelimta2 As Double
        If formtoc.frmmaterialinputs.usebogueequations = True Then
            ' Example: no fly ash or slag, wcm 0.45, C2S 18, C4AF 10 and cement equal to Wc give
            ' exp(3.436 - 1.5318 - 0.3348 - 0.566) = exp(1.0034) = 2.728.
            prelimta2 = Math.Exp(3.436 - 1.79 * (perfa + perslag) - 3.404 * wcm - 0.0186 * C2S * cement / Wc - 0.0566 * C4AF * cement / Wc)
        Else
            ' use the Smadi, Tayor and Stokes eqn.
        prelimta2 = Math.Exp(3.671 - 1.92 * (perfa + perslag) - 3.7169 * wcm - 0.10078 * ((gypsum + bassanite + anhydrite + arcanite) * cement / Wc) - 0.0556 * ferrite * cement / Wc)
        End If

        ' Both bounds are strict, so a result equal to the Minimum or Maximum is also discarded.
        If prelimta2 < formtoc.frmmechanicalproperties.nudta2.Maximum And prelimta2 > formtoc.frmmechanicalproperties.nudta2.Minimum Then formtoc.frmmechanicalproperties.nudta2.Value = prelimta2
    End Sub


End Class
