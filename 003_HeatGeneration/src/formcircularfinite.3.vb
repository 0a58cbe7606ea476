Imports BYOBServiceInputSets.Services.CIPHeatGeneration1
Imports BYOBServiceInputSets.Services.CIPHeatGeneration1.Objects
Imports System.Math
Imports System.ComponentModel

Partial Public Class formcircularfinite
    Inherits System.Windows.Forms.Form

    '******************************************************************************************************************
    'Get the constants for all the geometric and thermal properties departing from diameters, thruns, velocities, and 
    '   the constants passed from the inputs box.
    '******************************************************************************************************************
#Region "Column: Initially assign parameters - 1"
    Public Sub assignconstantscolumn()

        'Get the constants for the thermal properties of the form, the concretethickness, and the delay time after pour,
        If formtoc.frmconstructioninputs.cboformtype.Text = "Steel" Then
            ' Steel forms fix the step at 60 s and turn off the separate side-form node.
            ' calcacolumn then cuts conduction between the concrete surface and node M.
            usesideform = False
            steelonsides = True
            deltat = 60.0
        Else
            usesideform = True
            steelonsides = False
            deltat = formtoc.frmconstructioninputs.deltat
        End If

        kform = formtoc.frmconstructioninputs.kform
        cpform = formtoc.frmconstructioninputs.cpform
        rowform = formtoc.frmconstructioninputs.rowform

        'find input parameters related to the curing method and form situation for removal:
        Call curing()

        ' This must run before M is computed below, because it sets radius and nodesize.
        Call assigndimensionscolumn()
        formthick = formtoc.frmconstructioninputs.formthick


        'The form is assumed to be grey with absorptivity = emissivity. (From inputs)
        alphaform = formtoc.frmconstructioninputs.formabs

        'Assign the absorption coefficient of concrete:
        alphaconc = 0.55

        'The emm of the form is taken from the inputs.
        emmform = formtoc.frmconstructioninputs.formemm

        'Assign the emissivity coefficient of concrete:
        emmconc = 0.92

        'For a circular beam cross-section, M approximate the rest of the temperature locations in segments of approximately constant 
        '   node size.  After this, the node sizes increase for the form, and then for the surrounding air.  
        M = Decimal.Truncate(radius / nodesize) + 2


        'Obtain the time that the form is removed.
#Region "Column: Get form removal time"
        ' Removal age and pour delay are truncated to whole units, so fractions are dropped.
        timeform = Decimal.Truncate(formtoc.frmconstructioninputs.removalage)

        'Obtain the delay time of the pouring operation after the forms are in place:
        timedelay = Decimal.Truncate(formtoc.frmconstructioninputs.delay)
#End Region
    End Sub
#End Region

    '******************************************************************************************************************
    'Calculate the geometric properties based on the section diameters (which is a function of the circular columns).
    ' This function or methodology is only used for the circular columns.
    '******************************************************************************************************************
#Region "Column: Assign geometric dimensions by circular column sections - 2"
    Public Sub assigndimensionscolumn()
        Dim formula As generalcalcs = New generalcalcs
        nodesize = 0.1
        ' radius is converted to SI length first, so the thresholds below are in the same unit.
        ' The checks run in order, so a later, larger threshold overrides an earlier one. Example:
        ' radius 3 gives nodesize 0.2.
        radius = formula.getlength(formtoc.frmcircularcolumn.circcolumndiameter / 2.0, formtoc.frmGeneral.unittype)
        If radius < 1.0 Then nodesize = 0.05
        If radius > 2.5 Then nodesize = 0.2
        If radius > 4.5 Then nodesize = 0.5

    End Sub
#End Region

    '******************************************************************************************************************
    '******************************************************************************************************************
    '  The following functions are called and only ran after two basic conditions are met.  Namely, they are called 
    '   when the time of form removal is equal to 1) the form curing time, or 2) the maximum layer curing time.
    '   When that LayerCure = FormCure, then calculations are ran as if there is no new concrete.  When LayerCure
    '   = Maxlayercure, then the values for alpha and E/R are reset, and also if the conditions dictate it, formboth = false. 
    '******************************************************************************************************************
    '******************************************************************************************************************


