' Fills ListView2 with a review summary of the user's inputs, reading control values directly from
' the forms held by formtoc and comparing many of them with stored defaults on formtoc.frmGeneral.
' Every row is added through the shared counter c, which stays one past the index of the newest
' row, so each step adds a row with Items.Add, appends value and unit subitems to Items(c - 1),
' then increments c. listenvirosummary clears the list and resets c to 1, so calling it after the
' other methods would wipe their rows; listconstruct and listpanelchlorideinputs only append.
' listconstruct hands off to a shape-specific listing method, and listpanelchlorideinputs calls
' listbarriermethod partway through, so barrier rows land between the precast age and exposure
' class rows.
Partial Public Class forminputcheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the corrosion inputs after whatever rows already exist, continuing from the current
    ''' c rather than clearing. On entry c must equal ListView2.Items.Count + 1, otherwise Items(c -
    ''' 1) would address the wrong row or throw.
    ''' </summary>
    Public Sub listpanelchlorideinputs()
        'for corrosion, listing out all the inputs for cl content
        If formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked Then
            'if the user decided to enter a manual threshhold value
            ListView2.Items.Add("Top Steel Cl Threshhold", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudtopClthresshold.Value, String))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.lbltopClthressholdunits.Text)
            ' CDbl turns the NumericUpDown's Decimal value into a Double, so the default test is
            ' an exact Double equality and any difference in the last digit fails it.
            If CDbl(formtoc.frmcorrosioninputs.nudtopClthresshold.Value) = formtoc.frmGeneral.deffrmcorrosioninputstopClthresshold Then
                defaultvalue(1, 2)
            End If
            c += 1
            ListView2.Items.Add("Bottom Steel Cl Threshhold", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudbottomClthresshold.Value, String))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.lbltopClthressholdunits.Text)
            If CDbl(formtoc.frmcorrosioninputs.nudbottomClthresshold.Value) = formtoc.frmGeneral.deffrmcorrosioninputsbottomClthresshold Then
                defaultvalue(1, 2)
            End If
            c += 1
        Else
            ListView2.Items.Add("Top Steel Type", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text)
            If formtoc.frmcorrosioninputs.cbotypetopmatsteel.Text = formtoc.frmGeneral.deffrmcorrosioninputstypetopmatsteel Then
                defaultvalue(1, 2)
            End If
            c += 1
            ListView2.Items.Add("Bottom Steel Type", c)
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text)
            If formtoc.frmcorrosioninputs.cbotypebottommatsteel.Text = formtoc.frmGeneral.deffrmcorrosioninputstypebottommatsteel Then
                defaultvalue(1, 2)
            End If
            c += 1
            ' Each inhibitor option is tested on its own, so every checked option adds its own
            ' row. Inside this branch Checked is True, so the default test passes only when the
            ' stored default for this option is True.
            If formtoc.frmcorrosioninputs.radnocorrosioninhibitor.Checked = True Then
                ListView2.Items.Add("No Corrosion Inhibitor Used", c)
                If formtoc.frmcorrosioninputs.radnocorrosioninhibitor.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradnocorosioninhibitor Then
                    defaultvalue(1, 2)
                End If
                c += 1
            End If
            If formtoc.frmcorrosioninputs.radCNI.Checked = True Then
                ListView2.Items.Add("Calcium Nitrite Inhibitor Dose", c)
                ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudCNIdose.Value, String))
                ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.lblCNIdoseunits.Text)
                ' The dose row counts as default only when both the option and the dose match
                ' their stored defaults. The non-short-circuit And evaluates both sides.
                If formtoc.frmcorrosioninputs.radCNI.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradCNI And formtoc.frmcorrosioninputs.nudCNIdose.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudCNIdose Then
                    defaultvalue(1, 2)
                End If
                c += 1
            End If
            If formtoc.frmcorrosioninputs.radaminesandesters.Checked = True Then
                ListView2.Items.Add("Amines and Esters Used", c)
                If formtoc.frmcorrosioninputs.radaminesandesters.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradaminesandesters Then
                    defaultvalue(1, 2)
                End If
                c += 1
            End If
        End If
        ' When this box is checked, a single placeholder row reading Default is added and
        ' defaultvalue is called with no comparison. When it is unchecked, Dref and m are listed
        ' from the top controls and no default test is made.
        If formtoc.frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked Then
            'if the user is manually inputting diffusion constants for castinplace concrete
            ListView2.Items.Add("Cast-In-Place Diffusion Parameters", c)
            ListView2.Items(c - 1).SubItems.Add("Default")
            defaultvalue(1, 2)
            c += 1
        Else
            ListView2.Items.Add("Cast-In-Place Dref", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudtopD.Value, String))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.Label3.Text)
            c += 1
            ListView2.Items.Add("Cast-In-Place m", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudtopm.Value, String))
            c += 1
        End If
        ' This mirrors the cast-in-place block, reading the bottom controls for Dref and m.
        If formtoc.frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked Then
            'if the user is manually inputting diffusion constants for precast concrete
            ListView2.Items.Add("Precast Diffusion Parameters", c)
            ListView2.Items(c - 1).SubItems.Add("Default")
            defaultvalue(1, 2)
            c += 1
        Else
            ListView2.Items.Add("Precast Dref", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudbottomD.Value, String))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.lblbottomDunits.Text)
            c += 1
            ListView2.Items.Add("Precast m", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudbottomm.Value, String))
            c += 1
        End If
        ' The precast age row is listed whatever was chosen above, and it is tested against its
        ' stored default.
        ListView2.Items.Add("Precast age when Cast-In-Place Placed", c)
        ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudprecastage.Value, String))
        ListView2.Items(c - 1).SubItems.Add("Days")
        If formtoc.frmcorrosioninputs.nudprecastage.Value = formtoc.frmGeneral.deffrmcorrosioninputsnudprecastage Then
            defaultvalue(1, 2)
        End If
        c += 1
        ' listbarriermethod advances the same counter c, so its rows follow the precast age row
        ' and the exposure class row comes after them.
        listbarriermethod(ListView2)
        ListView2.Items.Add("Exposure Class", c)
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.cboexposureclass.Text)
        If formtoc.frmcorrosioninputs.cboexposureclass.Text = formtoc.frmGeneral.deffrmcorrosioninputsexposureclass Then
            defaultvalue(1, 2)
        End If
        c += 1
        ' The manual surface chloride values are compared with buildupconstant and maxCs held on
        ' the corrosion form itself, not with frmGeneral defaults.
        If formtoc.frmcorrosioninputs.chkmanualchloridesurface.Checked = True Then
            'if the user is entering manually the parameters for the buildup and concentration of chlorides at the surface
            ListView2.Items.Add("Build-Up Constant b", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudbuildupconstant.Value, String))
            If CDbl(formtoc.frmcorrosioninputs.nudbuildupconstant.Value) = formtoc.frmcorrosioninputs.buildupconstant Then
                defaultvalue(1, 2)
            End If
            c += 1
            ListView2.Items.Add("Max Cl Conc. Cs", c)
            ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudmaxCs.Value, String))
            ListView2.Items(c - 1).SubItems.Add(formtoc.frmcorrosioninputs.lblmaxCsunits.Text)
            If CDbl(formtoc.frmcorrosioninputs.nudmaxCs.Value) = formtoc.frmcorrosioninputs.maxCs Then
                defaultvalue(1, 2)
            End If
            c += 1
        End If
        ' This row and the existing structure row carry only a label with no value subitem, so
        ' they only show that the option is on.
        If formtoc.frmcorrosioninputs.chkmanualinitialCl.Checked = True Then
            'if the user elects to enter the initial cl concentration manually in kg/m3 or lb/yd3
            ListView2.Items.Add("Initial Cl Conc. Entered", c)
            c += 1
        End If
        'if this is a model versus predicted comparinson
        If formtoc.frmcorrosioninputs.chkexistingstructure.Checked = True Then
            ListView2.Items.Add("Existing Structure Comparison", c)
            'no need to input the information as that would affect the concentration, used as a marker in the excel file.
            c += 1
        End If
    End Sub
    ''' <summary>
    ''' Lists the barrier rows into the list view passed in. The parameter has no declared type, so
    ''' it is Object, and each member call on it is late-bound, which compiles only with Option
    ''' Strict Off. It indexes rows with the class counter c rather than the list's own count, so
    ''' the list passed must be the one c is tracking.
    ''' </summary>
    Private Sub listbarriermethod(ByVal listview)
        'for listing out the barrier method if selected
        If formtoc.frmcorrosioninputs.radnobarrier.Checked Then
            'if no barrier method was selected
            listview.Items.Add("No Barrier Method Selected", c)
            If formtoc.frmcorrosioninputs.radnobarrier.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradnobarrier Then
                defaultvalue(1, 2)
            End If
            c += 1
        End If
        ' A membrane adds three rows: the selection, then the warranty and degradation periods,
        ' both labeled in years.
        If formtoc.frmcorrosioninputs.radmembrane.Checked Then
            'if a membrane was selected
            listview.Items.Add("Membrane Selected", c)
            If formtoc.frmcorrosioninputs.radmembrane.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradmembrane Then
                defaultvalue(1, 2)
            End If
            c += 1
            listview.Items.Add("Membrane Warranty Period", c)
            listview.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudwarrantyperiod.Value, String))
            listview.Items(c - 1).SubItems.Add("years")
            c += 1
            listview.Items.Add("Membrane Degredation Period", c)
            listview.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudmembranedegradation.Value, String))
            listview.Items(c - 1).SubItems.Add("years")
            c += 1
        End If
        ' A sealer adds three rows: the selection, then the degradation period and the
        ' reapplication interval, both labeled in years.
        If formtoc.frmcorrosioninputs.radsealer.Checked Then
            'if a sealer type was selected
            listview.Items.Add("Sealer Selected", c)
            If formtoc.frmcorrosioninputs.radsealer.Checked = formtoc.frmGeneral.deffrmcorrosioninputsradsealer Then
                defaultvalue(1, 2)
            End If
            c += 1
            listview.Items.Add("Sealer Degredation Period", c)
            listview.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudsealerdegradation.Value, String))
            listview.Items(c - 1).SubItems.Add("years")
            c += 1
            listview.Items.Add("Sealer Reapplication Interval", c)
            listview.Items(c - 1).SubItems.Add(CType(formtoc.frmcorrosioninputs.nudsealerreapplication.Value, String))
            listview.Items(c - 1).SubItems.Add("years")
            c += 1
        End If
    End Sub
    ''' <summary>
    ''' Starts the summary from scratch: it clears ListView2, resets c to 1, then lists the mean
    ''' daily extremes of the environment data.
    ''' </summary>
    Public Sub listenvirosummary()
        'listing out the appropriate inputs
        ListView2.Items.Clear()
        c = 1
        Dim i As Integer
        Dim maxtemp As Double = 0
        Dim mintemp As Double = 0
        Dim maxsolar As Double = 0
        Dim maxwind As Double = 0
        Dim maxrh As Double = 0
        Dim minrh As Double = 0
        'calculating out the ave environmental conditions
        ListView2.Items.Add("Environment Inputs Summary", c)
        ' The header font is a new Font built from the list's current font, with Underline and
        ' Bold ORed into the existing style, so any base style such as italic is kept.
        ListView2.Items(c - 1).Font = New Drawing.Font(ListView2.Font, ListView2.Font.Style Or FontStyle.Underline Or FontStyle.Bold)
        c += 1
        ' newminandmaxes is read as (quantity, day, 0 for the daily max or 1 for the daily min),
        ' with quantity 0 solar, 1 temperature, 2 relative humidity and 3 wind. Each sum is later
        ' divided by days to give a mean of daily extremes; for example, daily maximum
        ' temperatures of 30 and 32 over 2 days give 31.
        For i = 0 To formtoc.frmenvironment.days - 1
            maxtemp += formtoc.frmenvironment.newminandmaxes(1, i, 0)
            mintemp += formtoc.frmenvironment.newminandmaxes(1, i, 1)
            maxsolar += formtoc.frmenvironment.newminandmaxes(0, i, 0)
            maxwind += formtoc.frmenvironment.newminandmaxes(3, i, 0)
            maxrh += formtoc.frmenvironment.newminandmaxes(2, i, 0)
            minrh += formtoc.frmenvironment.newminandmaxes(2, i, 1)
        Next
        ' If days is zero, the loop never runs and each division is 0 / 0 in Double, which gives
        ' NaN rather than an exception, and NaN is then displayed as text.
        maxtemp /= formtoc.frmenvironment.days
        mintemp /= formtoc.frmenvironment.days
        maxsolar /= formtoc.frmenvironment.days
        maxwind /= formtoc.frmenvironment.days
        maxrh /= formtoc.frmenvironment.days
        minrh /= formtoc.frmenvironment.days
        'the class holds the array of min and max daily values, using these to calculate the ave. max daily humidity, wind, solar, and min daily temperature
        If formtoc.frmGeneral.unittype = 0 Then
            'metric
            ListView2.Items.Add("Ave. Daily Max Temp.", c)
            ' Values are rounded to one decimal for display only. Both unit branches list the same
            ' six rows and differ only in the temperature label; solar and wind are labeled W/m^2
            ' and m/s in either case.
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxtemp, 1), String))
            ListView2.Items(c - 1).SubItems.Add("°C")
            c += 1
            ListView2.Items.Add("Ave. Daily Min Temp.", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(mintemp, 1), String))
            ListView2.Items(c - 1).SubItems.Add("°C")
            c += 1
            ListView2.Items.Add("Ave. Max Daily Solar Radiation", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxsolar, 1), String))
            ListView2.Items(c - 1).SubItems.Add("W/m^2")
            c += 1
            ListView2.Items.Add("Ave. Max Daily Wind Speed", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxwind, 1), String))
            ListView2.Items(c - 1).SubItems.Add("m/s")
            c += 1
            ListView2.Items.Add("Ave. Max Relative Humidity", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxrh, 1), String))
            ListView2.Items(c - 1).SubItems.Add("%")
            c += 1
            ListView2.Items.Add("Ave. Min Relative Humidity", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(minrh, 1), String))
            ListView2.Items(c - 1).SubItems.Add("%")
            c += 1
        Else
            'english
            ListView2.Items.Add("Ave. Daily Max Temp.", c)
            ' This branch runs for any unittype other than 0, and the averages are shown as
            ' stored, with no unit conversion here.
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxtemp, 1), String))
            ListView2.Items(c - 1).SubItems.Add("°F")
            c += 1
            ListView2.Items.Add("Ave. Daily Min Temp.", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(mintemp, 1), String))
            ListView2.Items(c - 1).SubItems.Add("°F")
            c += 1
            ListView2.Items.Add("Ave. Max Daily Solar Radiation", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxsolar, 1), String))
            ListView2.Items(c - 1).SubItems.Add("W/m^2")
            c += 1
            ListView2.Items.Add("Ave. Max Daily Wind Speed", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxwind, 1), String))
            ListView2.Items(c - 1).SubItems.Add("m/s")
            c += 1
            ListView2.Items.Add("Ave. Max Relative Humidity", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(maxrh, 1), String))
            ListView2.Items(c - 1).SubItems.Add("%")
            c += 1
            ListView2.Items.Add("Ave. Min Relative Humidity", c)
            ListView2.Items(c - 1).SubItems.Add(CType(Math.Round(minrh, 1), String))
            ListView2.Items(c - 1).SubItems.Add("%")
            c += 1
        End If
    End Sub
    ''' <summary>
    ''' Appends the construction inputs after the existing rows: a blank spacer row, a bold
    ''' underlined header, the fresh concrete temperature, then the shape-specific rows.
    ''' </summary>
    Public Sub listconstruct()
        'listing out all the construction inputs
        ListView2.Items.Add("", c)
        c += 1
        ListView2.Items.Add("Construction Inputs", c)
        ListView2.Items(c - 1).Font = New Drawing.Font(ListView2.Font, ListView2.Font.Style Or FontStyle.Underline Or FontStyle.Bold)
        c += 1
        ListView2.Items.Add("Concrete Fresh Temperature", c)
        ListView2.Items(c - 1).SubItems.Add(CType(formtoc.frmconstructioninputs.placementtemp, String))
        ListView2.Items(c - 1).SubItems.Add(formtoc.frmGeneral.unitdegree)
        If formtoc.frmconstructioninputs.placementtemp = formtoc.frmGeneral.deffrmconstructioninputsplacementtemp Then
            defaultvalue(1, 2)
        End If
        ' The temperature is flagged questionable at or beyond water's freezing and boiling
        ' points. unittype 1 uses 32 and 212 °F, and any other unittype uses 0 and 100; for
        ' example, 35 passes in °F but 32 is flagged, and 100 is flagged in °C. A value can also
        ' trigger both defaultvalue and questionablevalue.
        If formtoc.frmGeneral.unittype = 1 Then
            If formtoc.frmconstructioninputs.placementtemp <= 32 Or formtoc.frmconstructioninputs.placementtemp >= 212 Then
                questionablevalue(1, 2)
            End If
        Else
            If formtoc.frmconstructioninputs.placementtemp <= 0 Or formtoc.frmconstructioninputs.placementtemp >= 100 Then
                questionablevalue(1, 2)
            End If
        End If

        ' c advances only after both checks, so both calls run while the temperature row is still
        ' the newest.
        c += 1
        ' Choice selects the shape listing. Cases 7 and 8 both pass True to the deck listing, 10
        ' passes whether precast panels are checked, and 11 to 14 share one precast listing. A
        ' value outside 1 to 15 adds no shape rows.
        Select Case formtoc.frmshape.Choice
            'shape=1 rectangles column
            'shape=2 rectangles footing
            'shape=3 partially submerged
            'shape=4 single layer Rectangles
            'shape=5 T cap
            'shape=6 circular column
            'shape=7,8 jointed bridge deck
            'shape=9 non-j bridge deck
            'shape=10 j bridge deck with precast panels
            'shape=11 w/t beam
            'shape=12 tub beams
            'shape=13 box beams
            'shape=14 I beams
            'shape = 15 pavement
            Case 1
                listconstructrectcolumn()
            Case 2
                listconstructrectfooting()
            Case 3
                listconstructpartiallysubmerged()
            Case 4
                listconstructrectcap()
            Case 5
                listconstructtcap()
            Case 6
                listconstructcircularcolumn()
            Case 7
                listconstructbridgedeck(True)
            Case 8
                listconstructbridgedeck(True)
            Case 9
                listconstructbridgedeck(False)
            Case 10
                listconstructbridgedeck(formtoc.frmdeckdimensions.chkprecastpanel.Checked)
            Case 11
                listconstructprecast()
            Case 12
                listconstructprecast()
            Case 13
                listconstructprecast()
            Case 14
                listconstructprecast()
            Case 15
                listconstructpavements()
        End Select
    End Sub
End Class
