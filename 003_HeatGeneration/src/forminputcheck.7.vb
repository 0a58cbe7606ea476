' Fills ListView2 with a read-back of the construction inputs held on frmconstructioninputs and
' frmcircularcolumn. There is one routine per element kind (cap, circular column, bridge deck,
' precast, pavement), and the pavement routine hands off to two helpers chosen by the selected
' cure method. Every routine shares the class field c as a running row number: it adds a row,
' writes its value and unit columns to Items(c - 1), then increments c, so c must equal
' ListView2.Items.Count + 1 whenever a routine starts. Each value is compared with a default
' stored on frmGeneral, calling defaultvalue(1, 2) on a match, and some values are range-tested
' and call questionablevalue(1, 2). Nothing here clears the list, so rows append to whatever it
' already holds.
Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the inputs for a formed cap in a fixed order: blanket R-value, removal age, form color
    ''' and type, bottom form type, an optional precast thickness, the side cure methods with their
    ''' delay, the top blanket time, then the footing top cure rows. The number of rows depends on
    ''' the checked boxes, so anything listed after this routine must continue from c rather than
    ''' from a fixed offset.
    ''' </summary>
    Sub listconstructtcap()
        ' In WinForms the second argument of Items.Add(String, Integer) is an image index, not a
        ' position; the row always lands at the end, so Items(c - 1) names it only while c is one
        ' more than the item count was before the Add.
        ListView2.Items.Add("Blanket R-Value", c) 'ADD an R-Value
        ' NumericUpDown.Value is a Decimal; rounding to two places only changes the displayed
        ' text, e.g. 3.456 shows as 3.46, while the default test below uses the unrounded value.
        ListView2.Items(c - 1).SubItems.Add(Math.Round(frmconstructioninputs.nudrvalue.Value, 2))
        ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
        ' This default test is an exact Double equality on the raw control value with no unit
        ' scaling, unlike the bridge deck, precast and pavement routines, which scale by
        ' unitrvalue and round to one place first.
        If Convert.ToDouble(frmconstructioninputs.nudrvalue.Value) = frmGeneral.deffrmconstructioninputsnudrvalue Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Forms are stripped after", c) 'ADD a Form Removal Age
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.removalage)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        ' In this single-line form the Else If runs only when the value differs from the default,
        ' so a default removal age is never also questioned; any other age of 0 or less calls
        ' questionablevalue.
        If frmconstructioninputs.removalage = frmGeneral.deffrmconstructioninputstxtremovalage Then defaultvalue(1, 2) Else If frmconstructioninputs.removalage <= 0 Then questionablevalue(1, 2)
        c += 1
        ListView2.Items.Add("Form Color", c) 'ADD a Form Color
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformcolor.Text)
        If frmconstructioninputs.cboformcolor.Text = frmGeneral.deffrmconstructioninputscboformcolorText Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Form Type", c) 'ADD a Form Type
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformtype.Text)
        If frmconstructioninputs.cboformtype.Text = frmGeneral.deffrmconstructioninputscboformtypeText Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Bottom Form Type", c) 'ADD a Form Bottom Type
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cbocapbottom.Text)
        If frmconstructioninputs.cbocapbottom.Text = frmGeneral.deffrmconstructioninputscbocapbottomText Then defaultvalue(1, 2)
        c += 1
        ' The thickness row exists only for the exact text Precast Concrete; any other bottom type
        ' skips it and c is not advanced.
        If frmconstructioninputs.cbocapbottom.Text = "Precast Concrete" Then
            ListView2.Items.Add("Precast Concrete Thickness", c)  'Add a Precast Bottom Thickness
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.formbottomthick)
            ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitlength)
            If frmconstructioninputs.formbottomthick = frmGeneral.deffrmconstructioninputstxtformthickness Then defaultvalue(1, 2)
            ' These two lines test the same band in both unit systems, because 0.13123359580052493
            ' and 6.561679790026246 are 0.04 and 2 divided by 0.3048. The upper bound is tied
            ' to unittype. The lower-bound test on each line is tied to it as well.
            If (frmconstructioninputs.formbottomthick <= 0.04 Or frmconstructioninputs.formbottomthick > 2) And frmGeneral.unittype = 0 Then questionablevalue(1, 2)
            If (frmconstructioninputs.formbottomthick <= 0.13123359580052493 Or frmconstructioninputs.formbottomthick > 6.561679790026246) And frmGeneral.unittype = 1 Then questionablevalue(1, 2)
            c += 1
        End If
        ' When no side cure box is checked, a single placeholder row with no value or unit column
        ' is added and treated as a default. Otherwise each checked box below adds its own row, so
        ' checking all four gives four Side Cure Method rows.
        If frmconstructioninputs.chkblackplastic.Checked = False And frmconstructioninputs.chkclearplastic.Checked = False And frmconstructioninputs.chkcure.Checked = False And frmconstructioninputs.chkwetblanket.Checked = False Then
            ListView2.Items.Add("No Side Cure Method Chosen", c) 'ADD a side cure method
            defaultvalue(1, 2)
            c += 1
        End If
        If frmconstructioninputs.chkblackplastic.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c) 'ADD a side cure method
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c += 1
        End If
        If frmconstructioninputs.chkclearplastic.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c) 'ADD a side cure method
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c += 1
        End If
        If frmconstructioninputs.chkcure.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c) 'ADD a side cure method
            ListView2.Items(c - 1).SubItems.Add("Cure Compound")
            c += 1
        End If
        If frmconstructioninputs.chkwetblanket.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c) 'ADD a side cure method
            ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
            c += 1
        End If
        ' The empty Then branch turns this into the negation of the earlier test: the delay row
        ' appears only when at least one side cure method is checked. A delay of 0 or less is
        ' questioned, and there is no default comparison.
        If frmconstructioninputs.chkblackplastic.Checked = False And frmconstructioninputs.chkclearplastic.Checked = False And frmconstructioninputs.chkcure.Checked = False And frmconstructioninputs.chkwetblanket.Checked = False Then
        Else
            ListView2.Items.Add("Delay between stripping and curing", c) 'ADD a delay time
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.delay)
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If frmconstructioninputs.delay <= 0 Then questionablevalue(1, 2)
            c += 1
        End If

        ' The top blanket time is checked only against its default; unlike removal age and delay,
        ' it has no range test.
        ListView2.Items.Add("Time of top cure blanket placement", c) 'ADD cure method time
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.blanketcuretime)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.blanketcuretime = frmGeneral.deffrmconstructioninputstxtblankettime Then defaultvalue(1, 2)
        c += 1
        ' The wet blanket footing row is added unconditionally, with no checkbox behind it. These
        ' footing rows use the overload without an image index, yet Items(c - 1) still reaches
        ' them because the row position depends only on the item count.
        ListView2.Items.Add("Footing top cure method used")
        ListView2.Items(c - 1).SubItems.Add("Wet blanket")
        c += 1
        ' Black and clear plastic are tested independently, so both may follow the wet blanket
        ' row.
        If frmconstructioninputs.chkfootblackplastic.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c += 1
        End If
        If frmconstructioninputs.chkfootclear.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c += 1
        End If

    End Sub

    ''' <summary>
    ''' Lists circular column inputs along one of two paths chosen by chksoil. Unchecked gives the
    ''' formed column rows (blanket, forms, cure methods and delay); checked gives soil temperature
    ''' and soil type instead. The submerged water temperature row is added on either path when
    ''' chksubmerged is checked: after the form type row on the formed path, or first on the soil
    ''' path.
    ''' </summary>
    Sub listconstructcircularcolumn()
        If frmcircularcolumn.chksoil.Checked = False Then
            ListView2.Items.Add("Blanket R-Value", c) 'ADD an R-Value
            ListView2.Items(c - 1).SubItems.Add(Math.Round(frmconstructioninputs.nudrvalue.Value, 2))
            ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            If Convert.ToDouble(frmconstructioninputs.nudrvalue.Value) = frmGeneral.deffrmconstructioninputsnudrvalue Then defaultvalue(1, 2)
            c += 1
            ListView2.Items.Add("Forms are stripped after", c) 'ADD a Form Removal Age
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.removalage)
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If frmconstructioninputs.removalage = frmGeneral.deffrmconstructioninputstxtremovalage Then defaultvalue(1, 2) Else If frmconstructioninputs.removalage <= 0 Then questionablevalue(1, 2)
            c += 1
            ListView2.Items.Add("Form Color", c) 'ADD a Form Color
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformcolor.Text)
            If frmconstructioninputs.cboformcolor.Text = frmGeneral.deffrmconstructioninputscboformcolorText Then defaultvalue(1, 2)
            c += 1
            ListView2.Items.Add("Form Type", c) 'ADD a Form Type
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformtype.Text)
            If frmconstructioninputs.cboformtype.Text = frmGeneral.deffrmconstructioninputscboformtypeText Then defaultvalue(1, 2)
            c += 1
            If frmcircularcolumn.chksubmerged.Checked = True Then
                ListView2.Items.Add("Submerged water temperature", c) 'ADD an external temperature (submerged columns)
                ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.extwatertemp)
                ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
                If frmconstructioninputs.extwatertemp = frmGeneral.deffrmconstructioninputsextwatertemp Then defaultvalue(1, 2)
                ' These are two separate If statements rather than an Else If, so a water
                ' temperature of exactly 0 that is also the default calls both defaultvalue and
                ' questionablevalue.
                If frmconstructioninputs.extwatertemp = 0 Then questionablevalue(1, 2)
                c += 1
            End If
            ' Same pattern as the cap sides: one placeholder row when nothing is checked,
            ' otherwise one Cure Method row per checked box, followed by the delay row.
            If frmconstructioninputs.chkblackplastic.Checked = False And frmconstructioninputs.chkclearplastic.Checked = False And frmconstructioninputs.chkcure.Checked = False And frmconstructioninputs.chkwetblanket.Checked = False Then
                ListView2.Items.Add("No Cure Method Chosen", c) 'ADD a curing method
                defaultvalue(1, 2)
                c += 1
            End If
            If frmconstructioninputs.chkblackplastic.Checked = True Then
                ListView2.Items.Add("Cure Method", c) 'ADD a curing method
                ListView2.Items(c - 1).SubItems.Add("Black Plastic")
                c += 1
            End If
            If frmconstructioninputs.chkclearplastic.Checked = True Then
                ListView2.Items.Add("Cure Method", c) 'ADD a curing method
                ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
                c += 1
            End If
            If frmconstructioninputs.chkcure.Checked = True Then
                ListView2.Items.Add("Cure Method", c) 'ADD a curing method
                ListView2.Items(c - 1).SubItems.Add("Cure Compound")
                c += 1
            End If
            If frmconstructioninputs.chkwetblanket.Checked = True Then
                ListView2.Items.Add("Cure Method", c) 'ADD a curing method
                ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
                c += 1
            End If
            If frmconstructioninputs.chkblackplastic.Checked = False And frmconstructioninputs.chkclearplastic.Checked = False And frmconstructioninputs.chkcure.Checked = False And frmconstructioninputs.chkwetblanket.Checked = False Then
            Else
                ListView2.Items.Add("Delay between stripping and curing", c) 'ADD a delay time
                ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.delay)
                ListView2.Items(c - 1).SubItems.Add("hrs")
                If frmconstructioninputs.delay <= 0 Then questionablevalue(1, 2)
                c += 1
            End If
        Else
            ' On the soil path the blanket, form and cure rows are skipped entirely, so those
            ' inputs are not shown even when set.
            If frmcircularcolumn.chksubmerged.Checked = True Then
                ListView2.Items.Add("Submerged water temperature", c) 'ADD an external temperature (submerged columns)
                ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.extwatertemp)
                ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
                If frmconstructioninputs.extwatertemp = frmGeneral.deffrmconstructioninputsextwatertemp Then defaultvalue(1, 2)
                If frmconstructioninputs.extwatertemp = 0 Then questionablevalue(1, 2)
                c += 1
            End If
            ListView2.Items.Add("Soil temperature", c) 'ADD an external temperature, soil
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.extsoiltemp)
            ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
            If frmconstructioninputs.extsoiltemp = frmGeneral.deffrmconstructioninputsextsoiltemp Then defaultvalue(1, 2)
            ' As with water temperature, a soil temperature of 0 is questioned even when it equals
            ' the default.
            If frmconstructioninputs.extsoiltemp = 0 Then questionablevalue(1, 2)
            c += 1
            ' The soil type is read from cbosubbase and has only a default test.
            ListView2.Items.Add("Soil type", c)
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cbosubbase.Text)
            If frmconstructioninputs.cbosubbase.Text = frmGeneral.deffrmconstructioninputscbosubbaseText Then defaultvalue(1, 2)
            c += 1
        End If
    End Sub

    ''' <summary>
    ''' Lists bridge deck inputs: R-value, cure application age, an optional form removal age, and
    ''' at most one row resolving the white and black top plastic checkboxes.
    ''' </summary>
    Sub listconstructbridgedeck(ByVal permanentforms As Boolean)
        ListView2.Items.Add("Blanket R-Value", c) 'ADD an R-Value
        ListView2.Items(c - 1).SubItems.Add(Math.Round(frmconstructioninputs.nudrvalue.Value, 2))
        ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
        ' Here the R-value is multiplied by unitrvalue and rounded to one place before comparing,
        ' so the default is matched in scaled units. For example, a scaled value of 9.96 rounds to
        ' 10.0 and would match a default of 10.
        If Math.Round(Convert.ToDouble(frmconstructioninputs.nudrvalue.Value) * unitrvalue, 1) = frmGeneral.deffrmconstructioninputsnudrvalue Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Cure Method Application Age", c)  'Add a blanket cure time
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudbridgeblankettime.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.nudbridgeblankettime.Value = frmGeneral.deffrmconstructioninputsnudbridgeblankettime Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Cure Method Application Age", c)  'Add a cure method application time
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudbridgeblankettime.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.nudbridgeblankettime.Value = frmGeneral.deffrmconstructioninputsnudbridgeblankettime Then defaultvalue(1, 2)
        c += 1
        ' When permanentforms is True the removal age row is left out and c is not advanced, so
        ' the plastic rows move up one position.
        If permanentforms = False Then
            ListView2.Items.Add("Form Removal Age", c) 'ADD a form removal time
            ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudconcremovalage.Value)
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If frmconstructioninputs.nudconcremovalage.Value = frmGeneral.deffrmconstructioninputsnudconcremovalage Then defaultvalue(1, 2)
            c += 1
        End If
        ' White only gives White Cure Plastic Used. Black only gives Black Cure Plastic Used from
        ' the next block. Both checked give one combined row saying black is used, with no default
        ' test. Neither adds nothing. Each case advances c at most once.
        If frmconstructioninputs.chkwhitebridgeplastic.Checked = True Then
            If frmconstructioninputs.chkblackbridgeplastic.Checked = True Then 'ADD Black/White cure plastic and leave BLACK as active
                ListView2.Items.Add("White & Black Plastic Selected.  Black will be used.", c)
            Else
                ListView2.Items.Add("White Cure Plastic Used", c) 'ADD White cure plastic for the top
                If frmconstructioninputs.chkwhitebridgeplastic.Checked = frmGeneral.deffrmconstructioninputschkwhitebridgeplastic Then defaultvalue(1, 2)
            End If
            c += 1
        End If
        ' The white-unchecked condition keeps this block from adding a second row when both boxes
        ' were already reported above.
        If frmconstructioninputs.chkblackbridgeplastic.Checked = True And frmconstructioninputs.chkwhitebridgeplastic.Checked = False Then
            ListView2.Items.Add("Black Cure Plastic Used", c) 'ADD Black cure plastic for the top
            If frmconstructioninputs.chkblackbridgeplastic.Checked = frmGeneral.deffrmconstructioninputschkblackbridgeplastic Then defaultvalue(1, 2)
            c += 1
        End If

    End Sub

    ''' <summary>
    ''' Lists precast element inputs: R-value, form stripping, form color and type, subbase, then
    ''' the top plastic, wet blanket and side cover choices, and finally the cure application age.
    ''' </summary>
    Sub listconstructprecast()
        ListView2.Items.Add("Blanket R-Value", c) 'ADD the R-Value
        ListView2.Items(c - 1).SubItems.Add(Math.Round(frmconstructioninputs.nudrvalue.Value, 2))
        ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
        ' Same scaled, one-place comparison as the bridge deck R-value.
        If Math.Round(Convert.ToDouble(frmconstructioninputs.nudrvalue.Value) * unitrvalue, 1) = frmGeneral.deffrmconstructioninputsnudrvalue Then defaultvalue(1, 2)
        c += 1

        ListView2.Items.Add("Forms are stripped after", c) 'ADD a Form Removal Age
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.removalage)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.removalage = frmGeneral.deffrmconstructioninputstxtremovalage Then defaultvalue(1, 2) Else If frmconstructioninputs.removalage <= 0 Then questionablevalue(1, 2)
        c += 1
        ListView2.Items.Add("Form Color", c) 'ADD a Form Color
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformcolor.Text)
        If frmconstructioninputs.cboformcolor.Text = frmGeneral.deffrmconstructioninputscboformcolorText Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Form Type", c) 'ADD a Form Type
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboformtype.Text)
        If frmconstructioninputs.cboformtype.Text = frmGeneral.deffrmconstructioninputscboformtypeText Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Precast Subbase", c) 'ADD a Form Bottom Type
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cboprecastsubbase.Text)
        If frmconstructioninputs.cboprecastsubbase.Text = frmGeneral.deffrmconstructioninputscboprecastsubbase Then defaultvalue(1, 2)
        c += 1
        ' Uses the same white/black resolution as the bridge deck, applied to the precast
        ' checkboxes.
        If frmconstructioninputs.chkprecastwhiteplastic.Checked = True Then
            If frmconstructioninputs.chkprecastblackplastic.Checked = True Then 'ADD Black/White cure plastic and leave BLACK as active
                ListView2.Items.Add("White & Black Plastic Selected.  Black will be used.", c)
            Else
                ListView2.Items.Add("White Cure Plastic Used", c) 'ADD White cure plastic for the top
                If frmconstructioninputs.chkprecastwhiteplastic.Checked = frmGeneral.deffrmconstructioninputschkprecastwhiteplastic Then defaultvalue(1, 2)
            End If
            c += 1
        End If
        If frmconstructioninputs.chkprecastblackplastic.Checked = True And frmconstructioninputs.chkprecastwhiteplastic.Checked = False Then
            ListView2.Items.Add("Black Cure Plastic Used", c) 'ADD Black cure plastic for the top
            If frmconstructioninputs.chkprecastblackplastic.Checked = frmGeneral.deffrmconstructioninputschkprecastblackplastic Then defaultvalue(1, 2)
            c += 1
        End If
        ' The wet blanket and side cover rows appear only when checked and carry no value column;
        ' their default test compares the checked state, which is True here, with the stored
        ' default.
        If frmconstructioninputs.chkprecastblanket.Checked = True Then 'ADD wet blanket used
            ListView2.Items.Add("Wet Blanket Used", c)
            If frmconstructioninputs.chkprecastblanket.Checked = frmGeneral.deffrmconstructioninputschkprecastblanket Then defaultvalue(1, 2)
            c += 1
        End If
        If frmconstructioninputs.chkcureonsides.Checked = True Then 'ADD cure on sides used
            ListView2.Items.Add("Blanket/Tarp Used on Sides", c)
            If frmconstructioninputs.chkcureonsides.Checked = frmGeneral.deffrmconstructioninputschkcureonsides Then defaultvalue(1, 2)
            c += 1
        End If
        ListView2.Items.Add("Cure Method Application Age", c)
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudprecastcuretime.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        ' Only negative ages are questioned, so 0 passes, unlike removal age, where 0 is
        ' questioned; a default value skips the range test.
        If frmconstructioninputs.nudprecastcuretime.Value = frmGeneral.deffrmconstructioninputsnudprecastcuretime Then defaultvalue(1, 2) Else If frmconstructioninputs.nudprecastcuretime.Value < 0 Then questionablevalue(1, 2)
        c += 1
    End Sub

    ''' <summary>
    ''' Lists pavement inputs: the selected cure method row first, then that method's rows through
    ''' the helpers below. The Select Case matches the exact combo text, so None and any text not in
    ''' the list add no further rows.
    ''' </summary>
    Sub listconstructpavements()
        ListView2.Items.Add("Selected Cure Method", c) 'ADD a cure method
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cbopavementcure.Text)
        If frmconstructioninputs.cbopavementcure.Text = frmGeneral.deffrmconstructioninputscbopavementcuretext Then defaultvalue(1, 2)
        c += 1
        Select Case frmconstructioninputs.cbopavementcure.Text
            Case "None"
            ' All three compound types share one helper; they differ only in the method row
            ' already added.
            Case "Monomolecular Compound", "Single Coat Curing Compound", "Double Coat Curing Compound"
                listconstructpavementcurecompounds()
            Case "Clear Plastic Sheeting", "Black Plastic Sheeting"
                listconstructpavementplastic()
            ' Blanket reuses the plastic application and removal time rows and then adds the
            ' R-value row, giving three rows after the method row.
            Case "Blanket"
                listconstructpavementplastic()
                ListView2.Items.Add("Blanket R-Value", c) 'ADD an R-Value
                ListView2.Items(c - 1).SubItems.Add(Math.Round(frmconstructioninputs.nudrvalue.Value, 2))
                ListView2.Items(c - 1).SubItems.Add(frmGeneral.unitdegree)
                If Math.Round(Convert.ToDouble(frmconstructioninputs.nudrvalue.Value) * unitrvalue, 1) = frmGeneral.deffrmconstructioninputsnudrvalue Then defaultvalue(1, 2)
                c += 1
        End Select

    End Sub

    ''' <summary>
    ''' Adds three rows for curing compounds: application rate, application time and compound color.
    ''' The time reads the same nudtimedelay control as the plastic helper, so both paths show one
    ''' shared value.
    ''' </summary>
    Sub listconstructpavementcurecompounds()
        ListView2.Items.Add("Cure Method Application Rate", c) 'ADD an application rate
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudapplicationrate.Value)
        ' The unit column is copied from the label text, so it matches whatever units the inputs
        ' form currently shows.
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.lblapplicationrateunits.Text)
        ' The application rate is only compared with its default; it has no range test.
        If frmconstructioninputs.nudapplicationrate.Value = frmGeneral.deffrmconstructioninputsnudapplicationrate Then defaultvalue(1, 2)
        c += 1
        ListView2.Items.Add("Time of Cure Method Application", c)
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudtimedelay.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        ' A default match skips the range test, and only values below 0 are questioned, so an
        ' application at hour 0 passes.
        If frmconstructioninputs.nudtimedelay.Value = frmGeneral.deffrmconstructioninputsnudtimedelay Then defaultvalue(1, 2) Else If frmconstructioninputs.nudtimedelay.Value < 0 Then questionablevalue(1, 2)
        c += 1
        ListView2.Items.Add("Cure Method Color", c)
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.cbocuremethodcolor.Text)
        If frmconstructioninputs.cbocuremethodcolor.Text = frmGeneral.deffrmconstructioninputscbocuremethodcolortext Then defaultvalue(1, 2)
        c += 1
    End Sub

    ''' <summary>
    ''' Adds the application and removal time rows used by plastic sheeting and blanket curing. Each
    ''' is compared with its default and questioned only when negative; no test compares the two
    ''' times with each other.
    ''' </summary>
    Sub listconstructpavementplastic()
        ListView2.Items.Add("Time of Cure Method Application", c)
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudtimedelay.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.nudtimedelay.Value = frmGeneral.deffrmconstructioninputsnudtimedelay Then defaultvalue(1, 2) Else If frmconstructioninputs.nudtimedelay.Value < 0 Then questionablevalue(1, 2)
        c += 1
        ListView2.Items.Add("Time of Cure Method Removal", c)
        ListView2.Items(c - 1).SubItems.Add(frmconstructioninputs.nudcureremoval.Value)
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If frmconstructioninputs.nudcureremoval.Value = frmGeneral.deffrmconstructioninputsnudcureremoval Then defaultvalue(1, 2) Else If frmconstructioninputs.nudcureremoval.Value < 0 Then questionablevalue(1, 2)
        c += 1
    End Sub

End Class