#Region "Column: Define curing parameters, known to have been previously calculated - 4"
    Public Sub curing()
        'Next, get the values for both form removal and after form removal thermal properties if there is a special curing methods such as a 
        '   wet blanket or clear plastic wrap.  The below constants for the after pour temperatures
        '   only apply if after-pour temperatures are allowed to vary (and chkpourtemp.checked=true).
        specialcure = False
        hasblanket = False

        'Cure does not alter the k or cp values, just the emissivity and absorptivity after the form is removed.  
        If formtoc.frmconstructioninputs.chkcure.Checked = True Then
            specialcure = True
            afterconcemm = 0.92F
            afterconcabs = 0.5
        End If

        If formtoc.frmconstructioninputs.chkwetblanket.Checked = True Then
            'The blanket will alter the emm, abs, k (though only very minutely) and cp of the near-top surface.
            specialcure = True
            afterconcemm = 0.95F
            afterconcabs = 0.65F
            hasblanket = True
            blanketthick = 0.02 'Hardcoded here, but assumed in the user outputs.
            If formtoc.frmGeneral.unittype = 1 Then
                ' Conductivity is thickness divided by the entered R-value. For unittype 1 the
                ' constant converts the inch-pound R-value so the result matches the SI branch.
                blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value * 5.674465899
            Else
                blanketk = blanketthick / formtoc.frmconstructioninputs.nudrvalue.Value
            End If
            blanketrow = 320.0
            blanketcp = 2000.0
        End If


        'Clearplastic is planned for implementation after the deck is poured on the deck for slab surfaces once they cure.  They 
        'are accounted for in this program for resin-covered forms that trap the near-surface heat. (This is not used for the wet
        'blanket, where the blanket is open to air, and only slightly alters the nature of the near-surface heat loss.)

        'Assume the blanket and the clearplastic are basically the same in the before removal period.
        plasitconsidesafterremoval = False
        If formtoc.frmconstructioninputs.chkblackplastic.Checked = True Then
            specialcure = True
            afterconcemm = 0.96F
            afterconcabs = 0.65F
            plasitconsidesafterremoval = True
        End If

        ' Options are checked in this order, so if several are ticked the last one supplies
        ' afterconcemm and afterconcabs. Clear plastic overrides black plastic, which overrides
        ' the blanket and the plain cure.
        If formtoc.frmconstructioninputs.chkclearplastic.Checked = True Then
            specialcure = True
            'The plastic will alter the emm, abs, k (though only very minutely) and cp of the near-top surface.
            afterconcemm = 0.92F
            afterconcabs = 0.6F
            plasitconsidesafterremoval = True
        End If

    End Sub
#End Region
    '******************************************************************************************************************
    'Cycle through and define the ' thermal coefficients and set up the basic cylindrical concrete 
    '   matrix.  No new concrete radius is calculated in this
    '   component. As a result, a and ap are neatly set up in this method.  Another, shorter method is then used outside
    '   of the form, in call to backgroundcalculaor_dowork, to account for the newly placed concrete, setting
    '   radiusnewconc and all the subtending a and ap values to radiusnewconc
    '******************************************************************************************************************

