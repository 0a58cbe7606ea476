' Restores a saved project from the already-open file number 1 by reading values one after another
' with Visual Basic's Input statement and pushing them into the input forms' controls and fields,
' with one method per input group. Input reads a plain sequence with no labels, so each method
' must read exactly the values, in the order and number, that were written for its section, and
' the methods must be called in the file's section order. Several branches and loop counts depend
' on values already loaded: a leading flag, the unit type, the shape choice and the temperature
' duration. The construction loader parks the placement temperature in tempplacementtemp, and the
' temperature loader puts it back afterwards.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports BYOBServiceInputSets
Imports System.Data.OleDb
Imports HeatGeneration.SharedProceduresAndFunctions
Imports GeneralMatrix
Imports dbAutoTrack.PDFWriter

Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the material section in stream order: cement type, two manual flags, ten oxide values,
    ''' ten phase values and the kinetic parameters, then aggregate types, counts, percentages and
    ''' the thermal values.
    ''' </summary>
    Public Sub openmaterialpropertiesinputsversion2_0_1()

        Input(1, frmmaterialinputs.cbocementtype.Text)


        Input(1, frmmaterialinputs.cbomanualcement.Checked)
        Input(1, frmmaterialinputs.cbomanualhydration.Checked)
        ''cement chemistry

        Input(1, frmmaterialinputs.C3S)
        Input(1, frmmaterialinputs.C2S)
        Input(1, frmmaterialinputs.C3A)
        Input(1, frmmaterialinputs.C4AF)
        Input(1, frmmaterialinputs.freeCaO)
        Input(1, frmmaterialinputs.SO3)
        Input(1, frmmaterialinputs.MgO)
        Input(1, frmmaterialinputs.blaine)
        Input(1, frmmaterialinputs.Na2O)
        Input(1, frmmaterialinputs.K2O)

        Input(1, frmmaterialinputs.alite)
        Input(1, frmmaterialinputs.belite)
        Input(1, frmmaterialinputs.aluminate)
        Input(1, frmmaterialinputs.ferrite)
        Input(1, frmmaterialinputs.gypsum)
        Input(1, frmmaterialinputs.bassanite)
        Input(1, frmmaterialinputs.anhydrite)
        Input(1, frmmaterialinputs.periclase)
        Input(1, frmmaterialinputs.arcanite)
        Input(1, frmmaterialinputs.calcite)

        Input(1, frmmaterialinputs.actenergy)
        ' Each kinetic parameter is copied into its temp field right after it is read, which keeps
        ' the loaded value aside from the form field.
        tempactenergy = frmmaterialinputs.actenergy
        Input(1, frmmaterialinputs.tau)
        temptau = frmmaterialinputs.tau
        ' The value is still read because it sits in the stream; skipping the read would shift
        ' every later value into the wrong field.
        Input(1, frmmaterialinputs.beta)''''''''''not vsibile to user and these are defauts anyway so need not store.
        tempbeta = frmmaterialinputs.beta
        Input(1, frmmaterialinputs.alpha)
        tempalpha = frmmaterialinputs.alpha
        Input(1, frmmaterialinputs.hu)
        temphu = frmmaterialinputs.hu


        'aggs

        'coarse
        Input(1, frmmaterialinputs.cbocoarseaggtype.Text)
        Input(1, frmmaterialinputs.cbosecondcoarseagg.Text)
        Input(1, frmmaterialinputs.cbothirdcoarseagg.Text)
        Input(1, frmmaterialinputs.cbofineaggtype.Text)
        Input(1, frmmaterialinputs.cbosecondfineagg.Text)

        'cbonumcoarseagg
        Input(1, frmmaterialinputs.cbonumcoarseagg.Text)
        Input(1, frmmaterialinputs.cbonumfineagg.Text)

        ' The five percentages come after the aggregate counts, and each is assigned through the
        ' NumericUpDown Value property, so it must lie within that control's current Minimum and
        ' Maximum.
        Input(1, frmmaterialinputs.nudfirstcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudsecondcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudthirdcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudfirstfinepercent.Value)
        Input(1, frmmaterialinputs.nudsecondfinepercent.Value)
        Input(1, frmmaterialinputs.chkmanualCTE.Checked)
        Input(1, frmmaterialinputs.nudCTE.Value)
        Input(1, frmmaterialinputs.nudconcretek.Value)
        Input(1, frmmaterialinputs.nudaggregateCp.Value)
    End Sub

    ''' <summary>
    ''' Reads the mechanical section, whose layout depends on its first value and on
    ''' frmGeneral.unittype.
    ''' </summary>
    Public Sub openmechanicalpropertiesversion2_0_1()

        Dim tempbool As Boolean
        ' This leading flag decides what follows. When it is True, the stream holds no Q and Tr
        ' values and the frmGeneral defaults are used; when it is False, Q and Tr are the next two
        ' values.
        Input(1, tempbool)
        If tempbool = True Then
            frmmechanicalproperties.radnursesaul.Checked = True
            frmmechanicalproperties.equivageQ = frmGeneral.deffrmmechanicalpropertiesQ
            frmmechanicalproperties.equivageTr = frmGeneral.deffrmmechanicalpropertiesTr

        Else
            frmmechanicalproperties.radequivalentage.Checked = True
            Input(1, frmmechanicalproperties.equivageQ)
            Input(1, frmmechanicalproperties.equivageTr)
        End If
        Input(1, frmmechanicalproperties.a)
        Input(1, frmmechanicalproperties.b)
        Input(1, frmmechanicalproperties.chkcalculatethermalstresses.Checked)
        Input(1, frmmechanicalproperties.chkmanualEmod.Checked)
        Input(1, frmmechanicalproperties.chkmanualsplittingtensile.Checked)
        Input(1, frmmechanicalproperties.chkmanualLLM.Checked)
        ' NumericUpDown throws when Value is set above Maximum, so for unit type 1 the ceiling is
        ' raised to 15000 before the read. In the other unit system the value is read against the
        ' existing ceiling, and the ceiling is then lowered to 103.42117238241, which pulls a
        ' larger current value down to it.
        If frmGeneral.unittype = 1 Then
            frmmechanicalproperties.nudfult.Maximum = 15000
            Input(1, frmmechanicalproperties.nudfult.Value)
        Else
            Input(1, frmmechanicalproperties.nudfult.Value)
            frmmechanicalproperties.nudfult.Maximum = 103.42117238241D
        End If

        Input(1, frmmechanicalproperties.nudtaus.Value)
        Input(1, frmmechanicalproperties.nudbetas.Value)
        Input(1, frmmechanicalproperties.nudEmodcoeff.Value)
        Input(1, frmmechanicalproperties.nudEmodexp.Value)
        Input(1, frmmechanicalproperties.nudftcoeff.Value)
        Input(1, frmmechanicalproperties.nudftexp.Value)

        ' The last eleven values are the time and shape parameters and the temperature adjustment
        ' factor, read in this fixed order.
        Input(1, frmmechanicalproperties.nuddeltat0.Value)
        Input(1, frmmechanicalproperties.nuddeltat1.Value)
        Input(1, frmmechanicalproperties.nuda1min.Value)
        Input(1, frmmechanicalproperties.nuda1max.Value)
        Input(1, frmmechanicalproperties.nudta1.Value)
        Input(1, frmmechanicalproperties.nudna1.Value)
        Input(1, frmmechanicalproperties.nuda2min.Value)
        Input(1, frmmechanicalproperties.nuda2max.Value)
        Input(1, frmmechanicalproperties.nudta2.Value)
        Input(1, frmmechanicalproperties.nudna2.Value)
        Input(1, frmmechanicalproperties.nudtempadjfactor.Value)
    End Sub

    ''' <summary>
    ''' Reads the construction section: form choices, removal age, one stored R-value, the
    ''' temperature source options, curing options, and then ten curing defaults that go into
    ''' frmGeneral.
    ''' </summary>
    Public Sub openconstructioninputsversion2_0_1()

        Input(1, frmconstructioninputs.cboformcolor.Text)
        Input(1, frmconstructioninputs.cboformtype.Text)
        Input(1, frmconstructioninputs.removalage)
        ' Both R-value controls get their bounds before any Value assignment, so the converted
        ' value is checked against these limits rather than the designer's.
        frmconstructioninputs.nudrvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudrvalue.Minimum = 0.0440570098489898D
        Dim tempdouble As Double
        frmconstructioninputs.nudformRvalue.Maximum = 11.348931798D
        frmconstructioninputs.nudformRvalue.Minimum = 0.0440570098489898D
        Input(1, tempdouble)
        ' One stored number feeds both controls. Unit type 0 uses it as read; any other unit type
        ' divides it by 12, so a stored 6 becomes 0.5.
        If frmGeneral.unittype = 0 Then
            frmconstructioninputs.nudrvalue.Value = tempdouble
            frmconstructioninputs.nudformRvalue.Value = tempdouble
        Else
            frmconstructioninputs.nudrvalue.Value = tempdouble / 12
            frmconstructioninputs.nudformRvalue.Value = tempdouble / 12
        End If
        Input(1, frmconstructioninputs.radconstituenttemperatures.Checked)
        Input(1, frmconstructioninputs.radambienttemperature.Checked)
        Input(1, frmconstructioninputs.radmanualplacement.Checked)
        Input(1, frmconstructioninputs.placementtemp)
        ' The placement temperature is kept in tempplacementtemp so that
        ' opentempinputsversion2_0_1 can restore it later.
        tempplacementtemp = frmconstructioninputs.placementtemp
        Input(1, frmconstructioninputs.extwatertemp)
        Input(1, frmconstructioninputs.extsoiltemp)
        Input(1, frmconstructioninputs.chkblackplastic.Checked)
        Input(1, frmconstructioninputs.chkclearplastic.Checked)
        Input(1, frmconstructioninputs.chkcure.Checked)
        Input(1, frmconstructioninputs.chkwetblanket.Checked)
        Input(1, frmconstructioninputs.delay)
        Input(1, frmconstructioninputs.cbosubbase.Text)
        Input(1, frmconstructioninputs.blanketcuretime)
        Input(1, frmconstructioninputs.chkfootblackplastic.Checked)
        Input(1, frmconstructioninputs.chkfootclear.Checked)
        Input(1, frmconstructioninputs.cbocapbottom.Text)
        Input(1, frmconstructioninputs.chkdepthformliner.Checked)
        Input(1, frmconstructioninputs.chkwidthformliner.Checked)
        Input(1, frmconstructioninputs.formbottomthick)
        Input(1, frmconstructioninputs.chkfootingsidesshaded.Checked)
        ' These ten values are stored in frmGeneral's def fields, not in controls, so nothing on
        ' the construction form changes here.
        Input(1, frmGeneral.deffrmconstructioninputscbopavementcuretext)
        Input(1, frmGeneral.deffrmconstructioninputsnudapplicationrate)
        Input(1, frmGeneral.deffrmconstructioninputsnudtimedelay)
        Input(1, frmGeneral.deffrmconstructioninputsnudcureremoval)
        Input(1, frmGeneral.deffrmconstructioninputscbocuremethodcolortext)
        Input(1, frmGeneral.deffrmconstructioninputschkwhitebridgeplastic)
        Input(1, frmGeneral.deffrmconstructioninputschkblackbridgeplastic)
        Input(1, frmGeneral.deffrmconstructioninputsnudbridgeblankettime)
        Input(1, frmGeneral.deffrmconstructioninputsnudblanketremovalage)
        Input(1, frmGeneral.deffrmconstructioninputsnudconcremovalage)

    End Sub

    ''' <summary>
    ''' Reads nine mix-constituent temperature and moisture values into frmtempinputs.
    ''' </summary>
    Public Sub opentempinputsversion2_0_1()

        'text file: set the temp inputs into the form


        'temp inputs -----------------------------
        Input(1, frmtempinputs.cementtemp)
        Input(1, frmtempinputs.watertemp)
        Input(1, frmtempinputs.iceamount)
        Input(1, frmtempinputs.coarsetemp)
        Input(1, frmtempinputs.finetemp)
        Input(1, frmtempinputs.coarsepercentmoist)
        Input(1, frmtempinputs.finepercentmoist)
        Input(1, frmtempinputs.coarseabsorption)
        Input(1, frmtempinputs.fineabsorption)
        ' The placement temperature written here is the one saved by the construction loader, so
        ' that loader must run earlier in the same load.
        frmconstructioninputs.placementtemp = tempplacementtemp


        '------new ---make sure placement temp is set'''''''''''''


    End Sub

    ''' <summary>
    ''' Reads the environment section: the manual flags, then per-month manual weather arrays, then
    ''' the form display steps, and finally the yearly temperature block.
    ''' </summary>
    Public Sub openenvironmentinputsversion2_0_1()

        Dim numberofmonths, temppoints, pointsperyear As Integer

        ' calcweather runs once before the manual flags are read and again after them.
        frmenvironment.calcweather()

        Input(1, frmenvironment.chkmanualtemp.Checked)
        Input(1, frmenvironment.chkmanualhumidity.Checked)
        Input(1, frmenvironment.chkmanualwind.Checked)
        Input(1, frmenvironment.chkmanualcloud.Checked)
        Input(1, frmenvironment.chkmanualyearlytemp.Checked)
        frmenvironment.calcweather() ''need to do this to instaniate the values based on the yes or no yearly temperature boxes. order matters here

        ' The month count is the duration plus one, so a duration of 3 gives 4 months stored at
        ' indices 0 to 3. nudtempduration must already hold its loaded value.
        numberofmonths = Convert.ToInt32(frmGeneral.nudtempduration.Value + 1)

        If frmenvironment.chkmanualtemp.Checked Then
            For temppoints = 1 To numberofmonths
                ' Temperature and humidity take two values per month, at third index 0 and 1, wind
                ' takes one and cloud takes one. A block is present in the stream only when its
                ' checkbox was read as checked, and the reload call after each block refreshes
                ' that data from the array.
                Input(1, frmenvironment.newminandmaxes(1, temppoints - 1, 0))
                Input(1, frmenvironment.newminandmaxes(1, temppoints - 1, 1))
            Next
            frmenvironment.reloadtempdata()
        End If

        If frmenvironment.chkmanualhumidity.Checked Then
            For temppoints = 1 To numberofmonths
                Input(1, frmenvironment.newminandmaxes(2, temppoints - 1, 0))
                Input(1, frmenvironment.newminandmaxes(2, temppoints - 1, 1))
            Next
            frmenvironment.reloadhumiditydata()
        End If

        If frmenvironment.chkmanualwind.Checked Then
            For temppoints = 1 To numberofmonths
                Input(1, frmenvironment.newminandmaxes(3, temppoints - 1, 0))
            Next
            frmenvironment.reloadwinddata()
        End If

        If frmenvironment.chkmanualcloud.Checked Then
            For temppoints = 1 To numberofmonths
                Input(1, frmenvironment.clouddata(temppoints - 1))
            Next
            frmenvironment.reloadclouddata(True) ''''make sure to set the MANUAL command 'do not reset this to manual unless it was already manual
        End If
        ' The toolbar is added and formhide is called after all manual weather data has been read.
        Me.Controls.Add(toolBar1)
        formhide()
        ''need this since the hide and show functions won't trigger when
        'called during this set of operations.
        If frmmaterialinputs.cbomanualhydration.Checked = False Then
            frmmaterialinputs.cbomanualhydration.Checked = True
            frmmaterialinputs.cbomanualhydration.Checked = False
        End If
        If frmmaterialinputs.chksealmanualhydration.Checked = False Then
            frmmaterialinputs.chksealmanualhydration.Checked = True
            frmmaterialinputs.chksealmanualhydration.Checked = False
        End If

        ' frmGeneral is shown before the yearly temperature values are read.
        frmGeneral.Show()
        ''''now get yearly weather: do it in case the user chose to change. set changeweather to false first so that it does not automatically trigger and mess things up. also need to first close form.


        frmenvironment.changeweather = False
        ' The points-per-year text is always read, whatever the yearly checkbox says, but the
        ' yearly values follow only when that box is checked.
        Input(1, frmenvironment.cbotemppointsperyear.Text)
        If frmenvironment.chkmanualyearlytemp.Checked = True Then ''''''version 2.0.1 fix
            ' Only the four listed texts set a count; any other text leaves pointsperyear at 0, so
            ' the loop below reads a single value at index 0.
            Select Case frmenvironment.cbotemppointsperyear.Text
                Case "12"
                    pointsperyear = 12
                Case "24"
                    pointsperyear = 24
                Case "52"
                    pointsperyear = 52
                Case "365"
                    pointsperyear = 365
            End Select
            frmenvironment.getyeartempdatafromdatatable()
            ' The inclusive bounds read pointsperyear + 1 values into row 1 of Tconc. For "12"
            ' that is 13 values, at indices 0 to 12, read after getyeartempdatafromdatatable has
            ' run.
            For temppoints = 0 To pointsperyear
                Input(1, frmenvironment.Tconc(1, temppoints))
            Next
        End If


    End Sub

    ''' <summary>
    ''' Reads the corrosion section: manual flags, top and bottom steel settings, ages,
    ''' existing-structure inputs, initial chloride values for some shapes, then barrier, exposure,
    ''' cover and inhibitor choices.
    ''' </summary>
    Private Sub opencorrosioninputsversion2_0_1()

        Dim cboindex As Integer
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        ' Two consecutive values are read into the same checkbox. The later one sets its final
        ' state, and reading both keeps the stream aligned with the values that follow.
        Input(1, frmcorrosioninputs.chkmanualClthresshold.Checked)
        Input(1, frmcorrosioninputs.chkmanualprecastpaneldiffusion.Checked)
        Input(1, frmcorrosioninputs.chkmanualcastinplaceDiffusion.Checked)
        Input(1, frmcorrosioninputs.nudtopD.Value)
        Input(1, frmcorrosioninputs.nudtopm.Value)
        Input(1, frmcorrosioninputs.nudbottomD.Value)
        Input(1, frmcorrosioninputs.nudbottomm.Value)
        Input(1, frmcorrosioninputs.cbotypetopmatsteel.Text)
        Input(1, frmcorrosioninputs.cbotypebottommatsteel.Text)
        Input(1, frmcorrosioninputs.nudtopClthresshold.Value)
        Input(1, frmcorrosioninputs.nudbottomClthresshold.Value)
        Input(1, frmcorrosioninputs.nudprecastage.Value)
        Input(1, frmcorrosioninputs.nudagefirstexposure.Value)
        Input(1, frmcorrosioninputs.chkmanualinitialCl.Checked)
        Input(1, frmcorrosioninputs.chkexistingstructure.Checked)
        Input(1, frmcorrosioninputs.nudintervaldepth.Value)
        Input(1, frmcorrosioninputs.nudexistingstructureage.Value)
        ' Initial chloride values are in the stream only for shape choices 7 through 10. They fill
        ' row 1 of initialCl from index 0 to numinitialdepthintervals inclusive, so 10 intervals
        ' means 11 values, and the table is then rebuilt from the array.
        If frmshape.Choice = 7 Or frmshape.Choice = 8 Or frmshape.Choice = 9 Or frmshape.Choice = 10 Then

            ''''functionally only one depth (2 inches) in the table is filled out for prismatic samples-as designed by the user in the corrosion inputs. The table would show a depth interval based on the depth (11 intervals for binomial of depth of width or depth of widths)depending on this slect
            For cboindex = 0 To frmcorrosioninputs.numinitialdepthintervals
                Input(1, frmcorrosioninputs.initialCl(1, cboindex))
            Next
            frmcorrosioninputs.GetTheTableinitialCl()

        End If

        ' The three barrier options and the three inhibitor options are each stored as separate
        ' booleans and read back one by one into their radio buttons.
        Input(1, frmcorrosioninputs.radnobarrier.Checked)
        Input(1, frmcorrosioninputs.radmembrane.Checked)
        Input(1, frmcorrosioninputs.radsealer.Checked)
        Input(1, frmcorrosioninputs.cboexposureclass.Text)
        Input(1, frmcorrosioninputs.nudsteelcover.Value)
        Input(1, frmcorrosioninputs.radnocorrosioninhibitor.Checked)
        Input(1, frmcorrosioninputs.radCNI.Checked)
        Input(1, frmcorrosioninputs.radaminesandesters.Checked)
        Input(1, frmcorrosioninputs.nudCNIdose.Value)
    End Sub

End Class
