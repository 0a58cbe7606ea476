' Fills two list views on the input-check form with one row per model input, read directly from
' the other input forms, so the inputs can be reviewed together. Each routine appends rows through
' the shared counter c. A row is added with c, its value and unit sub-items are reached as Items(c
' - 1), and c is then advanced, so every routine expects c - 1 to equal the number of rows already
' in the list it writes to. Cement chemistry and hydration rows are range-checked and passed to
' questionablevalue when out of range. Mechanical and corrosion rows are compared with stored
' defaults and passed to defaultvalue on a match. ListView1 gets the material and mechanical rows,
' and ListView2 gets the corrosion rows.
Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists either the Bogue phase contents or the mineral phase contents, chosen by
    ''' frmmaterialinputs.usebogueequations, and then the Blaine fineness in either case. Each value
    ''' is shown in percent and checked against its own range. A value outside it calls
    ''' questionablevalue(1, 1) before c is advanced, so c still points just past the row it
    ''' concerns.
    ''' </summary>
    Public Sub listcementchemistryvalues()
        If frmmaterialinputs.usebogueequations = True Then
            ListView1.Items.Add("C3S content", c)
            ' Items.Add(text, c) uses the WinForms overload whose second argument is an image
            ' index. The new row is then found at index c - 1, which holds only if the list had c
            ' - 1 rows before the add.
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.C3S)
            ListView1.Items(c - 1).SubItems.Add("%")
            ' The accepted range is above 0 up to 100 inclusive: 0 or 100.5 are flagged, while 55
            ' passes.
            If frmmaterialinputs.C3S <= 0 Or frmmaterialinputs.C3S > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("C2S content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.C2S)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.C2S <= 0 Or frmmaterialinputs.C2S > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("C3A content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.C3A)
            ListView1.Items(c - 1).SubItems.Add("%")
            ' The lower bound for C3A is 1 rather than zero, so 0.5 is flagged while 1 passes.
            If frmmaterialinputs.C3A < 1 Or frmmaterialinputs.C3A > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("C4AF content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.C4AF)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.C4AF <= 0 Or frmmaterialinputs.C4AF > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Free CaO content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.freeCaO)
            ListView1.Items(c - 1).SubItems.Add("%")
            ' The lower test here is strict, so free CaO of exactly 0 passes, unlike the phases
            ' above.
            If frmmaterialinputs.freeCaO < 0 Or frmmaterialinputs.freeCaO > 100 Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("SO3 content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.SO3)
            ListView1.Items(c - 1).SubItems.Add("%")
            ' The SO3 limit depends on C3A: above 8 the upper limit is 3.5, otherwise it is 3.
            If frmmaterialinputs.C3A > 8 Then
                ' VB's And binds tighter than Or, so this reads SO3 > 3.5 Or (SO3 <= 0 And type is
                ' Type 1 or Type I/II). With C3A of 10, SO3 of 4 is flagged for any cement type,
                ' while SO3 of 0 is flagged only for those two types.
                If frmmaterialinputs.SO3 > 3.5 Or frmmaterialinputs.SO3 <= 0 And (frmmaterialinputs.cbocementtype.Text = "Type 1" Or frmmaterialinputs.cbocementtype.Text = "Type I/II") Then
                    questionablevalue(1, 1)
                End If
            Else
                ' At C3A of 8 or below, SO3 of 3.2 or of 0 is flagged whatever the cement type.
                If frmmaterialinputs.SO3 > 3 Or frmmaterialinputs.SO3 <= 0 Then
                    questionablevalue(1, 1)
                End If
            End If
            c = c + 1
            ListView1.Items.Add("MgO content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.MgO)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.MgO > 6 Or frmmaterialinputs.MgO <= 0 Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Alkali content", c)
            ' The row shows Na2O + 0.658 × K2O rounded to two decimals: Na2O 0.2 and K2O 0.5 give
            ' 0.2 + 0.329 = 0.529, shown as 0.53. The check below tests each oxide on its own, and
            ' each must lie above 0 and at most 10.
            ListView1.Items(c - 1).SubItems.Add(Math.Round(frmmaterialinputs.Na2O + 0.658 * frmmaterialinputs.K2O, 2))
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.Na2O <= 0 Or frmmaterialinputs.Na2O > 10 Or frmmaterialinputs.K2O <= 0 Or frmmaterialinputs.K2O > 10 Then
                questionablevalue(1, 1)
            End If
            c = c + 1
        Else
            ' Each row is flagged by its own phase. Zero gypsum and zero periclase are accepted, as
            ' the Type II and Type I cement defaults hold them.
            ListView1.Items.Add("Alite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.alite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.alite <= 0 Or frmmaterialinputs.alite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("belite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.belite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.belite <= 0 Or frmmaterialinputs.belite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Aluminate content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.aluminate)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.aluminate <= 0 Or frmmaterialinputs.aluminate > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Ferrite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.ferrite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.ferrite <= 0 Or frmmaterialinputs.ferrite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("gypsum content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.gypsum)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.gypsum < 0 Or frmmaterialinputs.gypsum > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Bassanite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.bassanite)
            ListView1.Items(c - 1).SubItems.Add("%")
            ' Bassanite and anhydrite keep the strict lower test, so zero for either is flagged.
            If frmmaterialinputs.bassanite <= 0 Or frmmaterialinputs.bassanite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Anhydrite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.anhydrite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.anhydrite <= 0 Or frmmaterialinputs.anhydrite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Periclase content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.periclase)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.periclase < 0 Or frmmaterialinputs.periclase > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1

            ListView1.Items.Add("Arcanite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.arcanite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.arcanite <= 0 Or frmmaterialinputs.arcanite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Calcite content", c)
            ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.calcite)
            ListView1.Items(c - 1).SubItems.Add("%")
            If frmmaterialinputs.calcite <= 0 Or frmmaterialinputs.calcite > 100# Then
                questionablevalue(1, 1)
            End If
            c = c + 1
        End If
        ' Blaine fineness is listed after either branch; values from 280 to 1000 m^2/kg inclusive
        ' pass.
        ListView1.Items.Add("Blaine Fineness", c)
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.blaine)
        ListView1.Items(c - 1).SubItems.Add("m^2/kg")
        If frmmaterialinputs.blaine < 280 Or frmmaterialinputs.blaine > 1000 Then
            questionablevalue(1, 1)
        End If
        c = c + 1
    End Sub


    ''' <summary>
    ''' Lists the hydration parameters, flagging each through questionablevalue(1, 1). Activation
    ''' energy, tau, beta and hu need only be positive. Alpha must lie above 0 and at most 1, so
    ''' 0.75 passes and 1.2 is flagged.
    ''' </summary>
    Public Sub listhydrationparametervalues()

        ListView1.Items.Add("Activation Energy", c)
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.actenergy)
        ListView1.Items(c - 1).SubItems.Add("J/mol")
        If frmmaterialinputs.actenergy <= 0 Then
            questionablevalue(1, 1)
        End If
        c = c + 1
        ListView1.Items.Add("Alpha", c)
        ' Alpha, Beta and Hu get no unit sub-item, so their rows have two columns instead of
        ' three.
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.alpha)
        If frmmaterialinputs.alpha <= 0 Or frmmaterialinputs.alpha > 1 Then
            questionablevalue(1, 1)
        End If
        c = c + 1

        ListView1.Items.Add("Tau", c)
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.tau)
        ListView1.Items(c - 1).SubItems.Add("hrs")
        If frmmaterialinputs.tau <= 0 Then
            questionablevalue(1, 1)
        End If
        c = c + 1
        ListView1.Items.Add("Beta", c)
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.beta)
        If frmmaterialinputs.beta <= 0 Then
            questionablevalue(1, 1)
        End If
        c = c + 1
        ListView1.Items.Add("Hu", c)
        ListView1.Items(c - 1).SubItems.Add(frmmaterialinputs.hu)
        If frmmaterialinputs.hu <= 0 Then
            questionablevalue(1, 1)
        End If
        c = c + 1

    End Sub

    ''' <summary>
    ''' Adds the mechanical-property block to ListView1, framed by blank rows and opened by a bold,
    ''' underlined heading built from the list's own font. Which rows follow depends on the maturity
    ''' method chosen on frmmechanicalproperties. Each listed value that equals its frmGeneral
    ''' default is passed to defaultvalue(1, 1).
    ''' </summary>
    Private Sub listmechanicalproperties()
        ' Before listing, a temperature duration above 7 with a shape choice outside 7 to 10
        ' clears the thermal-stress checkbox, so this routine changes frmmechanicalproperties as
        ' well as reading it. A duration of 10 with choice 3 unchecks it, while choice 8 leaves it
        ' as it is.
        If frmGeneral.nudtempduration.Value > 7 Then
            If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then
            Else
                frmmechanicalproperties.chkcalculatethermalstresses.Checked = False
            End If
        End If
        ListView1.Items.Add("", c)
        c = c + 1
        ListView1.Items.Add("Mechanical Properties", c)
        ListView1.Items(c - 1).Font = New Drawing.Font(ListView1.Font, ListView1.Font.Style Or Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
        c = c + 1
        ListView1.Items.Add("Maturity Method", c)
        ' With Nurse-Saul chosen, the method row itself goes to defaultvalue unconditionally.
        If frmmechanicalproperties.radnursesaul.Checked = True Then
            ListView1.Items(c - 1).SubItems.Add("Nurse-Saul")
            defaultvalue(1, 1)
            c = c + 1
            ' The a and b rows appear only when both are nonzero; if either is 0, neither row is
            ' listed.
            If frmmechanicalproperties.a <> 0 And frmmechanicalproperties.b <> 0 Then
                ListView1.Items.Add("a", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.a)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lblaunit.Text)
                If frmmechanicalproperties.a = frmGeneral.deffrmmechanicalpropertiesa Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
                ListView1.Items.Add("b", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.b)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lblbunit.Text)
                If frmmechanicalproperties.b = frmGeneral.deffrmmechanicalpropertiesb Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
            End If
        Else
            ' Unlike the Nurse-Saul row, the Equivalent Age method row is not passed to
            ' defaultvalue.
            ListView1.Items(c - 1).SubItems.Add("Equivalent Age")

            c = c + 1
            ListView1.Items.Add("Q", c)
            ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.equivageQ)
            ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lblunitQ.Text)
            ' In this branch Q and Tr are always listed, each compared with its own frmGeneral
            ' default.
            If frmmechanicalproperties.equivageQ = frmGeneral.deffrmmechanicalpropertiesQ Then
                defaultvalue(1, 1)
            End If
            c = c + 1
            ListView1.Items.Add("Tr", c)
            ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.equivageTr)
            ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lblunitTr.Text)
            If frmmechanicalproperties.equivageTr = frmGeneral.deffrmmechanicalpropertiesTr Then
                defaultvalue(1, 1)
            End If
            c = c + 1
            ' The strength rows (fcult, τs, βs) appear only when all three are nonzero, as the
            ' result forms need them to show strength. Otherwise they are skipped entirely.
            If frmmechanicalproperties.nudfult.Value <> 0 And frmmechanicalproperties.nudtaus.Value <> 0 And frmmechanicalproperties.nudbetas.Value <> 0 Then
                ListView1.Items.Add("fcult", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudfult.Value)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lblfultunits.Text)
                If frmmechanicalproperties.nudfult.Value = frmGeneral.deffrmmechanicalpropertiesnudfult Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
                ListView1.Items.Add("τs", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudtaus.Value)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.lbltausunits.Text)
                If frmmechanicalproperties.nudtaus.Value = frmGeneral.deffrmmechanicalpropertiesnudtaus Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
                ListView1.Items.Add("βs", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudbetas.Value)
                If frmmechanicalproperties.nudbetas.Value = frmGeneral.deffrmmechanicalpropertiesnudbetas Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
            End If
            ' The modulus and tensile coefficient and exponent rows are listed only for shape
            ' choices 1 to 4.
            If frmshape.Choice = 1 Or frmshape.Choice = 2 Or frmshape.Choice = 3 Or frmshape.Choice = 4 Then
                ListView1.Items.Add("Emod Coeff.", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudEmodcoeff.Value)
                If frmmechanicalproperties.nudEmodcoeff.Value = frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff Then
                    defaultvalue(1, 1)
                End If

                c = c + 1
                ListView1.Items.Add("Emod Exp.", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudEmodexp.Value)
                If frmmechanicalproperties.nudEmodexp.Value = frmGeneral.deffrmmechanicalpropertiesnudEmodexp Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
                ListView1.Items.Add("ft coeff.", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudftcoeff.Value)
                If frmmechanicalproperties.nudftcoeff.Value = frmGeneral.deffrmmechanicalpropertiesnudftcoeff Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
                ListView1.Items.Add("ft exp.", c)
                ListView1.Items(c - 1).SubItems.Add(frmmechanicalproperties.nudftexp.Value)
                If frmmechanicalproperties.nudftexp.Value = frmGeneral.deffrmmechanicalpropertiesnudftexp Then
                    defaultvalue(1, 1)
                End If
                c = c + 1
            End If
            c = c + 1
        End If
        ' The trailing blank row separates this block from the rows listed after it.
        ListView1.Items.Add("", c)
        c = c + 1
    End Sub
    ''' <summary>
    ''' Starts the corrosion block in ListView2 with a blank row and a heading, then picks the
    ''' detailed rows from the shape choice and the precast-panel checkbox. The counter c carries
    ''' over from earlier routines, so ListView2 must hold c - 1 rows when this runs.
    ''' </summary>
    Private Sub listchlorideinputs()
        ListView2.Items.Add("", c)
        c = c + 1
        ListView2.Items.Add("Corrosion Inputs", c)
        ListView2.Items(c - 1).Font = New Drawing.Font(ListView1.Font, ListView2.Font.Style Or Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
        c = c + 1
        ' A precast panel with choice 7 or 10 goes to the panel list, and choices 8 and 9, or 10
        ' without a panel, go to the bridge list. Choice 7 without a panel, and any other choice,
        ' adds neither.
        If frmdeckdimensions.chkprecastpanel.Checked = True And (frmshape.Choice = 7 Or frmshape.Choice = 10) Then
            listpanelchlorideinputs()
        ElseIf frmshape.Choice = 8 Or frmshape.Choice = 9 Or (frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = False) Then
            listbridgenopanelinputs()
        End If
        ' This check is independent of the shape branch, so when membertypeid is 1 the mass-member
        ' rows are added after any panel or bridge rows.
        If frmmembertype.membertypeid = 1 Then
            listmasschlorideinputs()

        End If

    End Sub
    ''' <summary>
    ''' Lists the corrosion inputs for a single steel layer. The threshold or steel type, cover,
    ''' exposure class and manual surface-chloride values are compared with stored defaults and sent
    ''' to defaultvalue(1, 2). Dref and m are listed without such a check.
    ''' </summary>
    Private Sub listmasschlorideinputs()
        ' A checked manual threshold lists the numeric Cl threshold; otherwise the steel type is
        ' listed in its place, so exactly one of the two rows appears.
        If frmcorrosioninputs.chkmanualClthresshold.Checked = True Then
            ListView2.Items.Add("Steel Cl Threshhold", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopClthresshold.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.lbltopClthressholdunits.Text)
            'default values
            If frmcorrosioninputs.nudtopClthresshold.Value = frmGeneral.deffrmcorrosioninputstopClthresshold Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        Else
            ListView2.Items.Add("Steel Type", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.cbotypetopmatsteel.Text)
            'default values
            If frmcorrosioninputs.cbotypetopmatsteel.Text = frmGeneral.deffrmcorrosioninputstypetopmatsteel Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        End If
        ListView2.Items.Add("Steel Cover", c)
        ' Steel cover gets no unit sub-item.
        ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudsteelcover.Value)
        'default values
        If frmcorrosioninputs.nudsteelcover.Value = frmGeneral.deffrmcorrosioninputssteelcover Then
            defaultvalue(1, 2)
        End If
        c = c + 1
        ' When the diffusion checkbox is checked, a single "Default" row replaces Dref and m and
        ' is always passed to defaultvalue. When it is unchecked, the two values are listed from
        ' the spinners.
        If frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked = True Then
            ListView2.Items.Add("Diffusion Parameters", c)
            ListView2.Items(c - 1).SubItems.Add("Default")
            defaultvalue(1, 2)
            c = c + 1
        Else
            ListView2.Items.Add("Dref", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopD.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.Label3.Text)
            c = c + 1
            ListView2.Items.Add("m", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopm.Value)
            c = c + 1
        End If
        ' listbarriermethod receives ListView2, so any rows it adds land between the diffusion
        ' rows and the exposure class row.
        listbarriermethod(ListView2)
        ListView2.Items.Add("Exposure Class", c)
        ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.cboexposureclass.Text)
        'default values
        If frmcorrosioninputs.cboexposureclass.Text = frmGeneral.deffrmcorrosioninputsexposureclass Then
            defaultvalue(1, 2)
        End If
        c = c + 1
        ' The build-up constant and Cs rows appear only for manual surface chloride. Their
        ' defaults are the buildupconstant and maxCs fields of frmcorrosioninputs, not frmGeneral
        ' values.
        If frmcorrosioninputs.chkmanualchloridesurface.Checked = True Then
            ListView2.Items.Add("Build-Up Constant b", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudbuildupconstant.Value)
            'default values
            If frmcorrosioninputs.nudbuildupconstant.Value = frmcorrosioninputs.buildupconstant Then
                defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Max Cl Conc. Cs", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudmaxCs.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.lblmaxCsunits.Text)
            'default values
            If frmcorrosioninputs.nudmaxCs.Value = frmcorrosioninputs.maxCs Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        End If
    End Sub
    ''' <summary>
    ''' Lists corrosion inputs for a deck without precast panels, with separate top and bottom steel
    ''' rows and diffusion rows labelled as cast-in-place. The remaining rows follow the same
    ''' pattern as listmasschlorideinputs, and up to two option rows may close the block.
    ''' </summary>
    Private Sub listbridgenopanelinputs()

        ' A checked manual threshold lists both the top and bottom numeric thresholds, each
        ' compared with its own frmGeneral default; otherwise both steel types are listed instead.
        If frmcorrosioninputs.chkmanualClthresshold.Checked = True Then
            ListView2.Items.Add("Top Steel Cl Threshhold", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopClthresshold.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.lbltopClthressholdunits.Text)
            'default values
            If frmcorrosioninputs.nudtopClthresshold.Value = frmGeneral.deffrmcorrosioninputstopClthresshold Then
                defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Bottom Steel Cl Threshhold", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudbottomClthresshold.Value)

            ' The bottom threshold row takes its unit text from the top threshold's label.
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.lbltopClthressholdunits.Text)
            'default values
            If frmcorrosioninputs.nudbottomClthresshold.Value = frmGeneral.deffrmcorrosioninputsbottomClthresshold Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        Else
            ListView2.Items.Add("Top Steel Type", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.cbotypetopmatsteel.Text)
            'default values
            If frmcorrosioninputs.cbotypetopmatsteel.Text = frmGeneral.deffrmcorrosioninputstypetopmatsteel Then
                defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Bottom Steel Type", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.cbotypebottommatsteel.Text)
            'default values
            If frmcorrosioninputs.cbotypebottommatsteel.Text = frmGeneral.deffrmcorrosioninputstypebottommatsteel Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        End If


        ' The choice is the same as in listmasschlorideinputs: checked gives one "Default" row
        ' marked as default, and unchecked lists the top diffusion values Dref and m.
        If frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked = True Then
            ListView2.Items.Add("Cast-In-Place Diffusion Parameters", c)
            ListView2.Items(c - 1).SubItems.Add("Default")
            defaultvalue(1, 2)
            c = c + 1
        Else
            ListView2.Items.Add("Cast-In-Place Dref", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopD.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.Label3.Text)

            c = c + 1
            ListView2.Items.Add("Cast-In-Place m", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudtopm.Value)
            c = c + 1
        End If

        listbarriermethod(ListView2)
        ListView2.Items.Add("Exposure Class", c)
        ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.cboexposureclass.Text)
        'default values
        If frmcorrosioninputs.cboexposureclass.Text = frmGeneral.deffrmcorrosioninputsexposureclass Then
            defaultvalue(1, 2)
        End If
        c = c + 1
        If frmcorrosioninputs.chkmanualchloridesurface.Checked = True Then
            ListView2.Items.Add("Build-Up Constant b", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudbuildupconstant.Value)
            'default values
            If frmcorrosioninputs.nudbuildupconstant.Value = frmcorrosioninputs.buildupconstant Then
                defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Max Cl Conc. Cs", c)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.nudmaxCs.Value)
            ListView2.Items(c - 1).SubItems.Add(frmcorrosioninputs.lblmaxCsunits.Text)
            'default values
            If frmcorrosioninputs.nudmaxCs.Value = frmcorrosioninputs.maxCs Then
                defaultvalue(1, 2)
            End If
            c = c + 1
        End If
        ' Each checkbox adds its own row, the existing structure one as a marker.
        If frmcorrosioninputs.chkmanualinitialCl.Checked = True Then
            ' These rows carry no sub-items and no default check; with both boxes checked, two
            ' rows are added in this order.
            ListView2.Items.Add("Initial Cl Conc. Entered", c)
            c = c + 1
        End If
        If frmcorrosioninputs.chkexistingstructure.Checked = True Then
            ListView2.Items.Add("Existing Structure Comparison", c)
            c = c + 1
        End If

    End Sub
 
End Class