#Region "Column: Redim and Set Thermal Coefficients, Location of Nodes, and Set up the shape matrix - 3"
    ''' <summary>
    ''' ReDim discards contents, so this must run after M is set and before the geometry and initial
    ''' values are filled. T has one column per 300 s of totaltime days. Example: 7 days gives 2016
    ''' columns.
    ''' </summary>
    Public Sub redimarrayscolumn()
        ReDim deltar(M)
        ReDim rad(M)
        ReDim nodeLocation(M)
        ReDim dr(M)
        ReDim k(M)
        ReDim Cp(M)
        ReDim row(M)
        ReDim a(M + 1)
        ReDim ap(M + 1)
        ReDim ap1(M + 1)
        ReDim te(M)
        ReDim sumte(M)
        ReDim oldte(M)
        ReDim alpha(M)
        ReDim Qtotal(M)
        ReDim Qlast(M)
        ReDim s(M)
        ReDim q(M)
        ReDim T(M + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1)
        ReDim newT(M + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim dlocation(M)
        ReDim maturity(M + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(M + 1, totaltime * 24 * 3600 / 300)
    End Sub
#End Region

    '******************************************************************************************************************
    'The arrays simply are set up to their original steady-state condition and no newly placed concrete is put
    ' into the matrix.  The matrix will be altered in background_calculator once the forms to the column are 
    ' placed and then again removed at some later age.
    '******************************************************************************************************************

#Region "Column: Set the basic concrete column temperature matrix - 4"
    Public Sub constantarrayscolumn()
        'Initialize a few temperature locations to the increment zero (dim to 1) values at time zero:
        deltar(0) = 0 : dr(0) = 0 : rad(0) = 0 : nodeLocation(0) = 0

        'In general, and as a subset of the above, set up the column location and column distances:
        'First initialize the geometry and location of the temperature locations at times zero and one:
        deltar(1) = (radius - (M - 3) * nodesize) / 2 : dr(1) = deltar(1) : rad(1) = deltar(1)
        ' Node 1 sits on the centreline and node M-1 on the concrete surface. The deltar(1) above
        ' is half of what remains after the M-3 full cells. Example: radius 0.75, nodesize 0.05
        ' gives M = 17 and deltar(1) = (0.75 − 14·0.05)/2 = 0.025. Then rad(16) = 0.75, the full
        ' radius, and the first and last cells are always between nodesize/2 and nodesize wide.
        nodeLocation(1) = 0 : nodeLocation(2) = deltar(1) + nodesize / 2

        'Cycle through, and locate the next few temperature locations according to a constant node size:
        Dim i As Integer
        For i = 2 To M - 2
            deltar(i) = nodesize
            dr(i) = deltar(i) / 2
            rad(i) = rad(i - 1) + deltar(i)
            nodeLocation(i + 1) = nodeLocation(i) + deltar(i)
        Next i
        'Locate the temperature locations along the outer edge of the concrete.
        deltar(M - 1) = (radius - (M - 3) * nodesize) / 2 : dr(M - 1) = deltar(M - 1) : rad(M - 1) = rad(M - 2) + deltar(M - 1)
        nodeLocation(M - 1) = nodeLocation(M - 2) + deltar(M - 1) + nodesize / 2

        'Set the steel temperature locations:
        deltar(M) = formthick : dr(M) = deltar(M) : rad(M) = rad(M - 1) + deltar(M)
        'Assign the locations with respect to the surface, starting at the centerline, instead of the node.
        Dim locationofoldT As Double = 0.0
        ' dlocation is each node's distance from the centreline. It accumulates the half-cell
        ' spacings between neighbours and stops at the surface node, because the form node has no
        ' entry.
        For i = 1 To M - 1
            dlocation(i) = locationofoldT
            If i = M - 1 Then Continue For
            locationofoldT = dr(i) + dr(i + 1) + locationofoldT
        Next i

    End Sub

#End Region

    '******************************************************************************************************************
    'Store the old temperature matrix values in a temporary location and redefine the temperature of the concrete
    '   throughout the section to the current ambiant air temp.  This is later altered when the new forms, or 
    '   new concrete is redefined.       
    '******************************************************************************************************************
#Region "Column: Initialize certain parameters before the start of loop going through time - 6"
    Public Sub initializearrayscolumn()
        Dim i As Integer
        ' Every node, the form included, starts at the fresh concrete temperature. Zeroing Qtotal
        ' and oldte restarts hydration and equivalent age.
        For i = 0 To M
            Qtotal(i) = 0
            oldT(i) = freshtemp
            newT(i) = freshtemp
            T(i, 0) = freshtemp
            oldte(i) = 0
        Next i
    End Sub

#End Region
#Region "Column: Initialize Part2 of the parameters before the start of the loop - 8"
    Public Sub initializeap1column()
        Dim i As Integer
        For i = 1 To M
            ' This is the storage term ρ·Cp·V/Δt for an annular sector of unit length. (r_o +
            ' r_i)·Δr/2·dθ equals (r_o² − r_i²)/2·dθ, which is that sector's area.
            ap1(i) = row(i) * Cp(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / (2 * deltat)
        Next i
    End Sub
#End Region

    '******************************************************************************************************************
    'Define the variables including the thermal characteristics for the shaft procedure.  
    '******************************************************************************************************************
#Region "Shaft: Initially assign parameters - 1"
    Public Sub assignconstantsshaft()

        'Assign the soil constants and temperatures (assume they are passed from the GIU values) for beginning in the subbasement
        ' floor slab calculations:
        If formtoc.frmGeneral.unittype = 1 Then
            ' unittype 1 is Fahrenheit input, converted here to °C. Every other value in the model
            ' is in °C.
            soiltemp = (formtoc.frmconstructioninputs.extsoiltemp - 32) / 1.8
        Else
            soiltemp = formtoc.frmconstructioninputs.extsoiltemp
        End If

        ' The shaft always steps at 60 s, ignoring the form-type time step.
        deltat = 60.0
        rowsoil = formtoc.frmconstructioninputs.subbaserow
        cpsoil = formtoc.frmconstructioninputs.subbasecp
        ksoil = formtoc.frmconstructioninputs.subbasek

        Call assigndimensionsshaft()

        'Assign the maximum width of the soil surrounding the shaft (taken as the radius of the shaft)
        soilwidth = radius

        'Rules over how the temperature locations will be laid out will be described below where we discuss the created array.
        M = Decimal.Truncate(radius / nodesize) + 1 + Decimal.Truncate(soilwidth / nodesize)
        'concreteedge represents the edge between the concrete and the surrounding soil.
        concreteedge = Decimal.Truncate(radius / nodesize) + 1

    End Sub
#End Region

    '******************************************************************************************************************
    'Calculate the geometric properties based on the section diameters.
    '******************************************************************************************************************
#Region "Shaft: Assign geometric dimensions by circular column sections - 2"
    Public Sub assigndimensionsshaft()
        Dim formula As generalcalcs = New generalcalcs
        nodesize = 0.1
        radius = formula.getlength(formtoc.frmcircularcolumn.circcolumndiameter / 2.0, formtoc.frmGeneral.unittype)
        If radius < 1.0 Then nodesize = 0.05
        If radius > 2.5 Then nodesize = 0.2
        If radius > 4.5 Then nodesize = 0.5
    End Sub
#End Region

    '******************************************************************************************************************
    'Cycle through and define the critical thermal coefficients and set up the basic shaft/soil 
    '   matrix.  No new concrete radius is calculated in this
    '   component. As a result, a and ap are neatly set up in this method.  Another, shorter method is then used outside
    '   of the form, in call to backgroundcalculaor_dowork, to account for the newly placed concrete, setting
    '   radiusnewconc and all the subtending a and ap values to radiusnewconc
    '******************************************************************************************************************
#Region "Shaft: Set Thermal Coefficients - 3"
    Public Sub redimarraysshaft()
        ReDim deltar(M + 1)
        ReDim rad(M + 1)
        ReDim nodeLocation(M + 1)
        ReDim dr(M + 1)
        ReDim k(M + 1)
        ReDim Cp(M + 1)
        ReDim row(M + 1)
        ReDim a(M + 1)
        ReDim ap(M + 1)
        ReDim ap1(M + 1)
        ' Hydration, temperature-history and strength arrays stop at concreteedge + 1. Soil nodes
        ' exist only in oldT, newT and the property arrays, so loops over alpha or T must not go
        ' past concreteedge.
        ReDim te(concreteedge + 1)
        ReDim sumte(concreteedge + 1)
        ReDim oldte(concreteedge + 1)
        ReDim alpha(concreteedge + 1)
        ReDim Qtotal(concreteedge + 1)
        ReDim Qlast(concreteedge + 1)
        ReDim s(M + 1)
        ReDim q(M + 1)
        ReDim T(concreteedge + 1, totaltime * 24 * 3600 / 300)
        ReDim oldT(M + 1)
        ReDim newT(M + 1)
        ReDim Tinf(totaltime * 24 * 3600 / 300)
        ReDim Gradient(totaltime * 24 * 3600 / 300)
        ReDim dlocation(concreteedge + 1)
        ReDim maturity(concreteedge + 1, totaltime * 24 * 3600 / 300)
        ReDim compressstrength(concreteedge + 1, totaltime * 24 * 3600 / 300)
    End Sub
#End Region

    '******************************************************************************************************************
    'The arrays simply are set up to their original steady-state condition and no newly placed concrete is put
    ' into the matrix.  The matrix will be altered in backgroundcalculator if the concrete is poured on top.
    '  In this case, the values for the shaft/soil are assigned.
    '******************************************************************************************************************
#Region "Shaft: Set the basic concrete column temperature matrix - 4"
    Public Sub constantarraysshaft()

        'Initialize a few temperature locations to the increment zero (dim to 1) values at time zero:
        deltar(0) = 0 : dr(0) = 0 : rad(0) = 0
        'In general, and as a subset of the above, set up the shaft location and shaft distances:
        'First initialize the geometry and location of the temperature locations at times zero and one:
        deltar(1) = (radius - (concreteedge - 2) * nodesize) / 2 : dr(1) = deltar(1) : rad(1) = deltar(1)
        nodeLocation(0) = 0 : nodeLocation(1) = 0 : nodeLocation(2) = deltar(1) + nodesize / 2

        'Cycle through, and locate the next few temperature locations according to a constant node size:
        Dim i As Integer
        For i = 2 To concreteedge - 1
            deltar(i) = nodesize
            dr(i) = deltar(i) / 2
            rad(i) = rad(i - 1) + deltar(i)
            nodeLocation(i + 1) = nodeLocation(i) + deltar(i)
        Next i
        'Locate the temperature locations along the outer edge of the concrete.
        deltar(concreteedge) = (radius - (concreteedge - 2) * nodesize) / 2 : dr(concreteedge) = deltar(concreteedge) : rad(concreteedge) = rad(concreteedge - 1) + deltar(concreteedge)
        nodeLocation(concreteedge) = nodeLocation(concreteedge - 1) + nodesize / 2 + (radius - (concreteedge - 2) * nodesize) / 2

        ' The soil ring is laid out like the concrete: two half-remainder edge cells around
        ' M−concreteedge−2 full cells. Its total width is always radius, so rad(M) = 2·radius. The
        ' first soil node sits mid-cell, because dr here is half its cell.
        deltar(concreteedge + 1) = (radius - (M - concreteedge - 2) * nodesize) / 2 : dr(concreteedge + 1) = deltar(concreteedge + 1) / 2 : rad(concreteedge + 1) = rad(concreteedge) + deltar(concreteedge + 1)
        For i = concreteedge + 2 To M - 1
            deltar(i) = nodesize
            dr(i) = deltar(i) / 2
            rad(i) = rad(i - 1) + deltar(i)
        Next i
        'Assign the outer edge of the soil locations.
        deltar(M) = (radius - (M - concreteedge - 2) * nodesize) / 2 : dr(M) = deltar(M) : rad(M) = rad(M - 1) + deltar(M)

        'Assign the locations with respect to the surface, starting at the centerline, instead of the node.
        'The locations of the nodes are defined as the centerline of the nodesize.  
        'With the adiabatic side=side walls locations on subbasement floors.
        Dim locationofoldT As Double = 0.0
        For i = 1 To concreteedge
            dlocation(i) = locationofoldT
            If i = concreteedge Then Continue For
            locationofoldT = dr(i) + dr(i + 1) + locationofoldT
        Next i

    End Sub

#End Region

    '******************************************************************************************************************
    'Store the old temperature matrix values in a temporary location and redefine the temperature of the concrete
    '   throughout the section to the current ambiant air temperature.  This is later altered when the new forms, or 
    '   new concrete is redefined.       
    '******************************************************************************************************************
#Region "Shaft: Initialize certain parameters before the start of loop going through time - 6"
    Public Sub initializearraysshaft()
        Dim i As Integer
        ' Concrete starts at the fresh placement temperature and soil at the far-field soil
        ' temperature (°C). Equivalent age and heat start from zero.
        For i = 0 To concreteedge
            Qtotal(i) = 0
            oldT(i) = freshtemp
            newT(i) = freshtemp
            T(i, 0) = freshtemp
            oldte(i) = 0
        Next i
        'Initialize all of the soil temperature locations:
        For i = concreteedge + 1 To M
            oldT(i) = soiltemp
            newT(i) = soiltemp
        Next i
    End Sub

#End Region
#Region "Shaft: Initialize Part2 of the parameters before the start of the loop - 8"
    Public Sub initializeap1shaft()
        Dim i As Integer
        ' The concrete and soil loops share one formula. row and Cp must already hold the soil
        ' values from calckandCpshaft.
        For i = 1 To concreteedge
            ap1(i) = row(i) * Cp(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / (2 * deltat)
        Next i

        For i = concreteedge + 1 To M
            ap1(i) = row(i) * Cp(i) * (rad(i) + rad(i - 1)) * dtheta * deltar(i) / (2 * deltat)
        Next i

    End Sub
#End Region


    '******************************************************************************************************************
    ' Find the solar angles based on data input in the area, the time of day, and the day of the year.
    '******************************************************************************************************************

#Region "Basic Parameters: Initialize weather and solar-related parameters - 3"
    Public Sub singlevariables()
        Dim fractionhour As Double
        fractionhour = time * deltat / 3600

        'initialize them both equly at the start time
        Dim TsAprev, TsAnext, solarprev, solarnext, humidityprev, humiditynext, windprev, windnext As Double
        Dim TsAslope, solarslope, windslope, humidityslope, partofhour, currenthour As Double
        Dim currentday As Integer
        'Find the weather data for the previous and later hours for use in finding the solar angles, below.
        If Decimal.Truncate(time * deltat / 3600) + starttime = 0 Then
            TsAprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 1) 'extra increment ensures the first time is always set at the start time.
            TsAnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 1)
            solarprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 0)
            solarnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 0)
            windprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 3)
            windnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 3)
            humidityprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 2)
            humiditynext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 2)
        Else
            TsAprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime - 1, 1)
            TsAnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 1)
            solarprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime - 1, 0)
            solarnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 0)
            windprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime - 1, 3)
            windnext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 3)
            ' Rows are indexed by absolute hour from starttime, so the weather table must cover
            ' starttime plus the whole run.
            humidityprev = newweatherdata(Decimal.Truncate(fractionhour) + starttime - 1, 2)
            humiditynext = newweatherdata(Decimal.Truncate(fractionhour) + starttime, 2)

        End If

        'Find the hour of the weather data and the day that it falls in:
        currenthour = fractionhour + starttime
        currentday = CInt(Decimal.Truncate(currenthour / 24))
        'Report the progress on every whole hour:
        If Decimal.Truncate(fractionhour) = fractionhour Then backgroundCalculator.ReportProgress(CInt(fractionhour / (totaltime * 24) * 100))

        'Interpolate the weather data linearly between the previous and the later hour:
        TsAslope = TsAnext - TsAprev
        solarslope = solarnext - solarprev
        windslope = windnext - windprev
        humidityslope = humiditynext - humidityprev
        ' partofhour runs from 0 to just under 1, so values move linearly from the previous row to
        ' the current row across the hour.
        partofhour = fractionhour - Decimal.Truncate(fractionhour)
        Ts = TsAprev + TsAslope * partofhour
        solar = solarprev + solarslope * partofhour
        'Note that humidity is found from 0 to 1 (percent) in this program.  Therefore, the humidity inputted in percent needs
        '   to be converted.
        humidity = (humidityprev + humidityslope * partofhour) / 100
        wind = windprev + windslope * partofhour

        'At sunrise, the solar radiation starts within the hour, following the slope of the next hour:
        If solarprev = 0 And solarnext > 0 Then
            Dim sunrise As Double
            Dim solarrise As Double = newweatherdata(Decimal.Truncate(fractionhour) + starttime + 1, 0) - solarnext
            sunrise = Decimal.Truncate(fractionhour) + 1 - solarnext / solarrise
            If fractionhour < sunrise Then
                solar = 0
            Else
                Dim hoursafterrise As Double = fractionhour - sunrise
                solar = hoursafterrise * solarrise
            End If
        End If

        'At sunset, the solar radiation stops within the hour, following the slope of the previous hour:
        If solarprev > 0 And solarnext = 0 Then
            Dim sunset As Double
            Dim solarset As Double = newweatherdata(Decimal.Truncate(fractionhour) + starttime - 2, 0) - solarprev
            sunset = Decimal.Truncate(fractionhour) + solarprev / solarset
            If fractionhour > sunset Then
                solar = 0
            Else
                Dim hoursbeforeset As Double = sunset - fractionhour
                solar = hoursbeforeset * solarset
            End If
        End If

        'Store the air temperature for the output times:
        If time / numtimes = Decimal.Truncate(time / numtimes) Then Tinf(CInt(time / numtimes)) = Ts

        'The apparent surface temperature is taken as the ambient air temperature.
        Tsapp = Ts

        'Find the cloud coverage from the input parameters.
        cloudcoverfraction = newclouddata(currentday) / 100

        'Find the emissivity of the air using Modtran measurements http://www.modtran.com/modtran5.html:
        'Find "Air Emissivity":
        calcairemmissivity()

        'Find the solar radiation input per meter squared:
        calcsolarangles(currenthour, currentday)

        'Scale the solar width down when the radiation exceeds the maximum of the day.
        If solar / Sin(solarbeta * PI / 180.0) > newminandmax(currentday) Then formsolarcalwidth /= solar / Sin(solarbeta * PI / 180.0) / newminandmax(currentday)

    End Sub
#End Region

    Public Sub getweatherdata()
        'obtain all the weather data from the input box:
        Dim i, j As Integer
        ' Copies days·24 hourly rows of four columns each, so the destination arrays must hold at
        ' least that many rows.
        For i = 0 To formtoc.frmenvironment.days * 24 - 1
            For j = 0 To 3
                newweatherdata(i, j) = formtoc.frmenvironment.newweatherdata(i, j)
            Next j
        Next i

        For i = 0 To formtoc.frmenvironment.days - 1
            newclouddata(i) = formtoc.frmenvironment.clouddata(i)
        Next i

        For i = 0 To formtoc.frmenvironment.days - 1
            ' Only entry (0, day, 0) is kept, used as the daily maximum in singlevariables.
            newminandmax(i) = formtoc.frmenvironment.newminandmaxes(0, i, 0)
        Next i

        latitude = formtoc.frmenvironment.latitude
        longitude = formtoc.frmenvironment.longitude
        LSM = formtoc.frmenvironment.LSM
    End Sub

    Public Sub calcsolarangles(ByVal hours As Double, ByVal day As Integer)
#Region "Basic Parameters: Initialize weather and solar-related parameters - 3"

        Dim jdate As Integer
        Dim declinationratio As Double
        'Change the startdate in julian (jday) date into the day of the calculation.
        jdate = startdate + day
        'Determine the Extraterrestrial radiation based on ssumptions above.  
        If jdate <= Etrange1 Then
            Et = -14.2 * Sin(PI * (jdate + 7) / 111)
        ElseIf jdate > Etrange1 And jdate <= Etrange2 Then
            Et = 4 * Sin(PI * (jdate - Etrange1 - 1) / 59)
        ElseIf jdate > Etrange2 And jdate <= Etrange3 Then
            Et = -6.5 * Sin(PI * (jdate - Etrange2 - 1) / 80)
        ElseIf jdate > Etrange3 And jdate <= Etrange4 Then
            Et = 16.4 * Sin(PI * (jdate - Etrange3 - 1) / 113)
        End If
        'Find the declination of the sunlight:
        declination = 23.45 * Sin(2 * PI * (284 + jdate) / Etrange4)
        'Fidn the hour angle at time over 24 hours (with zero being the center of day, and 12 the center of night) of the solar based cycle:
        declinationratio = 0.0578 / (Cos(latitude * PI / 180) * Cos(declination * PI / 180) * Sin(Acos(Tan(latitude * PI / 180) * Tan(declination * PI / 180))))
        ' Hour angle in minutes from solar noon: positive before noon and negative after. It
        ' allows 4 minutes per degree between the standard meridian and the site longitude. The
        ' AST·0.25 below turns minutes into degrees (15° per hour).
        AST = 720 - ((hours - day * 24) * 60 + Et + 4 * (LSM - longitude) - declinationratio) 'In minutes, the let does not change
        'Find the nature of the solar radiation received by the panel:
        solarbeta = Asin(Cos(latitude * PI / 180) * Cos(declination * PI / 180) * Cos(AST * 0.25 * PI / 180) _
        + Sin(latitude * PI / 180) * Sin(declination * PI / 180)) * 180 / PI
        'Beta is the solar angle or elevation of the sun 'above' the horizon at a given time.  1000*sin*(solarbeta*pi/180)
        '   equals the solar radiation coming directly onto the top of the concrete panel.
        solarphi = Acos((Sin(solarbeta * PI / 180) * Sin(latitude * PI / 180) - Sin(declination * PI / 180)) / (Cos(solarbeta * PI / 180) * Cos(latitude * PI / 180))) * 180 / PI
        'Find the value of gamma, the solar angle from one side to another compared to true North (angle of the 
        '   sun on a stationary panel):
        'Phi (asin as listed in the article) must switch sign from positive to negative at true solar noon (when ast=0, for the 
        '   solar day, rather than the clock day) so that the solar cycle does not switch at noon.  This adjustment makes the difference
        '   or tilt greatest to the current solar day, rather than switching at noon relative to the clock day.  The Latitude of Iowa
        '   is roughly 42.4 degrees.
        If AST > 0 Then solarphi = solarphi * -1
        'Find the angle from true north to the current panel, using gamma.  Gamma should be positive when pointed to the West and 
        '   negative when pointed to the East.  Should runa between 180 and -180.:
        solargammawidth = solarphi - solarpsiwidth
        'Find the horizontal to vertical ratio.  Use this ratio to find the width of the panel that can deliver 1000 kWh/m^2 per hour on a given 
        '   clearday in radiation delivered:
        temphorizontaltoverticalwidth = Cos(solargammawidth * PI / 180) / Tan(solarbeta * PI / 180)
        ' Sun reaches the face only when the sun is above the horizon and within 90° of the face's
        ' azimuth. Otherwise the horizontal-to-vertical ratio is forced to zero.
        If temphorizontaltoverticalwidth >= 0 Then
            If Abs(solargammawidth) > 90.0 And Abs(solargammawidth) < 270.0 Then
                formsolarcalwidth = 0
            Else
                formsolarcalwidth = temphorizontaltoverticalwidth
            End If
        Else
            formsolarcalwidth = 0
        End If

#End Region
    End Sub

    Public Sub calcairemmissivity()
        Dim TsK, watervpressurekelvin As Double
        Dim e0_A, f_A, g_A, h_A, i_A, j_A, k_A As Double
        Dim l_A, m_A, n_A, o_A, p_A, q_A As Double
        e0_A = -5674.5359 : f_A = -0.521523058 : g_A = -0.009677843 : h_A = 0.00000062215701 : i_A = 0.0000000020747825 : j_A = -0.00000000000094840240 : k_A = 4.1635019
        l_A = -5800.2206 : m_A = -5.516256 : n_A = -0.048640239 : o_A = 0.000041764768 : p_A = -0.000000014452093 : q_A = 6.5459673

        TsK = Ts + 273.15
        'Find the air emissivity, following conversion style (between W and A) found in Modtran.  Derived from plank equation to get Watts, * pi.
        If Ts > 0 Then
            watervpressurekelvin = (Math.E ^ (l_A / TsK + m_A + n_A * TsK + o_A * TsK ^ 2 + p_A * TsK ^ 3 + q_A * Log(TsK)) * 10)
            'from http://www.engineeringtoolbox.com/air-properties-d_156.html
            'Equations state Pa * 133.3 = mm Hg, so multiply by 10/1333 to change to kPa.
        Else
            watervpressurekelvin = (Math.E ^ (e0_A / TsK + f_A + g_A * TsK + h_A * TsK ^ 2 + i_A * TsK ^ 3 + j_A * TsK ^ 4 + k_A * Log(TsK)) * 10)
        End If

        'Add the effects of humidity:
        watervaporpressure = humidity * watervpressurekelvin
        ' The cloud fraction counts as a full emitter and only the clear part uses the
        ' vapour-pressure term. At cloudcoverfraction 1 the sky emissivity is exactly 1, whatever
        ' the humidity.
        airemmisivity = cloudcoverfraction + 1.24 * (1 - cloudcoverfraction) * (watervaporpressure / TsK) ^ (1 / 7)

        'Set the emissivity of the ground to be 0.92 for base concrete (other effective emissivities can be as low as 0.3).
        'Assume that dry ground has an emittance of 0.9, wet ground 0.95, concrete and packed dirt is 0.6 at most.
        'Average value assumed of about 0.92.
        'Add user input capability here to use steel sides or concrete sides.  
        If steelonsides = True Then
            groundemmissivityside = 0.92
        Else
            groundemmissivityside = 0.92
        End If

    End Sub

    '******************************************************************************************************************
    'Find the jday date of the starting day of the year (Julian) and the ranges for the extraterrestrial radiation.    
    '******************************************************************************************************************
#Region "Basic Parameters: Determine the beginning julian date (startdate) - 4"
    Public Sub calcstartdayinjulian()
        ' startdate is the day of the year, 1 to 366. Etrange4 is the year length, and a leap year
        ' shifts each boundary by one day.
        startdate = formtoc.frmGeneral.MonthCalendar1.SelectionStart.DayOfYear

        If DateTime.IsLeapYear(formtoc.frmGeneral.MonthCalendar1.SelectionStart.Year) Then
            Etrange1 = 107 : Etrange2 = 167 : Etrange3 = 247 : Etrange4 = 366
        Else
            Etrange1 = 106 : Etrange2 = 166 : Etrange3 = 246 : Etrange4 = 365
        End If
    End Sub

#End Region

    'Consequence of the change of first order derivative in terms of time (thermal storage), related
    '   second-order finite difference derivatives are also changed.  Hopefully because the rest are locked,
    '   this should become an easy and independent subroutine that does not change the above variables. 
#Region "Calculate Thermal Coefficients: Find properties (thermal coefficients) at each temperature location - 4"
    Public Sub calckandCpcolumn()
#Region "Calculate Thermal Coefficients: Calculate Thermal Coefficients, the k and row and cp of the concrete - 4.1"
        Dim i As Integer
        For i = 0 To M - 1
            'Find k, row and cp of the concrete in terms of thermal properties as measured in the winter.
            row(i) = rowconc
            'k is then multiplied by temperature.
            k(i) = kconc * (1.33 - 0.33 * alpha(i))
            'Find concrete heat capacity.
            Ccef = 8.4 * oldT(i) + 339
            ' Cp is a mass-weighted mix: reacted cement at Ccef, unreacted cement at Cc, plus
            ' aggregate and water. Dividing by density gives a per-kilogram value.
            Cp(i) = 1 / row(i) * (Wc * alpha(i) * Ccef + Wc * (1 - alpha(i)) * Cc + Wa * Ca + Ww * Cw)
        Next i

        ' Node M is the form, with constant properties and no heat source.
        k(M) = kform
        row(M) = rowform
        Cp(M) = cpform
#End Region
    End Sub
#End Region
    '******************************************************************************************************************
    'Calculate what happens with the coefficient to the left (x-1) of the point to be analyzed using the E-F method.
    '   The equations taken from mathematical modeling (used to be substantional material) are slightly altered here.
    'Only the left and lower coefficients (a(x-1)/xy=anorthb) have no effect on the steady-state solution.  Therefore they can be ignored.
    '******************************************************************************************************************
#Region "Calculate Thermal Coefficients: Initial set up at bounds - 3.2"
    Public Sub calcacolumn()
        Dim xcord As Integer
        Dim resistleft, resistright As Double
        For xcord = 1 To M - 2
            Try
                ' dr(x)/k(x) + dr(x+1)/k(x+1) is the series resistance between node x and node
                ' x+1. dr holds half a cell for interior nodes and the full edge cell for the
                ' centre and surface nodes.
                resistleft = dr(xcord) / k(xcord)
                resistright = dr(xcord + 1) / k(xcord + 1)
            Catch ex As DivideByZeroException
                MsgBox("You are dividing by zero in a", MsgBoxStyle.OkOnly)
            Finally
                If resistleft = 0 And resistright = 0 Then
                    a(xcord) = 0
                ElseIf resistleft = 0 Then
                    a(xcord) = resistright ^ (-1) * dtheta * rad(xcord)
                ElseIf resistright = 0 Then
                    a(xcord) = resistleft ^ (-1) * dtheta * rad(xcord)
                Else
                    ' The conductance is multiplied by the interface arc length rad(x)·dtheta,
                    ' because rad(x) is the outer face of cell x in cylindrical coordinates.
                    a(xcord) = (resistleft + resistright) ^ (-1) * dtheta * rad(xcord)
                End If
            End Try
        Next xcord

        'The centerline and the outer edge of the form are adiabatic:
        a(0) = 0
        ' The centreline and the outer face of the form are adiabatic.
        a(M) = 0
        If formbeenremoved Then
            a(M - 1) = 0
        Else
            ' The concrete surface couples to the form node through the form thickness alone
            ' (formthick/kform). Once the form is removed, or for steel forms (usesideform False),
            ' the line below cuts this link whatever formbeenremoved says.
            a(M - 1) = (dr(M) / k(M)) ^ (-1) * dtheta * rad(M - 1)
        End If
        If usesideform = False Then a(M - 1) = 0
    End Sub
#End Region

#Region "Calculate Thermal Coefficients: Transient part of equation at bounds - 3.4"
    Public Sub calcapcolumn()
        'Simply move the values over until the point that they are needed to calculate U(i,j).
        Dim xcord As Integer
        For xcord = 1 To M
            ' ap takes the previous step's ap1 before ap1 is recomputed. The storage term used in
            ' a step therefore lags one step behind the current k and Cp, and ap1 must be seeded
            ' by the initializeap1 routine before the first call.
            ap(xcord) = ap1(xcord)
            ap1(xcord) = row(xcord) * Cp(xcord) * (rad(xcord) + rad(xcord - 1)) * dtheta * deltar(xcord) / (2 * deltat)
        Next xcord

    End Sub
#End Region
    '******************************************************************************************************************
    'Calculate the equivalent age, the degree of hydration and the heat generated at each temperature location of the
    '   column concrete.
    '******************************************************************************************************************
#Region "Calculate additional factors: Calculate the values of alpha and effective te based on time and temperature - 4"
    Public Sub calcteetccolumn()
        Dim i As Integer
        For i = 1 To M - 1
            ' Equivalent-age increment in hours. The step length deltat/3600 is scaled by an
            ' Arrhenius factor exp(E/R·(c − 1/T_K)). The factor is 1 when 1/T_K equals the
            ' constant, and above 1 for warmer nodes. The time step deltat is always positive, so
            ' te > 0 and sumte never reaches zero in the Tau/sumte term below.
            te(i) = Exp(E / R * (0.0033808911684900522 - 1 / (273 + oldT(i)))) * (deltat / 3600)
            sumte(i) = oldte(i) + te(i)
            oldte(i) = sumte(i)
            alpha(i) = alphau * Exp(-(Tau / sumte(i)) ^ Beta)
            ' Qlast must be saved before Qtotal is overwritten. The source s is the heat released
            ' during this step only, divided by deltat to give a rate per second.
            Qlast(i) = Qtotal(i)
            Qtotal(i) = Hu * Wc * alpha(i)
            s(i) = (Qtotal(i) - Qlast(i)) / deltat
        Next i
        'No heat source is assigned to the form.
        s(M) = 0
    End Sub
#End Region
    '******************************************************************************************************************
    ' Calculate the thermal coefficients for the shaft/subbasement floor slab.  k=k(x,y), ypsilon is the diffusivity
    '******************************************************************************************************************
#Region "Shaft: Calculate Thermal Coefficients: Find properties (thermal coefficients) at each temperature location - 4"
    Public Sub calckandCpshaft()
#Region "Shaft: Calculate Thermal Coefficients: Calculate Thermal Coefficients, the k and row and cp of the concrete - 4.1"
        Dim i As Integer
        For i = 0 To concreteedge
            'Find k, row and cp of the concrete in terms of thermal properties as measured in the winter.
            row(i) = rowconc
            'k is then multiplied by temperature.
            k(i) = kconc * (1.33 - 0.33 * alpha(i))
            'Find concrete heat capacity.
            Ccef = 8.4 * oldT(i) + 339
            Cp(i) = 1 / row(i) * (Wc * alpha(i) * Ccef + Wc * (1 - alpha(i)) * Cc + Wa * Ca + Ww * Cw)
        Next i

        'Load the soil values into the reinforced values for k and cp.
        For i = concreteedge + 1 To M
            k(i) = ksoil
            row(i) = rowsoil
            Cp(i) = cpsoil
        Next i

#End Region
    End Sub
#End Region


End Class
