' Lists the construction inputs on the check form so the user can review them before a run, with
' one sub per structural case and the caller choosing which one to call. Each sub reads values
' from formtoc.frmconstructioninputs and the chosen element form, and appends rows to ListView2
' holding a label, a value and a unit. Each value is compared with the defaults stored on
' formtoc.frmGeneral or with simple range tests, and the row is passed to defaultvalue or
' questionablevalue. All four subs advance the shared counter c by one per row. Each starts from
' whatever c holds on entry, so the caller sets its starting value and any rows already in the
' list.
Imports BYOBServiceInputSets.HeatGeneration.InitialConstructionRoomTemp

Imports System
Imports System.ComponentModel
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports BYOBServiceInputSets
Imports System.Drawing

Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the form, side-cure, submerged-water and formliner rows for the case whose element
    ''' options come from formtoc.frmrectangularcolumn. Unlike the footing-style subs, it lists no
    ''' soil temperature, subbase or top-cure rows.
    ''' </summary>
    Sub listconstructrectcolumn()
        ' Items.Add(text, c) passes c as the row's image index. Items(c - 1) on the next lines
        ' finds the new row only when c equals Items.Count after the add, so every row added here
        ' must be followed by exactly one increment of c.
        ListView2.Items.Add("Blanket R-Value", c)
        ' NumericUpDown.Value is a Decimal, and Math.Round(Decimal, 2) rounds halves to even:
        ' 1.125 is shown as 1.12 and 1.135 as 1.14.
        ListView2.Items(c - 1).SubItems.Add(CStr(Math.Round(formtoc.frmconstructioninputs.nudrvalue.Value, 2)))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        ' The default test uses the unrounded value, so 1.234 is not flagged as default against a
        ' default of 1.23, even though the row shows 1.23.
        If CDbl(formtoc.frmconstructioninputs.nudrvalue.Value) = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1

        ListView2.Items.Add("Forms are stripped after", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.removalage))
        ListView2.Items(c - 1).SubItems.Add("hrs")
        ' ElseIf means the questionable test runs only when removalage differs from the default.
        ' If the default were 0, a value of 0 would be flagged only by defaultvalue.
        If formtoc.frmconstructioninputs.removalage = formtoc.frmGeneral.deffrmconstructioninputstxtremovalage Then
            Call defaultvalue(1, 2)
        ElseIf formtoc.frmconstructioninputs.removalage <= 0 Then
            Call questionablevalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Form Color", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformcolor.Text)
        If formtoc.frmconstructioninputs.cboformcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscboformcolorText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Form Type", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformtype.Text)
        If formtoc.frmconstructioninputs.cboformtype.Text = formtoc.frmGeneral.deffrmconstructioninputscboformtypeText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' The submerged option for this case is read from the column form, while the temperature
        ' itself comes from the construction inputs form.
        If formtoc.frmrectangularcolumn.chksubmerged.Checked = True Then
            ListView2.Items.Add("Submerged water temperature", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.extwatertemp))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If formtoc.frmconstructioninputs.extwatertemp = formtoc.frmGeneral.deffrmconstructioninputsextwatertemp Then
                Call defaultvalue(1, 2)
            End If
            ' This is a separate If, not an ElseIf, so a temperature of 0 that also equals the
            ' default triggers both defaultvalue and questionablevalue on the same row.
            If formtoc.frmconstructioninputs.extwatertemp = 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
        End If
        ' Only this row is added when all four cure boxes are clear. It has no value or unit
        ' subitems, and it is passed to defaultvalue rather than questionablevalue.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then
            ListView2.Items.Add("No Cure Method Chosen", c)
            Call defaultvalue(1, 2)
            c = c + 1
        End If
        ' Each ticked cure box gets its own "Cure Method" row. With black plastic and wet blanket
        ' both ticked, two rows are added and c rises by 2.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
            ListView2.Items.Add("Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
            ListView2.Items.Add("Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkcure.Checked = True Then
            ListView2.Items.Add("Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Cure Compound")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
            ListView2.Items.Add("Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
            c = c + 1
        End If
        ' The same four-box test is repeated with an empty Then. The delay row in the Else is
        ' listed only when at least one cure method is ticked, because the delay has no meaning
        ' without one.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then

        Else
            ListView2.Items.Add("Delay between stripping and curing", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.delay))
            ListView2.Items(c - 1).SubItems.Add("hrs")
            ' A delay of 0 or less is flagged. No default comparison is made for the delay.
            If formtoc.frmconstructioninputs.delay <= 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
        End If
        ' This Add call omits c, so the row gets no image index. Items(c - 1) still depends on c
        ' matching the item count.
        If formtoc.frmconstructioninputs.chkwidthformliner.Checked = True Then
            ListView2.Items.Add("Side with formliner")
            ListView2.Items(c - 1).SubItems.Add("width")
            c = c + 1
        End If
        ' The width and depth formliner boxes are independent, so ticking both adds two "Side with
        ' formliner" rows.
        If formtoc.frmconstructioninputs.chkdepthformliner.Checked = True Then
            ListView2.Items.Add("Side with formliner")
            ListView2.Items(c - 1).SubItems.Add("depth")
            c = c + 1
        End If



    End Sub
    ''' <summary>
    ''' Appends rows for the case whose element options come from formtoc.frmrectangularfooting.
    ''' Form and side-cure rows appear only when that form's chksoil box is clear. Soil temperature,
    ''' subbase, top-blanket time and top-cure rows are always added.
    ''' </summary>
    Sub listconstructrectfooting()
        ListView2.Items.Add("Blanket R-Value", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(Math.Round(formtoc.frmconstructioninputs.nudrvalue.Value, 2)))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If CDbl(formtoc.frmconstructioninputs.nudrvalue.Value) = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' When chksoil is ticked, the form stripping, colour, type, side cure and delay rows are
        ' all skipped.
        If formtoc.frmrectangularfooting.chksoil.Checked = False Then
            ListView2.Items.Add("Forms are stripped after", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.removalage))
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If formtoc.frmconstructioninputs.removalage = formtoc.frmGeneral.deffrmconstructioninputstxtremovalage Then
                Call defaultvalue(1, 2)
            ElseIf formtoc.frmconstructioninputs.removalage <= 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Form Color", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformcolor.Text)
            If formtoc.frmconstructioninputs.cboformcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscboformcolorText Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Form Type", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformtype.Text)
            If formtoc.frmconstructioninputs.cboformtype.Text = formtoc.frmGeneral.deffrmconstructioninputscboformtypeText Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
            ' This check sits inside the chksoil branch, so the "No Side Cure Method Chosen" row
            ' cannot appear when chksoil is ticked.
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then
                ListView2.Items.Add("No Side Cure Method Chosen", c)
                Call defaultvalue(1, 2)
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Black Plastic")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkcure.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Cure Compound")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then

            Else
                ' The delay row is nested in the same chksoil branch as the side cure rows, so
                ' both appear or are skipped together.
                ListView2.Items.Add("Delay between stripping and curing", c)
                ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.delay))
                ListView2.Items(c - 1).SubItems.Add("hrs")
                If formtoc.frmconstructioninputs.delay <= 0 Then
                    Call questionablevalue(1, 2)
                End If
                c = c + 1
            End If
        End If
        ' The water temperature row appears only when the footing's Submerged box is ticked. The
        ' soil temperature row below is always listed for a footing.
        If formtoc.frmrectangularfooting.chksubmerged.Checked = True Then
            ListView2.Items.Add("Submerged water temperature", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.extwatertemp))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
            If formtoc.frmconstructioninputs.extwatertemp = formtoc.frmGeneral.deffrmconstructioninputsextwatertemp Then
                Call defaultvalue(1, 2)
            End If
            If formtoc.frmconstructioninputs.extwatertemp = 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
        End If

        ' Listed for every footing whatever chksoil and chksubmerged hold. A value of 0 is flagged
        ' as questionable and a value equal to the default is marked as default, and both can
        ' happen at once.
        ListView2.Items.Add("Soil temperature", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.extsoiltemp))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If formtoc.frmconstructioninputs.extsoiltemp = formtoc.frmGeneral.deffrmconstructioninputsextsoiltemp Then
            Call defaultvalue(1, 2)
        End If
        If formtoc.frmconstructioninputs.extsoiltemp = 0 Then
            Call questionablevalue(1, 2)
        End If
        c = c + 1
        ' The subbase text is compared as a whole string with the stored default. Any difference,
        ' including in letter case, counts as non-default.
        ListView2.Items.Add("Footing Subbase", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cbosubbase.Text)
        If formtoc.frmconstructioninputs.cbosubbase.Text = formtoc.frmGeneral.deffrmconstructioninputscbosubbaseText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' The shaded row needs both chksoil clear and the shaded box ticked, so it is never shown
        ' with chksoil ticked even if the shaded box is set.
        If formtoc.frmrectangularfooting.chksoil.Checked = False And formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = True Then
            ListView2.Items.Add("Sides are Shaded", c)
            ' Inside this branch Checked is always True, so defaultvalue is called only when the
            ' stored default is also True.
            If formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = formtoc.frmGeneral.deffrmconstructioninputschkfootingsidesshaded Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
        End If

        ' The blanket placement time is compared only with its default. No range test is applied,
        ' unlike the stripping time and delay.
        ListView2.Items.Add("Time of top cure blanket placement", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.blanketcuretime))
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If formtoc.frmconstructioninputs.blanketcuretime = formtoc.frmGeneral.deffrmconstructioninputstxtblankettime Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' Wet blanket is listed for the top surface on every call. Black and clear plastic rows
        ' below are added in addition to it, not instead of it.
        ListView2.Items.Add("Footing top cure method used")
        ListView2.Items(c - 1).SubItems.Add("Wet blanket")
        c = c + 1
        ' With both top plastic boxes ticked, three top-cure rows are listed in total and c rises
        ' by 3.
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c = c + 1
        End If

    End Sub
    ''' <summary>
    ''' Follows the same layout as the footing sub, but reads chksoil from
    ''' formtoc.frmpartiallysubmerged. It also lists the submerged water temperature on every call
    ''' instead of only when a submerged box is ticked.
    ''' </summary>
    Sub listconstructpartiallysubmerged()
        ListView2.Items.Add("Blanket R-Value", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(Math.Round(formtoc.frmconstructioninputs.nudrvalue.Value, 2)))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If CDbl(formtoc.frmconstructioninputs.nudrvalue.Value) = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' A ticked chksoil on the partially submerged form removes every form and side-cure row,
        ' just as in the footing sub.
        If formtoc.frmpartiallysubmerged.chksoil.Checked = False Then
            ListView2.Items.Add("Forms are stripped after", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.removalage))
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If formtoc.frmconstructioninputs.removalage = formtoc.frmGeneral.deffrmconstructioninputstxtremovalage Then
                Call defaultvalue(1, 2)
            ElseIf formtoc.frmconstructioninputs.removalage <= 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Form Color", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformcolor.Text)
            If formtoc.frmconstructioninputs.cboformcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscboformcolorText Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
            ListView2.Items.Add("Form Type", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformtype.Text)
            If formtoc.frmconstructioninputs.cboformtype.Text = formtoc.frmGeneral.deffrmconstructioninputscboformtypeText Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then
                ListView2.Items.Add("No Side Cure Method Chosen", c)
                Call defaultvalue(1, 2)
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Black Plastic")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkcure.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Cure Compound")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
                ListView2.Items.Add("Side Cure Method", c)
                ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
                c = c + 1
            End If
            If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then

            Else
                ListView2.Items.Add("Delay between stripping and curing", c)
                ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.delay))
                ListView2.Items(c - 1).SubItems.Add("hrs")
                If formtoc.frmconstructioninputs.delay <= 0 Then
                    Call questionablevalue(1, 2)
                End If
                c = c + 1
            End If
        End If
        ' No submerged checkbox is consulted here, so this case always reports a water temperature
        ' and flags 0 as questionable.
        ListView2.Items.Add("Submerged water temperature", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.extwatertemp))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If formtoc.frmconstructioninputs.extwatertemp = formtoc.frmGeneral.deffrmconstructioninputsextwatertemp Then
            Call defaultvalue(1, 2)
        End If
        If formtoc.frmconstructioninputs.extwatertemp = 0 Then
            Call questionablevalue(1, 2)
        End If
        c = c + 1

        ' Soil temperature follows water temperature in this sub, so the two external temperatures
        ' always appear one after the other.
        ListView2.Items.Add("Soil temperature", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.extsoiltemp))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If formtoc.frmconstructioninputs.extsoiltemp = formtoc.frmGeneral.deffrmconstructioninputsextsoiltemp Then
            Call defaultvalue(1, 2)
        End If
        If formtoc.frmconstructioninputs.extsoiltemp = 0 Then
            Call questionablevalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Footing Subbase", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cbosubbase.Text)
        If formtoc.frmconstructioninputs.cbosubbase.Text = formtoc.frmGeneral.deffrmconstructioninputscbosubbaseText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' The shaded row here uses chksoil from the partially submerged form, together with the
        ' shared shaded checkbox on the construction inputs form.
        If formtoc.frmpartiallysubmerged.chksoil.Checked = False And formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = True Then
            ListView2.Items.Add("Sides are Shaded", c)
            If formtoc.frmconstructioninputs.chkfootingsidesshaded.Checked = formtoc.frmGeneral.deffrmconstructioninputschkfootingsidesshaded Then
                Call defaultvalue(1, 2)
            End If
            c = c + 1
        End If

        ' The top blanket and top cure rows close the list for this case on every call, whatever
        ' chksoil holds.
        ListView2.Items.Add("Time of top cure blanket placement", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.blanketcuretime))
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If formtoc.frmconstructioninputs.blanketcuretime = formtoc.frmGeneral.deffrmconstructioninputstxtblankettime Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Footing top cure method used")
        ListView2.Items(c - 1).SubItems.Add("Wet blanket")
        c = c + 1
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c = c + 1
        End If

    End Sub
    ''' <summary>
    ''' Appends rows for a case that always has forms, so no soil checkbox is consulted. It adds a
    ''' bottom-form type row and, for a precast bottom, a thickness row. It then lists the side
    ''' cure, delay and top-cure rows.
    ''' </summary>
    Sub listconstructrectcap()

        ListView2.Items.Add("Blanket R-Value", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(Math.Round(formtoc.frmconstructioninputs.nudrvalue.Value, 2)))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If CDbl(formtoc.frmconstructioninputs.nudrvalue.Value) = formtoc.frmGeneral.deffrmconstructioninputsnudrvalue Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Forms are stripped after", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.removalage))
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If formtoc.frmconstructioninputs.removalage = formtoc.frmGeneral.deffrmconstructioninputstxtremovalage Then
            Call defaultvalue(1, 2)
        ElseIf formtoc.frmconstructioninputs.removalage <= 0 Then
            Call questionablevalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Form Color", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformcolor.Text)
        If formtoc.frmconstructioninputs.cboformcolor.Text = formtoc.frmGeneral.deffrmconstructioninputscboformcolorText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ListView2.Items.Add("Form Type", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cboformtype.Text)
        If formtoc.frmconstructioninputs.cboformtype.Text = formtoc.frmGeneral.deffrmconstructioninputscboformtypeText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' The bottom form type is always listed and is compared with its own stored default text.
        ListView2.Items.Add("Bottom Form Type", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmconstructioninputs.cbocapbottom.Text)
        If formtoc.frmconstructioninputs.cbocapbottom.Text = formtoc.frmGeneral.deffrmconstructioninputscbocapbottomText Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' The thickness row appears only for the exact text "Precast Concrete". Any other spelling
        ' or case in the combo box skips it.
        If formtoc.frmconstructioninputs.cbocapbottom.Text = "Precast Concrete" Then
            ListView2.Items.Add("Precast Concrete Thickness", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.formbottomthick))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitlength)
            ' The thickness unit subitem uses frmGeneral.unitlength rather than unitdegree.
            If formtoc.frmconstructioninputs.formbottomthick = formtoc.frmGeneral.deffrmconstructioninputstxtformthickness Then
                Call defaultvalue(1, 2)
            End If
            ' With unittype 0, a thickness outside the half-open range (0.04, 2] is flagged. For
            ' example, 0.04 itself and 2.5 are both questionable, while 2 is not.
            If (formtoc.frmconstructioninputs.formbottomthick <= 0.04 Or formtoc.frmconstructioninputs.formbottomthick > 2) And formtoc.frmGeneral.unittype = 0 Then
                Call questionablevalue(1, 2)
            End If
            ' With unittype 1, each bound is the unittype 0 bound divided by 0.3048 (0.04 / 0.3048
            ' ≈ 0.1312, 2 / 0.3048 ≈ 6.5617). A value of 0.1 is flagged here, and so is 6.6.
            If (formtoc.frmconstructioninputs.formbottomthick <= 0.13123359580052493 Or formtoc.frmconstructioninputs.formbottomthick > 6.561679790026246) And formtoc.frmGeneral.unittype = 1 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
        End If
        ' Side cure rows are listed on every call in this sub, with no soil branch around them.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then
            ListView2.Items.Add("No Side Cure Method Chosen", c)
            Call defaultvalue(1, 2)
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkcure.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Cure Compound")
            c = c + 1
        End If
        If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
            ListView2.Items.Add("Side Cure Method", c)
            ListView2.Items(c - 1).SubItems.Add("Wet Blanket")
            c = c + 1
        End If
        ' As in the other subs, the empty Then leaves the delay row out when no side cure method
        ' is ticked.
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = False And formtoc.frmconstructioninputs.chkclearplastic.Checked = False And formtoc.frmconstructioninputs.chkcure.Checked = False And formtoc.frmconstructioninputs.chkwetblanket.Checked = False Then

        Else
            ListView2.Items.Add("Delay between stripping and curing", c)
            ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.delay))
            ListView2.Items(c - 1).SubItems.Add("hrs")
            If formtoc.frmconstructioninputs.delay <= 0 Then
                Call questionablevalue(1, 2)
            End If
            c = c + 1
        End If
        ' The top blanket time row comes after the side cure rows, so its position in the list
        ' depends on how many cure boxes are ticked.
        ListView2.Items.Add("Time of top cure blanket placement", c)
        ListView2.Items(c - 1).SubItems.Add(CStr(formtoc.frmconstructioninputs.blanketcuretime))
        ListView2.Items(c - 1).SubItems.Add("hrs")
        If formtoc.frmconstructioninputs.blanketcuretime = formtoc.frmGeneral.deffrmconstructioninputstxtblankettime Then
            Call defaultvalue(1, 2)
        End If
        c = c + 1
        ' As in the footing subs, a wet blanket top-cure row is always added. The plastic rows
        ' that follow use the same footing checkboxes on the construction inputs form.
        ListView2.Items.Add("Footing top cure method used")
        ListView2.Items(c - 1).SubItems.Add("Wet blanket")
        c = c + 1
        If formtoc.frmconstructioninputs.chkfootblackplastic.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Black Plastic")
            c = c + 1
        End If
        ' Clear plastic is listed after black plastic, so when both are ticked the wet blanket,
        ' black and clear rows appear in that order.
        If formtoc.frmconstructioninputs.chkfootclear.Checked = True Then
            ListView2.Items.Add("Footing top cure method used")
            ListView2.Items(c - 1).SubItems.Add("Clear Plastic")
            c = c + 1
        End If

    End Sub

End Class
