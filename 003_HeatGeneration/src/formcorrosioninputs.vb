' Manages the chloride and corrosion inputs for a deck. These are the steel chloride thresholds,
' the diffusion coefficient and aging exponent of the deck and precast-panel mixes, the surface
' buildup by exposure class, the barrier and existing-structure options, and an initial chloride
' profile by depth. Most values are derived from other forms (mix proportions, deck dimensions,
' project location, units) into NumericUpDown controls, which stay locked until the matching
' manual box is ticked. Checkbox and radio handlers refresh those controls through
' getsteelClthresshold, assigndiffusionparameters and assignsurfaceconstants.
' assignsurfaceconstants fills nothing until getcorrosioninputsfromfile has set one of the shared
' b values above zero. The profile lives in initialCl, is mirrored into a DataTable bound to
' dginitialCl, is copied back by getinitialCldatafromdatatable and is plotted by
' cmdinitialCl_Click.
Imports System.IO
Imports HeatGeneration.formtoc

Partial Public Class formcorrosioninputs
    ''' <summary>
    ''' Row 0 holds depths and row 1 holds concentrations, one column per profile point. ReDim (2,
    ''' n) gives n + 1 columns, and the code here fills and reads only columns 0 to n - 1.
    ''' </summary>
    Public initialCl(,) As Double ' This is the array of Cl and ages
    ''' <summary>
    ''' Number of profile points: deck thickness divided by the interval depth, truncated, plus one.
    ''' </summary>
    Public numinitialdepthintervals As Integer
    ''' <summary>
    ''' Set False by getinitialCldatafromdatatable when a grid cell cannot be read as a number.
    ''' </summary>
    Private initialCldataok As Boolean
    Private dtinitialCl As DataTable
    ''' <summary>
    ''' Binding manager for dtinitialCl on the grid, used to reach its DataView and refuse new rows.
    ''' </summary>
    Public cminitialCl As CurrencyManager
    ''' <summary>
    ''' A value of -1 means no cell; dginitialCl_CurrentCellChanged puts both markers back to -1.
    ''' </summary>
    Private lastEditedRowinitialCl As Integer = -1
    Private lastEditedColinitialCl As Integer = -1
    ''' <summary>
    ''' Becomes True after the first GetTheTableinitialCl call or the first Enter. It decides
    ''' whether Enter binds the grid or only reloads it, and whether GetTheTableinitialCl clears the
    ''' previous table.
    ''' </summary>
    Public dataloaded As Boolean = False
    ''' <summary>
    ''' Shared per-location constants set by getcorrosioninputsfromfile. Each b goes into
    ''' nudbuildupconstant, and each Cs is stored as the file value divided by 100.
    ''' </summary>
    Public Shared parkinggarageb, parkinggarageCs As Double
    Public Shared urbanroadb, urbanroadCs As Double
    Public Shared ruralroadb, ruralroadCs As Double
    ''' <summary>
    ''' Read from field 2 of the location row. When True, addmarineinputs adds the marine exposure
    ''' classes.
    ''' </summary>
    Public Shared marineexposure As Boolean
    ''' <summary>
    ''' Maximum surface chloride held as a fraction. assignsurfaceconstants multiplies it by the
    ''' units factor before showing it in nudmaxCs.
    ''' </summary>
    Public maxCs As Double
    ''' <summary>
    ''' Copy of nudbuildupconstant taken after assignsurfaceconstants applies the amines halving.
    ''' </summary>
    Public buildupconstant As Double
    Private Sub formcorrosioninputs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception while sizing the profile is swallowed, so the checkbox toggles below
        ' always run. A manual profile (opened from a file or ticked by the defaults) is kept.
        Try
            If formtoc.frmGeneral.filebeenopened And Not chkmanualinitialCl.Checked Then


                ' A deck thickness of 210 with an interval of 25 gives 210 / 25 = 8.4, truncated
                ' to 8, so 9 points; resetinitialCl then puts the last point at 210.
                numinitialdepthintervals = CType(decimal.Truncate(frmdeckdimensions.nuddeckthickness.Value / nudintervaldepth.Value) + 1, Int32)


                ' ReDim discards the earlier profile. resetinitialCl then zeroes the
                ' concentrations and rebinds the grid to the new size.
                ReDim initialCl(2, numinitialdepthintervals)

                resetinitialCl()

            End If

        Catch
        Finally

        End Try
        ' Each unchecked box is set True and then False so that its CheckedChanged handler runs.
        ' This puts the dependent controls into their unchecked state. A box already checked (by
        ' an opened file or the defaults) ran its handler then, and keeps its inputs.
        If Not chkmanualinitialCl.Checked Then chkmanualinitialCl.Checked = True : chkmanualinitialCl.Checked = False
        If Not chkexistingstructure.Checked Then chkexistingstructure.Checked = True : chkexistingstructure.Checked = False
        ' Checking the three radios in turn fires each handler. The barrier selected before (No
        ' Barrier on a form never set) is then selected again, with only its inputs shown.
        Dim barrier As RadioButton = If(radmembrane.Checked, radmembrane, If(radsealer.Checked, radsealer, radnobarrier))
        radmembrane.Checked = True
        radsealer.Checked = True
        radnobarrier.Checked = True
        barrier.Checked = True
        If Not chkmanualchloridesurface.Checked Then chkmanualchloridesurface.Checked = True : chkmanualchloridesurface.Checked = False
        If Not chkmanualClthresshold.Checked Then chkmanualClthresshold.Checked = True : chkmanualClthresshold.Checked = False

    End Sub
    ''' <summary>
    ''' Only hides the form, so every entered value stays in the instance until it is shown again.
    ''' </summary>
    Private Sub cmdback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdback.Click
        Me.Hide()
        frmenvironment.Show()
    End Sub
    ''' <summary>
    ''' While programclose is set, a close request becomes a hide, so the form instance and its
    ''' values survive.
    ''' </summary>
    Private Sub frmcorrosioninputs_closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If frmGeneral.programclose Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click

        Me.Hide()
        frminputcheck.Show()
    End Sub
    ''' <summary>
    ''' Runs each time focus enters the form. For member type 2 the grid is bound on first entry and
    ''' rebuilt from initialCl on later entries, and the chart is hidden until cmdinitialCl_Click
    ''' redraws it. The bottom-mat steel list is refreshed on every entry because the shape and
    ''' precast choice live on other forms.
    ''' </summary>
    Private Sub formcorrosioninputs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If frmmembertype.membertypeid = 2 Then
            If dataloaded = False Then
                setupyeartempdatatable()
                dataloaded = True
            Else
                reloadinitialCldata()
            End If
            chtgraphs.Visible = False
        End If
        showsteeltypes()
    End Sub
    Public Sub showsteeltypes()
        ' Captured before the list is rebuilt so the current choice can be put back afterwards.
        Dim testtext As String = cbotypebottommatsteel.Text
        ' And binds tighter than Or, so shape choice 7 alone, or choice 10 with the precast panel
        ' ticked, takes this branch, which leaves epoxy coating out of the bottom-mat list.
        If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
            cbotypebottommatsteel.Items.Clear()
            cbotypebottommatsteel.Items.Add("Black Steel")
            cbotypebottommatsteel.Items.Add("316 Stainless Steel")
            ' Epoxy is not offered here. It is replaced by the saved default, or by Black Steel
            ' when that default is itself epoxy.
            If testtext = "Epoxy Coated Steel" Then
                If frmGeneral.deffrmcorrosioninputstypebottommatsteel = "Epoxy Coated Steel" Then
                    cbotypebottommatsteel.Text = "Black Steel"
                Else
                    cbotypebottommatsteel.Text = frmGeneral.deffrmcorrosioninputstypebottommatsteel
                End If
            Else
                cbotypebottommatsteel.Text = testtext
            End If
        Else
            testtext = cbotypebottommatsteel.Text
            cbotypebottommatsteel.Items.Clear()
            cbotypebottommatsteel.Items.Add("Black Steel")
            cbotypebottommatsteel.Items.Add("316 Stainless Steel")
            cbotypebottommatsteel.Items.Add("Epoxy Coated Steel")
            ' The Try keeps a failure while restoring the old text from escaping the handler.
            Try
                cbotypebottommatsteel.Text = testtext
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Ticking unlocks both threshold boxes for typing. Unticking recomputes them from steel type
    ''' and inhibitor and locks them. The dose counts only while radCNI is on, and assigning the
    ''' Decimal dose to an Integer rounds it.
    ''' </summary>
    Private Sub chkmanualClthresshold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmanualClthresshold.CheckedChanged
        Dim CNIused As Integer
        If radCNI.Checked Then
            CNIused = nudCNIdose.Value
        Else
            CNIused = 0
        End If
        If chkmanualClthresshold.Checked Then
            nudtopClthresshold.Enabled = True
            nudbottomClthresshold.Enabled = True
        Else
            ' getsteelClthresshold returns 0 while the manual box is ticked, so the recompute
            ' belongs on this unticked branch, after the box has already changed.
            formtoc.frmcorrosioninputs.nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, CNIused, radaminesandesters.Checked)
            ' As in the inhibitor handlers, a bottom mat in a precast panel gets the no-inhibitor
            ' threshold.
            If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, False)
            Else
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, CNIused, radaminesandesters.Checked)
            End If
            nudtopClthresshold.Enabled = False
            nudbottomClthresshold.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the top threshold for the new steel type unless thresholds are manual. A value
    ''' above the control's Maximum would throw when assigned to Value, so it is clamped to Maximum.
    ''' </summary>
    Private Sub cbotypetopmatsteel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbotypetopmatsteel.SelectedIndexChanged
        Dim CNIused As Integer
        If radCNI.Checked Then
            CNIused = nudCNIdose.Value
        Else
            CNIused = 0
        End If
        If chkmanualClthresshold.Checked = False Then
            If getsteelClthresshold(cbotypetopmatsteel.Text, CNIused, radaminesandesters.Checked) < CType(formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum, Double) Then
                formtoc.frmcorrosioninputs.nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, CNIused, radaminesandesters.Checked)
            Else
                formtoc.frmcorrosioninputs.nudtopClthresshold.Value = formtoc.frmcorrosioninputs.nudtopClthresshold.Maximum

            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up a threshold as a fraction of concrete and scales it to the chloride units chosen in
    ''' frmGeneral. The factor is 100 for Percent of Concrete, or the concrete mass per volume from
    ''' calcrowconcchlorides for Mass/Volume. Black or epoxy steel with no inhibitor gives 0.0007 ×
    ''' 100 = 0.07 in percent units. With mix contents summing to 2400 in Mass/Volume, it gives
    ''' 0.0007 × 2400 = 1.68.
    ''' </summary>
    Public Function getsteelClthresshold(ByVal steeltype As String, ByVal CNIused As Integer, ByVal amines As Boolean) As Double
        Dim Clthresshold, convfactor As Double
        ' A units text matching neither case leaves convfactor at 0, so every threshold then comes
        ' back 0.
        Select Case formtoc.frmGeneral.cbochlorideunits.Text
            Case "Mass/Volume"
                convfactor = calcrowconcchlorides()
            Case "Percent of Concrete"
                convfactor = 100
        End Select


        ' Under the old unit type the dose is divided by 5 and stored back into an Integer, which
        ' rounds. A dose of 10 becomes 2, 15 becomes 3, and 12 gives 2.4, which becomes 2.
        If formtoc.frmGeneral.newunittype = 0 Then 'Old units were 0, new units are 1
            CNIused = CNIused / 5 'Convert to L/m3 from gal/yd3
        End If
        ' Returns 0 whenever the manual box is ticked; every caller in this form reads it only on
        ' its unticked path. A steel type matching none of the three cases also ends at 0.
        If formtoc.frmcorrosioninputs.chkmanualClthresshold.Checked = False Then
            'Note - all steel Clthressholds should be done as a percent of concrete
            'and converted to mass/volume of concrete for input calculations.
            Select Case steeltype
                Case "Black Steel"


                    ' Only doses 0 and 2 to 6 have entries. Any other dose, such as 1 or 7, leaves
                    ' Clthresshold at its default of 0.
                    Select Case CNIused


                        Case 0
                            Clthresshold = 0.0007

                        Case 2
                            Clthresshold = 0.0015
                        Case 3
                            Clthresshold = 0.0024
                        Case 4
                            Clthresshold = 0.0032
                        Case 5
                            Clthresshold = 0.0037
                        Case 6
                            Clthresshold = 0.004

                    End Select
                    ' Amines replace whatever the dose gave with one fixed threshold.
                    If amines Then
                        Clthresshold = 0.0012
                    End If

                ' Stainless steel takes one value regardless of dose and amines.
                Case "316 Stainless Steel"
                    Clthresshold = 0.007



                ' Epoxy steel follows the same dose table and amines rule as black steel.
                Case "Epoxy Coated Steel"

                    Select Case CNIused
                        Case 0
                            Clthresshold = 0.0007
                        Case 2
                            Clthresshold = 0.0015
                        Case 3
                            Clthresshold = 0.0024
                        Case 4
                            Clthresshold = 0.0032
                        Case 5
                            Clthresshold = 0.0037
                        Case 6
                            Clthresshold = 0.004

                    End Select
                    If amines Then
                        Clthresshold = 0.0012
                    End If

            End Select

            Clthresshold = Clthresshold * convfactor
            Return (Clthresshold)

        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Mirrors the top-mat handler for the bottom mat. In the precast case, dose and amines are
    ''' forced off before the lookup, and the result is clamped to the control's Maximum.
    ''' </summary>
    Private Sub cbotypebottommatsteel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbotypebottommatsteel.SelectedIndexChanged
        Dim CNIused As Integer
        Dim amines As Boolean = radaminesandesters.Checked
        If radCNI.Checked Then
            CNIused = nudCNIdose.Value
        Else
            CNIused = 0
        End If
        ' As in the inhibitor handlers, a bottom mat in a precast panel gets the no-inhibitor
        ' threshold.
        If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
            CNIused = 0
            amines = False
        End If


        If chkmanualClthresshold.Checked = False Then
            If getsteelClthresshold(cbotypebottommatsteel.Text, CNIused, amines) < CType(formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum, Double) Then
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, CNIused, amines)
            Else
                formtoc.frmcorrosioninputs.nudbottomClthresshold.Value = formtoc.frmcorrosioninputs.nudbottomClthresshold.Maximum

            End If
        End If

    End Sub
    ''' <summary>
    ''' Unticking recomputes the deck D and m from the deck mix and locks them; ticking unlocks them
    ''' for typing.
    ''' </summary>
    Private Sub chkmanualcastinplaceDiffusion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmanualcastinplaceDiffusion.CheckedChanged
        If chkmanualcastinplaceDiffusion.Checked Then
            nudtopD.Enabled = True
            nudtopm.Enabled = True
        Else
            Dim cipDparameters(2) As Double
            updatediffusionparameters()
            nudtopD.Enabled = False
            nudtopm.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Fills the deck D and m boxes from the mix on frmmixtureproportioninputs, passing the amines
    ''' radio into D28. A D above 500 is shown as 500 while m is shown unchanged; assigning a Double
    ''' to Text stores its string form.
    ''' </summary>
    Public Sub updatediffusionparameters()
        Dim cipDparameters(2) As Double
        cipDparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious,
                                                       formtoc.frmmixtureproportioninputs.silicafumecontent,
                                                       formtoc.frmmixtureproportioninputs.sackscementtemp,
                                                       formtoc.frmmixtureproportioninputs.classccontent,
                                                       formtoc.frmmixtureproportioninputs.classfcontent,
                                                       formtoc.frmmixtureproportioninputs.ultrafinecontent,
                                                       formtoc.frmmixtureproportioninputs.slagcontent,
                                                       radaminesandesters.Checked)
        If cipDparameters(0) < 500 Then
            formtoc.frmcorrosioninputs.nudtopD.Text = cipDparameters(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = cipDparameters(1)
        Else

            formtoc.frmcorrosioninputs.nudtopD.Text = 500
            formtoc.frmcorrosioninputs.nudtopm.Text = cipDparameters(1)

        End If
    End Sub
    ''' <summary>
    ''' Same recompute for the precast panel from frmprecastpanelmixproportions. Amines are always
    ''' passed as False, and D has no 500 limit here.
    ''' </summary>
    Private Sub chkmanualprecastpaneldiffusion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmanualprecastpaneldiffusion.CheckedChanged
        If chkmanualprecastpaneldiffusion.Checked Then
            nudbottomD.Enabled = True
            nudbottomm.Enabled = True
        Else
            Dim parameters(2) As Double

            parameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmprecastpanelmixproportions.watertocementitious,
                                                           formtoc.frmprecastpanelmixproportions.silicafumecontent,
                                                           formtoc.frmprecastpanelmixproportions.sackscementtemp,
                                                           formtoc.frmprecastpanelmixproportions.classccontent,
                                                           formtoc.frmprecastpanelmixproportions.classfcontent,
                                                           formtoc.frmprecastpanelmixproportions.ultrafinecontent,
                                                           formtoc.frmprecastpanelmixproportions.slagcontent,
                                                           False)

            formtoc.frmcorrosioninputs.nudbottomD.Text = parameters(0)
            formtoc.frmcorrosioninputs.nudbottomm.Text = parameters(1)

            nudbottomD.Enabled = False
            nudbottomm.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Unticking also resets the age to 0, so the hidden field never keeps a non-zero age.
    ''' </summary>
    Private Sub chkexistingstructure_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkexistingstructure.CheckedChanged
        If chkexistingstructure.Checked Then
            lblexistingstructureage.Visible = True
            nudexistingstructureage.Visible = True
            lblexistingstructureageunits.Visible = True
        Else
            lblexistingstructureage.Visible = False
            nudexistingstructureage.Visible = False
            lblexistingstructureageunits.Visible = False
            nudexistingstructureage.Value = 0
        End If

    End Sub

    Private Sub radmembrane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radmembrane.CheckedChanged
        If radmembrane.Checked Then
            lblwarrantyperiod.Visible = True
            nudwarrantyperiod.Visible = True
            lblwarrantyperiodunits.Visible = True
            lblmembranedegradation.Visible = True
            nudmembranedegradation.Visible = True
            nudmembranedegradation.Visible = True
            lblmembranedegradationunits.Visible = True
        Else
            lblwarrantyperiod.Visible = False
            nudwarrantyperiod.Visible = False
            lblwarrantyperiodunits.Visible = False
            lblmembranedegradation.Visible = False
            nudmembranedegradation.Visible = False
            nudmembranedegradation.Visible = False
            lblmembranedegradationunits.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' When one barrier radio turns off and another turns on, both handlers run, and each sets only
    ''' its own inputs' visibility.
    ''' </summary>
    Private Sub radsealer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radsealer.CheckedChanged
        If radsealer.Checked Then
            lblsealerdegradation.Visible = True
            nudsealerdegradation.Visible = True
            lblsealerdegradationunits.Visible = True
            lblsealerreapplication.Visible = True
            nudsealerreapplication.Visible = True
            lblsealerreapplicationunits.Visible = True
        Else
            lblsealerdegradation.Visible = False
            nudsealerdegradation.Visible = False
            lblsealerdegradationunits.Visible = False
            lblsealerreapplication.Visible = False
            nudsealerreapplication.Visible = False
            lblsealerreapplicationunits.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Any change of the exposure class text reapplies the surface constants, whether it is typed,
    ''' picked or set by addmarineinputs.
    ''' </summary>
    Private Sub cboexposureclass_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboexposureclass.TextChanged

        assignsurfaceconstants()

    End Sub
    ''' <summary>
    ''' On unticking, assignsurfaceconstants runs while the box already reads unticked, so it
    ''' refills maxCs and the buildup constant before they are locked.
    ''' </summary>
    Private Sub chkmanualchloridesurface_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmanualchloridesurface.CheckedChanged
        If chkmanualchloridesurface.Checked Then
            formtoc.frmcorrosioninputs.nudmaxCs.Enabled = True
            formtoc.frmcorrosioninputs.nudbuildupconstant.Enabled = True
        Else
            assignsurfaceconstants()
            formtoc.frmcorrosioninputs.nudmaxCs.Enabled = False
            formtoc.frmcorrosioninputs.nudbuildupconstant.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Hides the dose and recomputes both thresholds with zero dose and no amines. It then
    ''' recomputes the deck D and m and reapplies the surface constants, whose buildup constant
    ''' depends on the amines radio.
    ''' </summary>
    Private Sub radnocorrosioninhibitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radnocorrosioninhibitor.CheckedChanged
        Dim Dparameters(2) As Double

        If radnocorrosioninhibitor.Checked Then
            lbldose.Visible = False
            nudCNIdose.Visible = False
            lblCNIdoseunits.Visible = False
            If chkmanualClthresshold.Checked = False Then
                nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, 0, False)
                nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, False)
            End If

            Dparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious,
                                                               formtoc.frmmixtureproportioninputs.silicafumecontent,
                                                               formtoc.frmmixtureproportioninputs.sackscementtemp,
                                                               formtoc.frmmixtureproportioninputs.classccontent,
                                                               formtoc.frmmixtureproportioninputs.classfcontent,
                                                               formtoc.frmmixtureproportioninputs.ultrafinecontent,
                                                               formtoc.frmmixtureproportioninputs.slagcontent,
                                                               formtoc.frmcorrosioninputs.radaminesandesters.Checked)

            formtoc.frmcorrosioninputs.nudtopD.Text = Dparameters(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = Dparameters(1)
            assignsurfaceconstants()
        End If
    End Sub
    ''' <summary>
    ''' Shows the dose and recomputes the thresholds from it with amines off. The precast bottom mat
    ''' still gets the no-inhibitor value, and D, m and the surface constants are refreshed as in
    ''' the other inhibitor handlers.
    ''' </summary>
    Private Sub radCNI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCNI.CheckedChanged
        Dim Dparameters(2) As Double

        If radCNI.Checked Then
            lbldose.Visible = True
            nudCNIdose.Visible = True
            lblCNIdoseunits.Visible = True
            If chkmanualClthresshold.Checked = False Then
                ' CType to Integer rounds the Decimal dose to even before the table lookup, so 2.5
                ' becomes 2 and 3.5 becomes 4.
                nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, CType(nudCNIdose.Value, Integer), False)
                If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, False)

                Else
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, CType(nudCNIdose.Value, Integer), False)
                End If

            End If

            Dparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious,
                                                                formtoc.frmmixtureproportioninputs.silicafumecontent,
                                                                formtoc.frmmixtureproportioninputs.sackscementtemp,
                                                                formtoc.frmmixtureproportioninputs.classccontent,
                                                                formtoc.frmmixtureproportioninputs.classfcontent,
                                                                formtoc.frmmixtureproportioninputs.ultrafinecontent,
                                                                formtoc.frmmixtureproportioninputs.slagcontent,
                                                                formtoc.frmcorrosioninputs.radaminesandesters.Checked)

            formtoc.frmcorrosioninputs.nudtopD.Text = Dparameters(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = Dparameters(1)
            assignsurfaceconstants()
        End If
    End Sub
    ''' <summary>
    ''' Hides the dose and looks up thresholds with zero dose and amines on; the precast bottom mat
    ''' gets the plain value. D is recomputed with amines, which multiplies D28 by 0.9, and
    ''' assignsurfaceconstants halves the buildup constant.
    ''' </summary>
    Private Sub radaminesandesters_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radaminesandesters.CheckedChanged
        Dim Dparameters(2) As Double

        If radaminesandesters.Checked Then
            lbldose.Visible = False
            nudCNIdose.Visible = False
            lblCNIdoseunits.Visible = False
            If chkmanualClthresshold.Checked = False Then
                nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, 0, True)
                If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, False)

                Else
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, True)
                End If

            End If

            Dparameters = formtoc.frmcorrosioninputs.assigndiffusionparameters(formtoc.frmmixtureproportioninputs.watertocementitious,
                                                                formtoc.frmmixtureproportioninputs.silicafumecontent,
                                                                formtoc.frmmixtureproportioninputs.sackscementtemp,
                                                                formtoc.frmmixtureproportioninputs.classccontent,
                                                                formtoc.frmmixtureproportioninputs.classfcontent,
                                                                formtoc.frmmixtureproportioninputs.ultrafinecontent,
                                                                formtoc.frmmixtureproportioninputs.slagcontent,
                                                                formtoc.frmcorrosioninputs.radaminesandesters.Checked)

            formtoc.frmcorrosioninputs.nudtopD.Text = Dparameters(0)
            formtoc.frmcorrosioninputs.nudtopm.Text = Dparameters(1)
            assignsurfaceconstants()
        End If

    End Sub
    ''' <summary>
    ''' Dose changes matter only while radCNI is selected. The thresholds then follow the new dose
    ''' unless they are manual.
    ''' </summary>
    Private Sub nudCNIdose_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCNIdose.ValueChanged
        If radCNI.Checked Then
            lbldose.Visible = True
            nudCNIdose.Visible = True
            lblCNIdoseunits.Visible = True
            If chkmanualClthresshold.Checked = False Then
                nudtopClthresshold.Value = getsteelClthresshold(cbotypetopmatsteel.Text, CType(nudCNIdose.Value, Integer), False)
                ' As in radCNI_CheckedChanged, a bottom mat in a precast panel gets the
                ' no-inhibitor threshold.
                If frmshape.Choice = 7 Or frmshape.Choice = 10 And frmdeckdimensions.chkprecastpanel.Checked = True Then
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, 0, False)
                Else
                    nudbottomClthresshold.Value = getsteelClthresshold(cbotypebottommatsteel.Text, CType(nudCNIdose.Value, Integer), False)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns an array whose element 0 is D from calcD28 and element 1 is m from calcm; element 2
    ''' stays 0. A D above 10,000,000 is capped there.
    ''' </summary>
    Function assigndiffusionparameters(watertocementitious As Double, silicafumecontent As Double, sackscementtemp As Double, classccontent As Double, classfcontent As Double, ultrafinecontent As Double, slagcontent As Double, aminesandesters As Boolean) As Double()
        Dim mixdesigndparameters(2) As Double

        mixdesigndparameters(0) = calcD28(watertocementitious, silicafumecontent, ultrafinecontent, sackscementtemp, aminesandesters)
        mixdesigndparameters(1) = calcm(watertocementitious, silicafumecontent, sackscementtemp, classccontent, classfcontent, ultrafinecontent, slagcontent)
        If mixdesigndparameters(0) > 10000000.0 Then
            mixdesigndparameters(0) = 10000000.0
        End If
        Return (mixdesigndparameters)
    End Function
    ''' <summary>
    ''' Computes D28 as 2.17e-12 × exp(w/cm ÷ 0.279) and scales it down for silica fume and
    ''' ultrafine given as percentages of sackscementtemp. It then applies 0.9 for amines and
    ''' reports the result × 1e13, rounded to 0.1. For w/cm 0.4, exp(1.4337) ≈ 4.194, which gives
    ''' 9.10e-12, reported as 91.0.
    ''' </summary>
    Function calcD28(watertocementitious As Double, silicafumecontent As Double, ultrafinecontent As Double, sackscementtemp As Double, aminesandesters As Boolean) As Double
        Dim D28 As Double
        D28 = 2.17 * 10 ^ -12 * Math.Exp(watertocementitious / 0.279)
        ' Silica fume at 8 % gives 0.206 + 0.794 × exp(−8 / 2.51) ≈ 0.239, so 91.0 falls to about
        ' 21.7. If sackscementtemp is 0, the exponent becomes −∞ and the factor is exactly 0.206.
        If silicafumecontent > 0 Then
            D28 = D28 * (0.206 + (0.794 * Math.Exp((silicafumecontent / sackscementtemp * 100) / -2.51)))
        End If

        ' Ultrafine uses the same form with 0.17 and 6.07; at 10 % the factor is 0.17 + 0.829 ×
        ' exp(−1.647) ≈ 0.330.
        If ultrafinecontent > 0 Then
            D28 = D28 * (0.17 + (0.829 * Math.Exp((ultrafinecontent / sackscementtemp * 100) / -6.07)))

        End If
        If aminesandesters Then
            D28 = D28 * 0.9
        End If
        D28 = Math.Round(D28 * 10 ^ 13, 1)
        Return D28
    End Function

    Function calcm(watertocementitious As Double, silicafumecontent As Double, sackscementtemp As Double, classccontent As Double, classfcontent As Double, ultrafinecontent As Double, slagcontent As Double) As Double
        'According to new models if supplementary cementitious materials; m = .26+0.4*(FCuf/50+FS/70)
        'If m>.6 then m = .6
        'Need cement + ultrafine(not silica fume or slag), slag, silicafume contents.

        Dim Fcuf, Fs, m As Double
        Fcuf = 0
        Fs = 0
        If sackscementtemp > 0 Then
            ' Fcuf sums class C, class F and ultrafine, but not the portland cement itself. Fs is
            ' slag. Both are percentages of sackscementtemp, and silica fume does not enter m.
            Fcuf = (classccontent + classfcontent + ultrafinecontent) / sackscementtemp * 100
            Fs = (slagcontent / sackscementtemp) * 100
        End If


        ' Class F at 20 % with no slag gives 0.26 + 0.4 × 0.4 = 0.42. Fcuf 30 with Fs 20 gives
        ' 0.26 + 0.4 × 0.886 ≈ 0.614, which is capped at 0.6. With sackscementtemp 0 both
        ' fractions stay 0 and m is 0.26.
        m = 0.26 + (0.4 * (Fcuf / 50 + Fs / 70))
        If m > 0.6 Then
            m = 0.6
        End If
        m = Math.Round(m, 3)
        Return m
    End Function
    ''' <summary>
    ''' Exponential form of D28: 10^(−12.06 + 2.4 × w/cm), reduced by exp(−0.165 × silica fume
    ''' percent), then × 1e13 and rounded to 0.1. For w/cm 0.4 it gives 10^−11.1 ≈ 7.94e-12,
    ''' reported as 79.4.
    ''' </summary>
    Function calcD28_old(watertocementitious As Double, silicafumecontent As Double, ultrafinecontent As Double, sackscementtemp As Double) As Double
        'According to old models if supplementary cementitious materials; Dref = Dref*10^(-2.06+(2.4*W/cm))*exp(-.165*Fsl(cementitious+silicafume) for each sacks of cementitious materials
        Dim D28 As Double
        D28 = 1.0 * 10 ^ (-12.06 + (2.4 * watertocementitious))
        If silicafumecontent > 0 Then
            D28 = D28 * Math.Exp(-0.165 * (silicafumecontent / sackscementtemp * 100))
        End If

        D28 = Math.Round(D28 * 10 ^ 13, 1)
        Return D28
    End Function
    ''' <summary>
    ''' Same shape as calcm but with a base of 0.2 instead of 0.26. Fcuf 20 with no slag gives 0.2 +
    ''' 0.16 = 0.36, still capped at 0.6 and rounded to three places.
    ''' </summary>
    Function calcm_old(watertocementitious As Double, silicafumecontent As Double, sackscementtemp As Double, classccontent As Double, classfcontent As Double, ultrafinecontent As Double, slagcontent As Double) As Double
        'According to den Uddin and Na model (when Dapp,inf in m^2/sec, multiply by 10^13
        'm = 0.2+0.4*(Fcuf/50+Fsl/70)
        'where fcuf = fraction of cement and ultrafine; fsl=fraction of slag (assumed no BLC)
        'All values only for supplementary cementitious materials, not silica fume
        Dim cemplusultrafinefraction, slagfraction, m As Double
        cemplusultrafinefraction = (classccontent + classfcontent + ultrafinecontent) / sackscementtemp * 100
        slagfraction = (slagcontent / sackscementtemp) * 100


        m = 0.2 + (0.4 * (cemplusultrafinefraction / 50 + slagfraction / 70))
        If m > 0.6 Then
            m = 0.6
        End If
        m = Math.Round(m, 3)
        Return m
    End Function
    ''' <summary>
    ''' Resizes and zeroes the profile only after a file has been opened. A zero interval makes the
    ''' Decimal division throw, which the empty Catch absorbs, so the old profile stays.
    ''' </summary>
    Friend Sub nudintervaldepth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudintervaldepth.ValueChanged
        Try
            If formtoc.frmGeneral.filebeenopened Then

                numinitialdepthintervals = CType(decimal.Truncate(frmdeckdimensions.nuddeckthickness.Value / nudintervaldepth.Value) + 1, Int32)


                ReDim initialCl(2, numinitialdepthintervals)

                resetinitialCl()
            End If
        Catch
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Sets each point's depth to i × interval and its concentration to zero. The last depth is
    ''' forced to the deck thickness so the profile ends at the bottom when the thickness is not a
    ''' multiple of the interval: 210 with an interval of 25 gives 0, 25, …, 175, 210. The grid is
    ''' then rebuilt from the array.
    ''' </summary>
    Sub resetinitialCl()
        Dim i As Integer
        For i = 0 To numinitialdepthintervals - 1
            initialCl(0, i) = i * nudintervaldepth.Value
            If i = numinitialdepthintervals - 1 Then
                initialCl(0, i) = frmdeckdimensions.nuddeckthickness.Value
            End If
            initialCl(1, i) = 0

        Next
        reloadinitialCldata()
    End Sub
    ''' <summary>
    ''' Ticking unlocks the grid and interval for editing. Unticking discards any typed profile by
    ''' resetting it to zeros, then locks both.
    ''' </summary>
    Private Sub chkmanualinitialCl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmanualinitialCl.CheckedChanged
        If chkmanualinitialCl.Checked = True Then
            dginitialCl.ReadOnly = False
            nudintervaldepth.Enabled = True
        Else
            dginitialCl.ReadOnly = True
            resetinitialCl()
            nudintervaldepth.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Copies typed concentrations back into row 1 of initialCl, rounded to one decimal. For each
    ''' grid row i it scans every stored depth j, and where row i's depth equals depth j it reads
    ''' column 1 of row j. Both unit branches use factor 1 and offset 0, so values are stored as
    ''' typed. An unreadable cell stops the copy, shows a message and clears initialCldataok,
    ''' keeping the rows already copied.
    ''' </summary>
    Public Sub getinitialCldatafromdatatable()
        Dim i, j As Integer
        Dim numrows As Integer = 1
        Dim numcolumns As Integer = numinitialdepthintervals
        Dim convfac As Double
        Dim convadd As Integer

        If formtoc.frmGeneral.unittype = 1 Then 'English!
            convfac = 1
            convadd = 0
        Else
            convfac = 1
            convadd = 0
        End If
        initialCldataok = True
        Try
            For i = 0 To numcolumns - 1
                For k As Integer = 1 To numrows
                    For j = 0 To numinitialdepthintervals - 1
                        ' GET VALUE FROM GRID
                        If dginitialCl.Rows.Item(i).Cells(0).Value = initialCl(0, j) Then
                            initialCl(1, j) = Math.Round((CType(dginitialCl.Rows.Item(j).Cells(k).Value, Double) - convadd) / convfac, 1)
                        End If
                    Next
                Next
            Next

        Catch
            MsgBox("You entered a bad temperature value.  Please check.")
            initialCldataok = False
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Builds the table from initialCl and binds it. It then gets the CurrencyManager for that
    ''' source so its DataView can refuse new rows, leaving the grid with one row per profile point.
    ''' </summary>
    Private Sub setupyeartempdatatable()

        dtinitialCl = GetTheTableinitialCl()

        dginitialCl.DataSource = dtinitialCl

        Dim myint As Integer

        For myint = 0 To (dtinitialCl.Columns.Count - 1)
        Next

        cminitialCl = CType(BindingContext(dginitialCl.DataSource, dginitialCl.DataMember), CurrencyManager)

        Dim dv As DataView = CType(cminitialCl.List, DataView)
        dv.AllowNew = False
        ' The depths follow the interval; only the concentrations (column 1) are typed.
        dginitialCl.Columns(0).ReadOnly = True

    End Sub

    Private Sub dginitialCl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dginitialCl.TextChanged
    End Sub
    ''' <summary>
    ''' Moving to another cell clears both last-edited markers back to -1.
    ''' </summary>
    Private Sub dginitialCl_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dginitialCl.CurrentCellChanged
        lastEditedRowinitialCl = -1
        lastEditedColinitialCl = -1
    End Sub
    Private Function GetEmbeddedTextBoxinitialCl(ByVal col As Integer) As TextBox
        Return Nothing


    End Function
    ''' <summary>
    ''' Builds a two-column string table of depth and concentration. After the ReDim,
    ''' GetUpperBound(1) equals numinitialdepthintervals, and rows 1 to n read columns 0 to n − 1.
    ''' Before initialCl exists the table has no rows. After the first call, the previous table
    ''' bound to the grid is also cleared.
    ''' </summary>
    Public Function GetTheTableinitialCl() As DataTable
        Dim dt As New DataTable("MyTable")
        Dim numrows As Integer = 1
        Dim numcolumns As Integer

        If IsNothing(initialCl) Then
            numcolumns = 0
        Else
            numcolumns = initialCl.GetUpperBound(1)
        End If
        Dim convfac As Double
        Dim convadd As Integer
        If formtoc.frmGeneral.unittype = 1 Then 'English!
            convfac = 1
            convadd = 0
        Else
            convfac = 1
            convadd = 0
        End If

        If dataloaded = True Then
            dtinitialCl.Clear()
        Else
            dataloaded = True
        End If
        dt.Columns.Add(New DataColumn(String.Format("Depth (mm)")))
        dt.Columns.Add(New DataColumn(String.Format("Conc. ")))

        For i As Integer = 1 To numcolumns
            Dim dr As DataRow = dt.NewRow

            dr(0) = String.Format(initialCl(0, (i - 1)))

            For k As Integer = 1 To numrows
                dr(k) = String.Format((initialCl(1, (i - 1)) * convfac + convadd))
            Next

            dt.Rows.Add(dr)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Rebuilds and rebinds the grid from initialCl, again refusing new rows. resetinitialCl and
    ''' later entries to the form call it.
    ''' </summary>
    Public Sub reloadinitialCldata()
        initialCltablelabels()
        If dtinitialCl Is Nothing Then
            'Do nothing
        Else
            dtinitialCl.Clear()
        End If


        dtinitialCl = GetTheTableinitialCl()

        dginitialCl.DataSource = dtinitialCl
        cminitialCl = CType(Me.BindingContext(dginitialCl.DataSource, dginitialCl.DataMember), CurrencyManager)

        Dim dv As DataView = CType(cminitialCl.List, DataView)
        dv.AllowNew = False
    End Sub
    Private Sub initialCltablelabels()

        If frmGeneral.unittype = 1 Then
        Else
        End If
    End Sub
    ''' <summary>
    ''' Reads the grid into initialCl, finds the lowest and highest concentration, rounds the y-axis
    ''' limits outward to tens and draws the profile. A highest of 1.68 and lowest of 0 give axes 0
    ''' to 10. A lowest of −3 gives −10, because Truncate moves toward zero and negatives take the
    ''' extra step down. A failed grid read still plots what was copied.
    ''' </summary>
    Sub cmdinitialCl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdinitialCl.Click
        Dim maxC, minC As Double
        Dim convfact As Single
        Dim maxval As Integer
        ' The start values lie outside the expected concentrations, so the first point replaces
        ' both.
        maxC = -1000
        minC = 10000

        If formtoc.frmGeneral.unittype = 1 Then 'English!
            convfact = 1.0
            maxval = 0
        Else
            convfact = 1.0
            maxval = 0
        End If
        getinitialCldatafromdatatable()


        chtgraphs.ChartAreas(0).AxisX.Interval = 10
        ' Set up axes.
        For i As Integer = 0 To initialCl.GetUpperBound(1) - 1

            If initialCl(1, i) * convfact + maxval > maxC Then
                maxC = initialCl(1, i) * convfact + maxval

            End If
            If initialCl(1, i) * convfact + maxval < minC Then
                minC = initialCl(1, i) * convfact + maxval
            End If

        Next


        Dim minaxis, maxaxis As Integer

        If minC < 0 Then
            minaxis = Decimal.Truncate(minC / 10) * 10 - 10
        Else
            minaxis = Decimal.Truncate(minC / 10) * 10
        End If

        maxaxis = Decimal.Truncate(maxC / 10) * 10 + 10


        plotCldata()

        If formtoc.frmGeneral.unittype = 1 Then 'English!
            initialClchartlayout("Conc.", minaxis, maxaxis)

        Else
            initialClchartlayout("Conc", minaxis, maxaxis)
        End If

        chtgraphs.Visible = True


    End Sub
    ''' <summary>
    ''' Replaces any existing series with one spline named Conc and removes the legend. It then adds
    ''' one point per profile depth, columns 0 to GetUpperBound(1) − 1.
    ''' </summary>
    Public Sub plotCldata()
        Dim i As Int16
        Dim j As Int16 = 0
        Dim conversionfactor As Single
        Dim offset As Integer
        Dim maxlocal As Integer
        If formtoc.frmGeneral.unittype = 1 Then 'English!
            conversionfactor = 1
            offset = 0

        Else
            conversionfactor = 1
            offset = 0
        End If
        maxlocal = initialCl.GetUpperBound(1)

        If chtgraphs.Series.Count > 0 Then

            chtgraphs.Series.Clear()

        End If

        chtgraphs.Series.Add(0)

        chtgraphs.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        chtgraphs.Series(0).Name = "Conc"
        chtgraphs.Legends.Clear()

        For i = 0 To (maxlocal - 1)

                chtgraphs.Series(0).Points.AddXY(initialCl(0, i), initialCl(1, i) * conversionfactor + offset)

        Next

    End Sub
    ''' <summary>
    ''' Titles the chart and y axis with ytitle. The x axis ends at the deck thickness, and the y
    ''' axis takes the rounded limits from cmdinitialCl_Click.
    ''' </summary>
    Private Sub initialClchartlayout(ByVal ytitle As String, ByVal min As Integer, ByVal max As Integer)
        chtgraphs.Visible = True
        chtgraphs.Titles(0).Text = ytitle

        chtgraphs.ChartAreas(0).AxisY.Title = ytitle
        chtgraphs.ChartAreas(0).AxisX.Title = "Depth (mm)"

        chtgraphs.ChartAreas(0).AxisX.Maximum = CType(frmdeckdimensions.nuddeckthickness.Value, Double)
        chtgraphs.ChartAreas(0).AxisY.Maximum = max
        chtgraphs.ChartAreas(0).AxisY.Minimum = min
        chtgraphs.ChartAreas(0).AxisX.MajorGrid.Interval = 30
        chtgraphs.ChartAreas(0).AxisX.MinorGrid.Interval = 7
        chtgraphs.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

    End Sub
    ''' <summary>
    ''' Reads the location's surface constants from the chloride data file in the Weather Files
    ''' folder under the startup path. The first line is the header and the second is skipped before
    ''' the search begins.
    ''' </summary>
    Sub getcorrosioninputsfromfile()
        Dim fsread As FileStream
        Dim chloridedata As StreamReader
        Dim datafile, str As String
        Dim StrArray() As String
        Dim counter As Integer
        counter = 0
        Try

            datafile = frmGeneral.appstartuppath & "\Weather Files\chloride service life data.dat"
            fsread = New FileStream(datafile, FileMode.Open, FileAccess.Read)
            chloridedata = New StreamReader(fsread)
            str = chloridedata.ReadLine

            If str = "This is the ConcreteWorks Chloride Service Life Model Data File" Then

            End If
            str = chloridedata.ReadLine 'Each row of array are inputs from the initialization file for specific city

            ' Rows are read until "state, location" matches the location entry. At end of file ReadLine
            ' returns Nothing and Split yields one empty field. StrArray(1) then throws
            ' IndexOutOfRangeException, which the second Catch reports.
            Do
                str = chloridedata.ReadLine 'Each row of array are inputs from the initialization file for specific city
                StrArray = Split(str, ",") 'StrArray is the array of a row of inputs for specific city
                counter = counter + 1
            Loop Until StrArray(0) & ", " & StrArray(1) = frmGeneral.cboprojectlocation.Text 'This searches down the rows of the data file for the "ST, City" entry in cboprojectlocation; when found, it exits the loop

            ' Field 2 is converted from text to Boolean, so it must read as True, False or a
            ' number; other text throws an InvalidCastException that neither Catch handles. The Cs
            ' fields are divided by 100, so a file value of 1 becomes 0.01.
            marineexposure = StrArray(2)
            parkinggarageb = StrArray(4)
            parkinggarageCs = StrArray(5) / 100
            urbanroadb = StrArray(6)
            urbanroadCs = StrArray(7) / 100
            ruralroadb = StrArray(8)
            ruralroadCs = StrArray(9) / 100

            fsread.Close()
            chloridedata.Close()
        Catch ioe As IOException
            ' FileNotFoundException and DirectoryNotFoundException derive from IOException, so a
            ' missing file or folder also reaches this message.
            MsgBox("Error 9. You have the file already open.  You must close the file in order to write over it." & frmGeneral.cboprojectlocation.Text)

        Catch iore As IndexOutOfRangeException

            MsgBox("You have a problem with a weather file or chloride file.")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the buildup constant and the maximum surface chloride for the chosen exposure class.
    ''' It does so only while the manual box is unticked and at least one of the three road b values
    ''' from the file is above zero. Road classes take the file values and marine classes take fixed
    ''' pairs. An exposure text matching no case keeps the previous maxCs and control value.
    ''' </summary>
    Sub assignsurfaceconstants()
        Dim exceedsbuildup As Boolean = False
        formtoc.frmcorrosioninputs.nudbuildupconstant.Visible = True
        formtoc.frmcorrosioninputs.lblbuildupconstant.Visible = True
        If ruralroadb > 0 Then
            exceedsbuildup = True
        End If
        If urbanroadb > 0 Then
            exceedsbuildup = True
        End If
        If parkinggarageb > 0 Then
            exceedsbuildup = True
        End If
        If chkmanualchloridesurface.Checked = False And exceedsbuildup = True Then
            Select Case cboexposureclass.Text
                Case "Rural Road"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = ruralroadb
                    maxCs = ruralroadCs

                Case "Urban Road"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = urbanroadb
                    maxCs = urbanroadCs

                Case "Parking Garage"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = parkinggarageb
                    maxCs = parkinggarageCs

                Case "Splash Zone"
                    ' Splash Zone hides the buildup constant and its label while still setting the
                    ' value to 0.28.
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Visible = False
                    formtoc.frmcorrosioninputs.lblbuildupconstant.Visible = False
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.28
                    maxCs = 0.008

                Case "Spray Zone"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.15
                    maxCs = 0.01

                Case "Within 0.5 miles of Ocean"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.06
                    maxCs = 0.006

                Case "Within 1 mile of Ocean"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.03
                    maxCs = 0.006



                Case "Within 0.8km of Ocean"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.06
                    maxCs = 0.006

                Case "Within 1.5km  of Ocean"
                    formtoc.frmcorrosioninputs.nudbuildupconstant.Value = 0.03
                    maxCs = 0.006

            End Select
            ' Amines halve the buildup constant just chosen; Spray Zone's 0.15 becomes 0.075.
            If formtoc.frmcorrosioninputs.radaminesandesters.Checked Then
                formtoc.frmcorrosioninputs.nudbuildupconstant.Value = formtoc.frmcorrosioninputs.nudbuildupconstant.Value * 0.5
            End If
            buildupconstant = formtoc.frmcorrosioninputs.nudbuildupconstant.Value
            Dim totalconcchlorides As Double
            ' maxCs is a fraction. Percent units multiply it by 100, so Spray Zone's 0.01 shows as
            ' 1, and Mass/Volume multiplies it by the concrete mass per volume. Units text
            ' matching neither leaves the factor at 0, and nudmaxCs is left unchanged.
            Select Case formtoc.frmGeneral.cbochlorideunits.Text
                Case "Mass/Volume"
                    totalconcchlorides = calcrowconcchlorides()
                Case "Percent of Concrete"
                    totalconcchlorides = 100
            End Select

            If totalconcchlorides <> 0 Then
                Try
                    formtoc.frmcorrosioninputs.nudmaxCs.Value = maxCs * totalconcchlorides

                Catch ex As ArgumentOutOfRangeException
                    ' A product outside nudmaxCs's range throws on assignment, and a message is
                    ' shown instead.
                    MsgBox("You have a problem with the chloride surface concentrations")

                End Try
            End If

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the exposure list with the three road classes. When marineexposure is set it adds
    ''' splash, spray and two distance classes labelled in the current length unit.
    ''' </summary>
    Sub addmarineinputs()
        Dim lastvalue As String = cboexposureclass.Text

        cboexposureclass.Items.Clear()
        cboexposureclass.Items.Add("Rural Road")
        cboexposureclass.Items.Add("Urban Road")
        cboexposureclass.Items.Add("Parking Garage")

        If marineexposure = True Then
            cboexposureclass.Items.Add("Splash Zone")
            cboexposureclass.Items.Add("Spray Zone")
            ' The marine distance labels follow the length unit. Each label has its own Case, and
            ' 0.8 km and 1.5 km carry the constants of the 0.5 and 1 mile classes they stand for.
            If formtoc.frmGeneral.unittype = 1 Then
                cboexposureclass.Items.Add("Within 0.5 miles of Ocean")
                cboexposureclass.Items.Add("Within 1 mile of Ocean")
            Else
                cboexposureclass.Items.Add("Within 0.8km of Ocean")
                cboexposureclass.Items.Add("Within 1.5km  of Ocean")
            End If

        End If

        ' Only a road class is kept. An earlier marine class or empty text falls back to the saved
        ' default. Setting Text raises TextChanged when the text changes, which reruns
        ' assignsurfaceconstants.
        If lastvalue = "Rural Road" Or lastvalue = "Urban Road" Or lastvalue = "Parking Garage" Then
            cboexposureclass.Text = lastvalue

        Else
            cboexposureclass.Text = frmGeneral.deffrmcorrosioninputsexposureclass

        End If


    End Sub
    ''' <summary>
    ''' When newunittype is 1, mass/volume units use lb/yd³ labels; otherwise they use kg/m³. The
    ''' cover, interval depth and corrosion inhibitor dose labels follow unittype.
    ''' </summary>
    Public Sub assignchloridelabels()
        Select Case formtoc.frmGeneral.cbochlorideunits.Text
            Case "Mass/Volume"
                If formtoc.frmGeneral.newunittype = 1 Then
                    formtoc.frmcorrosioninputs.lblmaxCsunits.Text = "lb/yd³"
                    formtoc.frmcorrosioninputs.lbltopClthressholdunits.Text = "lb/yd³"
                    formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Text = "lb/yd³"
                    formtoc.frmcorrosioninputs.lblinitialClunits.Text = "Initial Chloride Profile Conentration is in lb/yd³"
                Else
                    formtoc.frmcorrosioninputs.lblmaxCsunits.Text = "kg/m³"
                    formtoc.frmcorrosioninputs.lbltopClthressholdunits.Text = "kg/m³"
                    formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Text = "kg/m³"
                    formtoc.frmcorrosioninputs.lblinitialClunits.Text = "Initial Chloride Profile Conentration is in kg/m³"
                End If

            Case "Percent of Concrete"
                formtoc.frmcorrosioninputs.lblmaxCsunits.Text = "%"
                formtoc.frmcorrosioninputs.lbltopClthressholdunits.Text = "%"
                formtoc.frmcorrosioninputs.lblbottomClthressholdunits.Text = "%"
                formtoc.frmcorrosioninputs.lblinitialClunits.Text = "Initial Chloride Profile Conentration is in %"
        End Select

        If formtoc.frmGeneral.unittype = 1 Then
            formtoc.frmcorrosioninputs.lblintervaldepth.Text = "in"
            formtoc.frmcorrosioninputs.lblsteelcoverunits.Text = "in"
            formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (1 gal/yd³)"
            formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "gal/yd³"
        Else
            formtoc.frmcorrosioninputs.lblsteelcoverunits.Text = "mm"
            formtoc.frmcorrosioninputs.radaminesandesters.Text = "Amines and Esters (5 L/m³)"
            formtoc.frmcorrosioninputs.lblCNIdoseunits.Text = "L/m³"

            formtoc.frmcorrosioninputs.lblintervaldepth.Text = "mm"

        End If
    End Sub
    ''' <summary>
    ''' Adds cement, class C, class F, slag, silica fume, ultrafine, water, coarse and fine
    ''' aggregate from frmmixtureproportioninputs into one total. getsteelClthresshold and
    ''' assignsurfaceconstants multiply their fractions by this total. Cement 300, class F 60, water
    ''' 150 and aggregates 1800 give 2310.
    ''' </summary>
    Public Function calcrowconcchlorides() As Double 'This function calculates the mass of concrete per volume given mass data 

        Dim cementcontent As Double = formtoc.frmmixtureproportioninputs.cementcontent
        Dim watercontent As Double = formtoc.frmmixtureproportioninputs.watercontent

        Dim coarseaggregatecontent As Double = formtoc.frmmixtureproportioninputs.coarseaggregatecontent
        Dim fineaggregatecontent As Double = formtoc.frmmixtureproportioninputs.fineaggregatecontent
        Dim aggregatecontent As Double = coarseaggregatecontent + fineaggregatecontent
        Dim classccontent As Double
        Dim classfcontent As Double
        Dim slagcontent As Double
        Dim silicafumecontent As Double
        Dim ultrafinecontent As Double


        If formtoc.frmmixtureproportioninputs.classccontent = 0 Then
            classccontent = 0
        Else
            classccontent = formtoc.frmmixtureproportioninputs.classccontent
        End If

        If formtoc.frmmixtureproportioninputs.classfcontent = 0 Then
            classfcontent = 0
        Else
            classfcontent = formtoc.frmmixtureproportioninputs.classfcontent
        End If

        If formtoc.frmmixtureproportioninputs.slagcontent = 0 Then
            slagcontent = 0
        Else
            slagcontent = formtoc.frmmixtureproportioninputs.slagcontent
        End If

        If formtoc.frmmixtureproportioninputs.silicafumecontent = 0 Then
            silicafumecontent = 0
        Else
            silicafumecontent = formtoc.frmmixtureproportioninputs.silicafumecontent
        End If

        If formtoc.frmmixtureproportioninputs.ultrafinecontent = 0 Then
            ultrafinecontent = 0
        Else
            ultrafinecontent = formtoc.frmmixtureproportioninputs.ultrafinecontent
        End If
        Dim concmass As Double
        Dim cementitiousmaterialscontent As Double
        cementitiousmaterialscontent = cementcontent + classccontent + classfcontent + slagcontent + silicafumecontent + ultrafinecontent
        concmass = cementitiousmaterialscontent + watercontent + aggregatecontent

        Return (concmass)

    End Function
End Class
