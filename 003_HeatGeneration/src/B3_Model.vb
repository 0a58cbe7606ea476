' Computes stress relaxation for concrete under a given strain history, using a B3 compliance
' function with an optional drying creep term, and separately computes drying shrinkage strain.
' The relaxation functions size the shared arrays and set q2–q6, m and n. They then resample
' maturity, elastic strain and humidity onto a uniform creep time grid, and for each later age sum
' the strain increments divided by compliance. Finally they interpolate those sums back onto the
' original time steps. All intermediate results live in class fields, so the steps must run in
' order: redimstressarrays, parameter setup, maptime, a compliance routine, then maptimeback. The
' drying paths also need initializeB3 first, because the shrinkage and drying creep formulas read
' the DS_ fields it sets.
Imports UserControls

Public Class B3_Model

    Dim Emod() As Double
    Dim tt() As Double
    ''' <summary>
    ''' Row 0 holds concrete age in days on the creep grid, row 1 the matching position on the
    ''' original time axis, and row 2 the summed relaxed stress for each column.
    ''' </summary>
    Dim Time_and_maturity_and_RelaxedStress(,) As Double
    Dim B3_q2, B3_q3, B3_q4 As Double
    Dim B3_m, B3_n As Double
    Dim B3_q5, B3_q6 As Double
    ''' <summary>
    ''' Entry (i, j) is the compliance at age column j for a strain increment applied at column i;
    ''' only entries with i &lt; j are filled.
    ''' </summary>
    Dim B3_compliance_function(,) As Double
    Dim B3_Emod() As Double
    Dim B3_StressIncrement(,) As Double
    Dim B3_Strain() As Double
    Dim B3_RH() As Double
    Dim B3_Relaxed_Stress() As Double
    ''' <summary>
    ''' Number of creep grid columns, set from the maturity array in redimstressarrays; the
    ''' per-column arrays are sized 0 to this value.
    ''' </summary>
    Dim B3_numtimestepsforcreep As Integer
    Dim B3_tc_equivage As Double
    Dim B3_numtimestepsoriginal As Double
    ''' <summary>
    ''' Array returned by both relaxation functions, sized 0 to the original step count and filled
    ''' by maptimeback.
    ''' </summary>
    Dim B3_relaxedstress_original_time() As Double

    Dim DS_age_start_drying As Double
    Dim DS_age_at_loading As Double
    Dim DS_Aggregate_Content As Double
    Dim DS_Cement_Content As Double
    Dim DS_Water_Content As Double
    Dim DS_Cement_Type As Integer
    Dim DS_fc28 As Integer
    Dim DS_Emod28 As Double
    Dim DS_Volume_to_Surface_ratio As Double
    Dim DS_Strain() As Double
    ''' <summary>
    ''' Shape factor in the drying half-time; set to 1 wherever the shown code assigns it.
    ''' </summary>
    Dim DS_ks As Double
    Dim DS_curingcondition As Integer

    ''' <summary>
    ''' Relaxation without drying: runs the shared pipeline with an age offset of 0 and passes
    ''' Elastic_Strain in the humidity slot, so B3_RH receives interpolated strain that the
    ''' drying-free compliance routine does not read.
    ''' </summary>
    Public Function calc_relaxation(ByVal maturity() As Double, ByVal Original_timestep As Double, ByVal creeptimestep As Double, ByVal B3_cementcontent As Double, ByVal B3_fcm28 As Double, ByVal B3_wcm As Double, ByVal B3_aggregate_to_cement As Double, _
                                    ByVal Emod28 As Double, ByVal Elastic_Strain() As Double, ByVal numtimesteps_original As Integer, _
                                    ByVal B3Coefficient_m As Double, _
                                    ByVal B3Coefficient_n As Double, _
                                    ByVal B3Coefficient_q5 As Double, _
                                    ByVal B3Coefficient_q6 As Double) As Double()
        'REDIM AND ZERO OUT STRESS ARRAYS
        redimstressarrays(maturity, creeptimestep, numtimesteps_original)
        'INITIALIZE GENERAL CREEP PARAMETERS
        initializegeneralcreepparameters(B3_cementcontent, B3_fcm28, B3_wcm, B3_aggregate_to_cement, B3Coefficient_m, B3Coefficient_n, B3Coefficient_q5, B3Coefficient_q6)
        'MAP TIME
        maptime(maturity, Original_timestep, creeptimestep, Emod28, Elastic_Strain, 0, Elastic_Strain)
        'CALCULATE COMPLIANCE FUNCTION
        calc_compliance_function_without_drying()
        'MAP TO ORIGINAL TIME STEP
        maptimeback(Original_timestep, creeptimestep)
        'RETURN Stress
        Return B3_relaxedstress_original_time
    End Function

    ''' <summary>
    ''' Relaxation with drying: the same pipeline as calc_relaxation, but the drying inputs are
    ''' stored first and RH is interpolated onto the creep grid. Each compliance entry then gains a
    ''' drying creep term evaluated at the loading column's humidity, with agedryingstarts as the
    ''' drying start age.
    ''' </summary>
    Public Function calc_relaxation_with_drying(ByVal maturity() As Double, ByVal Original_timestep As Double, ByVal creeptimestep As Double, ByVal B3_cementcontent As Double, ByVal B3_fcm28 As Double, ByVal B3_wcm As Double, ByVal B3_aggregate_to_cement As Double, _
                                    ByVal Emod28 As Double, ByVal Elastic_Strain() As Double, ByVal numtimesteps_original As Integer,
                                    ByVal B3Coefficient_m As Double,
                                    ByVal B3Coefficient_n As Double,
                                    ByVal B3Coefficient_q5 As Double,
                                    ByVal B3Coefficient_q6 As Double, _
                                    ByVal RH() As Double, ByVal cementtype As Double, ByVal curingcondition As Integer, ByVal agedryingstarts As Double, ByVal volume_to_surface As Double, ByVal aggregatecontent As Double, ByVal watercontent As Double) As Double()
        redimstressarrays(maturity, creeptimestep / 24, numtimesteps_original)
        ' Must run before calc_compliance_function_with_drying, because calc_drying_creep reads
        ' DS_fc28, DS_ks and the volume-to-surface ratio stored here.
        initializeB3(B3_numtimestepsforcreep, maturity, RH, agedryingstarts, B3_fcm28, volume_to_surface, cementtype, curingcondition, aggregatecontent, B3_cementcontent, watercontent, Emod28)
        Dim i As Integer = 0
        'RUN SAME AGE CALC TO SOLVE DRYING MODEL ULTIMATE AND REF STRENGTH CONDITIONS
        initializegeneralcreepparameters(B3_cementcontent, B3_fcm28, B3_wcm, B3_aggregate_to_cement, B3Coefficient_m, B3Coefficient_n, B3Coefficient_q5, B3Coefficient_q6)
        'MAP TIME
        maptime(maturity, Original_timestep, creeptimestep, Emod28, Elastic_Strain, i, RH)

        'CALCULATE COMPLIANCE FUNCTION

        calc_compliance_function_with_drying(B3_fcm28, RH, agedryingstarts, cementtype, curingcondition)

        'MAP TO ORIGINAL TIME STEP
        maptimeback(Original_timestep, creeptimestep)

        'RETURN Stress
        Return B3_relaxedstress_original_time
    End Function

    ''' <summary>
    ''' For each age column j, sums the stress from every earlier strain increment, where increment
    ''' i contributes (strain(i) - strain(i-1)) / J(i, j). Columns whose interpolated modulus is 0
    ''' are skipped, which also keeps 1/B3_Emod(i) finite.
    ''' </summary>
    Public Sub calc_compliance_function_without_drying()
        Dim i, j As Integer
        Dim Ssum As Double = 0.0#
        Dim tpr As Double
        For j = 1 To B3_numtimestepsforcreep - 1
            For i = 1 To j - 1
                tpr = Time_and_maturity_and_RelaxedStress(0, i) 'concrete age at loading in days
                If B3_Emod(i) > 0 Then
                    ' J = 1/E(t') + q2 * t'/(t' - q5) * Q + q3 * ln(1 + (t - t')^n) + q4 *
                    ' ln(t/t'), with Q = Qf * (1 + (Qf/Z)^r)^(-1/r), Qf = 1/(0.086 t'^(2/9) + 1.21
                    ' t'^(4/9)), Z = t'^(-m) * ln(1 + (t - t')^n) and r = 1.7 t'^0.12 + 8. At t' =
                    ' 1 day, Qf = 1/1.296 ≈ 0.772 and r = 9.7. Column 0 is never a loading column,
                    ' so i - 1 on the next line stays in range.
                    B3_compliance_function(i, j) = 1 / B3_Emod(i) + B3_q2 * tpr / (tpr - B3_q5) * ((0.086 * tpr ^ (2 / 9) + 1.21 * tpr ^ (4 / 9)) ^ -1 * (1 + ((0.086 * tpr ^ (2 / 9) + 1.21 * tpr ^ (4 / 9)) ^ -1 / (tpr ^ (-B3_m) * Math.Log(1 + (Time_and_maturity_and_RelaxedStress(0, j) - tpr) ^ B3_n))) ^ (1.7 * tpr ^ (0.12) + 8)) ^ (-1 / (1.7 * tpr ^ (0.12) + 8))) + B3_q3 * Math.Log(1 + (Time_and_maturity_and_RelaxedStress(0, j) - tpr) ^ B3_n) + B3_q4 * Math.Log(Time_and_maturity_and_RelaxedStress(0, j) / tpr)
                    B3_StressIncrement(i, j) = ((B3_Strain(i) - B3_Strain(i - 1))) / B3_compliance_function(i, j)
                    Ssum = B3_StressIncrement(i, j) + Ssum
                End If
            Next
            ' After the inner loop the counter i has run one past j - 1, so it equals j and the
            ' sum lands in column j; for j = 1 the inner loop is skipped and column 1 gets 0.
            Time_and_maturity_and_RelaxedStress(2, i) = Ssum
            Ssum = 0.0#
        Next
    End Sub

    ''' <summary>
    ''' Same summation as calc_compliance_function_without_drying, with a drying creep term added to
    ''' each compliance entry; tc is passed through as the drying start age.
    ''' </summary>
    Public Sub calc_compliance_function_with_drying(ByVal fc28 As Double, ByVal DS_RH() As Double, ByVal tc As Double, ByVal cementtype As Double, ByVal curingcondition As Integer)
        Dim i, j As Integer
        Dim compliance As Double
        Dim Ssum As Double = 0.0#
        Dim tpr As Double
        For j = 1 To B3_numtimestepsforcreep - 1
            For i = 1 To j - 1
                tpr = Time_and_maturity_and_RelaxedStress(0, i) 'concrete age at loading in days
                If B3_Emod(i) > 0 Then
                    compliance = 1 / B3_Emod(i) + B3_q2 * tpr / (tpr - B3_q5) * ((0.086 * tpr ^ (2 / 9) + 1.21 * tpr ^ (4 / 9)) ^ -1 * (1 + ((0.086 * tpr ^ (2 / 9) + 1.21 * tpr ^ (4 / 9)) ^ -1 / (tpr ^ (-B3_m) * Math.Log(1 + (Time_and_maturity_and_RelaxedStress(0, j) - tpr) ^ B3_n))) ^ (1.7 * tpr ^ (0.12) + 8)) ^ (-1 / (1.7 * tpr ^ (0.12) + 8))) + B3_q3 * Math.Log(1 + (Time_and_maturity_and_RelaxedStress(0, j) - tpr) ^ B3_n) + B3_q4 * Math.Log(Time_and_maturity_and_RelaxedStress(0, j) / tpr)
                    ' Humidity is taken at the loading column i and the load age tpr is passed as
                    ' t0, so the drying term depends on both the loading age and the current age.
                    Dim compliance_dry As Double = calc_drying_creep(fc28, B3_RH(i), Time_and_maturity_and_RelaxedStress(0, j), tpr, tc, cementtype, curingcondition)
                    B3_compliance_function(i, j) = compliance + compliance_dry
                    B3_StressIncrement(i, j) = ((B3_Strain(i) - B3_Strain(i - 1))) / B3_compliance_function(i, j)
                    Ssum = B3_StressIncrement(i, j) + Ssum
                End If
            Next
            ' As in the drying-free routine, i equals j at this point, so column j receives the
            ' sum.
            Time_and_maturity_and_RelaxedStress(2, i) = Ssum
            Ssum = 0.0#
        Next
    End Sub

    ''' <summary>
    ''' Derives q2, q3 and q4 from mix data and copies the supplied m, n, q5 and q6. q3 scales with
    ''' the fourth power of the water-cement ratio: at 0.5, q3 = 0.29 * 0.0625 * q2 ≈ 0.0181 * q2.
    ''' q4 falls as the aggregate-cement ratio rises.
    ''' </summary>
    Public Sub initializegeneralcreepparameters(ByVal B3_cementcontent As Double, ByVal B3_fcm28 As Double, ByVal B3_wcm As Double, ByVal B3_aggregate_to_cement As Double, ByVal B3Coefficient_m As Double, ByVal B3Coefficient_n As Double, ByVal B3Coefficient_q5 As Double, ByVal B3Coefficient_q6 As Double)
        'Initialize B3 parameters
        B3_q2 = 0.000086814 * (B3_cementcontent ^ 0.5) * (B3_fcm28 ^ -0.9)
        B3_q3 = 0.29 * B3_wcm ^ 4 * B3_q2
        B3_q4 = 0.00000014 * B3_aggregate_to_cement ^ -0.7
        B3_m = B3Coefficient_m
        B3_n = B3Coefficient_n
        B3_q5 = B3Coefficient_q5
        B3_q6 = B3Coefficient_q6
    End Sub

    Public Function calcnumtimesteops(ByVal maturity() As Double, ByVal creeptimestep As Double) As Integer
        ' Grid size is the truncated second-to-last maturity value; for example, 240.7 gives
        ' columns 0 to 240.
        Dim rtntimesteps As Integer = Math.Truncate(maturity(maturity.Length - 2))
        Return rtntimesteps
    End Function

    Public Sub redimstressarrays(ByVal maturity() As Double, ByVal creeptimestep As Double, ByVal numtimesteps_original As Integer)
        B3_numtimestepsforcreep = calcnumtimesteops(maturity, creeptimestep)
        B3_numtimestepsoriginal = numtimesteps_original
        ReDim B3_relaxedstress_original_time(B3_numtimestepsoriginal)
        ReDim B3_compliance_function(B3_numtimestepsforcreep, B3_numtimestepsforcreep)
        ReDim B3_Emod(B3_numtimestepsforcreep)
        ReDim B3_StressIncrement(B3_numtimestepsforcreep, B3_numtimestepsforcreep)
        ReDim B3_Strain(B3_numtimestepsforcreep)
        ReDim B3_RH(B3_numtimestepsforcreep)
        ReDim Time_and_maturity_and_RelaxedStress(2, B3_numtimestepsforcreep)
    End Sub

    ''' <summary>
    ''' Builds the uniform creep grid, where column i has age i * creeptimestep / 24 days. The scan
    ''' finds the interval k whose ends, maturity(k) and maturity(k+1) each scaled by creeptimestep
    ''' / 24, bracket that age. With f the fraction into the interval, row 1 becomes (k + f) *
    ''' Original_timestep + ageoffset, and strain and humidity are interpolated linearly. Only k up
    ''' to Length - 3 is searched, and an age matching no interval leaves its column at the zeros
    ''' from redimstressarrays.
    ''' </summary>
    Public Sub maptime(ByVal maturity() As Double, ByVal Original_timestep As Double, ByVal creeptimestep As Double, ByVal Emod28 As Double, ByVal Elastic_Strain() As Double, ByVal ageoffset As Double, ByVal RH() As Double)
        Dim index, i As Integer
        Dim spacer As Integer = 0
        Dim numberoftimesteps As Integer = Math.Truncate(Time_and_maturity_and_RelaxedStress(1, Time_and_maturity_and_RelaxedStress.GetLength(1) - 1) / Original_timestep)
        For i = 0 To B3_numtimestepsforcreep - 1
            Time_and_maturity_and_RelaxedStress(0, i) = CDbl(i) * creeptimestep / 24
            spacer = 0
            Do
                If Time_and_maturity_and_RelaxedStress(0, i) >= (maturity(spacer) / 24 * creeptimestep) And Time_and_maturity_and_RelaxedStress(0, i) <= maturity(spacer + 1) * creeptimestep / 24 Then
                    index = spacer
                    Time_and_maturity_and_RelaxedStress(1, i) = ((CDbl(Time_and_maturity_and_RelaxedStress(0, i)) - (maturity(spacer) / 24 * creeptimestep)) / (maturity(spacer + 1) / 24 * creeptimestep - (maturity(spacer) / 24 * creeptimestep)) + CDbl(spacer)) * Original_timestep + ageoffset
                    ' Age-dependent modulus Emod28 / 0.6 * (t - q6) / t, clamped at 0 for ages
                    ' below q6; for example, q6 = 0.5 and t = 1 day give 0.833 * Emod28. A zero
                    ' modulus makes the compliance routines skip that column.
                    B3_Emod(i) = Emod28 / 0.6 * (CDbl(Time_and_maturity_and_RelaxedStress(0, i)) - B3_q6) / Time_and_maturity_and_RelaxedStress(0, i)
                    If B3_Emod(i) < 0 Then
                        B3_Emod(i) = 0
                    End If
                    B3_Strain(i) = (CDbl(Time_and_maturity_and_RelaxedStress(0, i)) - (maturity(spacer) / 24 * creeptimestep)) / ((maturity(spacer + 1) * creeptimestep / 24) - (maturity(spacer) / 24 * creeptimestep)) * (Elastic_Strain(spacer + 1) - Elastic_Strain(spacer)) + Elastic_Strain(spacer)
                    B3_RH(i) = (CDbl(Time_and_maturity_and_RelaxedStress(0, i)) - (maturity(spacer) / 24 * creeptimestep)) / ((maturity(spacer + 1) * creeptimestep / 24) - (maturity(spacer) / 24 * creeptimestep)) * (RH(spacer + 1) - RH(spacer)) + RH(spacer)
                    ' Pushes spacer past the loop limit so the Do loop ends on the first matching
                    ' interval.
                    spacer = maturity.Length
                End If
                spacer = spacer + 1
            Loop Until spacer >= maturity.Length - 2
        Next
    End Sub

    ''' <summary>
    ''' Resamples row 2 onto the original steps: for each i from 0 to the original step count, t0 =
    ''' i * Original_timestep is located in row 1, and stress is interpolated between the bracketing
    ''' columns. When the scan reaches the last interval (spacer = column count - 2), the previous
    ''' step's value is carried forward. A t0 outside every interval keeps whatever the array
    ''' already holds, and the outer guard requires at least two columns to form an interval.
    ''' </summary>
    Public Sub maptimeback(ByVal Original_timestep As Double, ByVal creeptimestep As Double)
        Dim index, i As Integer
        Dim t0 As Double
        Dim spacer As Integer = 0
        If Time_and_maturity_and_RelaxedStress.GetLength(1) > 1 Then
            For i = 0 To B3_numtimestepsoriginal
                t0 = CDbl(i) * Original_timestep
                spacer = 0
                Do
                    If spacer = (Time_and_maturity_and_RelaxedStress.GetLength(1) - 2) Then
                        If i > 0 Then
                            B3_relaxedstress_original_time(i) = B3_relaxedstress_original_time(i - 1)
                        Else
                            B3_relaxedstress_original_time(i) = B3_relaxedstress_original_time(i)
                        End If
                    End If
                    ' Half-open bracket, so a t0 equal to a grid point matches the interval that
                    ' starts there.
                    If t0 >= Time_and_maturity_and_RelaxedStress(1, spacer) And t0 < Time_and_maturity_and_RelaxedStress(1, spacer + 1) Then
                        index = spacer
                        B3_relaxedstress_original_time(i) = ((t0 - Time_and_maturity_and_RelaxedStress(1, spacer)) / (Time_and_maturity_and_RelaxedStress(1, spacer + 1) - Time_and_maturity_and_RelaxedStress(1, spacer))) * (Time_and_maturity_and_RelaxedStress(2, spacer + 1) - Time_and_maturity_and_RelaxedStress(2, spacer)) + Time_and_maturity_and_RelaxedStress(2, spacer)
                        If spacer = (Time_and_maturity_and_RelaxedStress.GetLength(1) - 2) Then
                            If i > 0 Then
                                B3_relaxedstress_original_time(i) = B3_relaxedstress_original_time(i - 1)
                            Else
                                B3_relaxedstress_original_time(i) = B3_relaxedstress_original_time(i)
                            End If

                        End If
                        ' Pushes spacer past the loop limit to stop at the first matching
                        ' interval.
                        spacer = Time_and_maturity_and_RelaxedStress.GetLength(1)
                    End If
                    spacer = spacer + 1
                Loop Until spacer >= Time_and_maturity_and_RelaxedStress.GetLength(1) - 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Drying shrinkage strain per step: stores the inputs, computes the ultimate shrinkage once,
    ''' then evaluates steps 1 to Length - 2 using maturity(i) as the concrete age and RH(i) as the
    ''' humidity. Entry 0 and any later entries stay 0, and the new array also replaces DS_Strain.
    ''' </summary>
    Public Function drying_shrinkage_strain(ByVal numtimesteps As Integer, ByVal maturity() As Double, ByVal RH() As Double, ByVal agedryingstarts As Double, _
                                            ByVal fc28 As Double, ByVal volume_to_surface As Double, ByVal cementtype As Double, _
                                            ByVal curingcondition As Double, ByVal aggregatecontent As Double, ByVal cementcontent As Double, _
                                            ByVal watercontent As Double, ByVal Emod28 As Double) As Double()
        ReDim DS_Strain(numtimesteps)
        Dim DS_Strain_temp(numtimesteps) As Double
        initializeB3(numtimesteps, maturity, RH, agedryingstarts, fc28, volume_to_surface, cementtype, curingcondition, aggregatecontent, cementcontent, watercontent, Emod28)

        'CALCULATE ultimate DRYING SHRINKAGE STRAIN
        Dim i As Integer
        ' Must follow initializeB3, since it reads the stored cement type, curing condition, water
        ' content, strength and modulus.
        Dim ultimatedryingshrink As Double = calc_drying_shrinkage_ultimate_strain()

        'Loop through time steps an calc shrink
        Dim ti As Double

        For i = 1 To maturity.GetLength(0) - 2
            ti = drying_shrinkage_strain_one_step(i, maturity(i), RH(i), cementtype, curingcondition, ultimatedryingshrink)
            DS_Strain_temp(i) = ti
        Next

        DS_Strain = DS_Strain_temp
        Return DS_Strain
    End Function

    ''' <summary>
    ''' Copies mix and exposure inputs into the DS_ fields read by the shrinkage and drying creep
    ''' formulas. A cement type of 0 is treated as 2, and because fc28 and cementtype go into
    ''' Integer fields, fractional values are rounded.
    ''' </summary>
    Public Sub initializeB3(ByVal numtimesteps As Integer, ByVal maturity() As Double, ByVal RH() As Double, ByVal agedryingstarts As Double, _
                            ByVal fc28 As Double, ByVal volume_to_surface As Double, ByVal cementtype As Double, _
                            ByVal curingcondition As Double, ByVal aggregatecontent As Double, ByVal cementcontent As Double, ByVal watercontent As Double, ByVal Emod28 As Double)

        DS_age_start_drying = agedryingstarts
        DS_Volume_to_Surface_ratio = volume_to_surface
        DS_ks = 1.0#
        DS_Aggregate_Content = aggregatecontent
        DS_Cement_Content = cementcontent
        DS_Water_Content = watercontent
        DS_Cement_Type = cementtype
        If cementtype = 0 Then DS_Cement_Type = 2
        DS_fc28 = fc28
        DS_Emod28 = Emod28
        DS_curingcondition = curingcondition
    End Sub

    ''' <summary>
    ''' Shrinkage at one age is the ultimate strain times a humidity factor times tanh(sqrt((t -
    ''' t_dry) / half-time)). The humidity factor is 1 - RH^3 up to 0.98, exactly -0.2 at 1, and a
    ''' straight line between them; both pieces give about 0.0588 at 0.98.
    ''' </summary>
    Public Function drying_shrinkage_strain_one_step(ByVal concreteage_timestep As Double, ByVal concreteage As Double, ByVal DS_RH As Double, ByVal cementtype As Double, _
                                                     ByVal curingcondition As Integer, ByVal dryingultimatestrain As Double) As Double
        Dim DS_t0 As Double
        Dim DS_nrh As Double
        If DS_RH <= 0.98 Then
            DS_nrh = 1 - (DS_RH ^ 3)
        ElseIf DS_RH = 1 Then
            DS_nrh = -0.2
        Else
            DS_nrh = 12.74 - 12.94 * DS_RH
        End If
        DS_ks = 1
        ' Drying half-time 190.8 * t_dry^-0.08 * fc28^-0.25 * (2 * ks * V/S)^2, the same
        ' expression used in the ultimate strain and drying creep routines.
        DS_t0 = (190.8 * DS_age_start_drying ^ -0.08 * DS_fc28 ^ -0.25 * (2 * DS_ks * DS_Volume_to_Surface_ratio) ^ 2)
        Dim DS_Strain_onestep As Double = (dryingultimatestrain * DS_nrh * Math.Tanh(((concreteage - DS_age_start_drying) / DS_t0) ^ 0.5))

        ' Ages at or before drying start would take the square root of a negative number, so they
        ' are forced to 0. Negative results are also clamped to 0, including the RH = 1 case when
        ' the ultimate value is positive.
        If concreteage <= DS_age_start_drying Or DS_Strain_onestep < 0.0# Then
            DS_Strain_onestep = 0
        End If
        Return DS_Strain_onestep
    End Function

    ''' <summary>
    ''' Ultimate drying shrinkage: a base strain from water content and fc28 is scaled by cement
    ''' type (1: 1, 2: 0.85, 3: 1.1) and curing condition (1: 0.75, 2: 1, 3: 1.2). It is then
    ''' multiplied by the ratio of a fixed multiple of Emod28 to the modulus at drying start plus
    ''' half-time. Any other type or curing code leaves its multiplier at 0, giving a result of 0,
    ''' and each call also reallocates DS_Strain.
    ''' </summary>
    Public Function calc_drying_shrinkage_ultimate_strain() As Double
        ReDim DS_Strain(B3_numtimestepsforcreep)
        Dim DS_t0, ultimatedryingstrain, ultimatedryingcreep, ultimatedryingshrinkage, cementtypemultiplier, curingconditionmultiplier, drycementpastemod As Double

        If DS_Cement_Type = 1 Then
            cementtypemultiplier = 1
        ElseIf DS_Cement_Type = 2 Then
            cementtypemultiplier = 0.85
        ElseIf DS_Cement_Type = 3 Then
            cementtypemultiplier = 1.1
        End If

        If DS_curingcondition = 1 Then
            curingconditionmultiplier = 0.75
        ElseIf DS_curingcondition = 2 Then
            curingconditionmultiplier = 1
        ElseIf DS_curingcondition = 3 Then
            curingconditionmultiplier = 1.2
        End If

        DS_t0 = (190.8 * DS_age_start_drying ^ -0.08 * DS_fc28 ^ -0.25 * (2 * DS_ks * DS_Volume_to_Surface_ratio) ^ 2)

        ' The leading minus makes this value negative; the minus on the shrinkage line below turns
        ' the returned value positive.
        ultimatedryingstrain = -cementtypemultiplier * curingconditionmultiplier * (0.02565 * DS_Water_Content ^ 2.1 * DS_fc28 ^ -0.28 + 270) * 10 ^ -6
        ' Modulus at age t_dry + half-time, scaled by the square root of age / (4 + 0.85 * age).
        drycementpastemod = DS_Emod28 * ((DS_age_start_drying + DS_t0) / (4 + 0.85 * (DS_age_start_drying + DS_t0))) ^ 0.5
        ultimatedryingcreep = DS_Emod28 * 1.0804720932191663
        ultimatedryingshrinkage = -ultimatedryingstrain * (ultimatedryingcreep / drycementpastemod)
        Return ultimatedryingshrinkage
    End Function

    ''' <summary>
    ''' Drying creep compliance is 0.757 / fcm28 * (ultimate shrinkage in microstrain)^-0.6 *
    ''' sqrt(exp(-8k) - exp(-8 fdt)). Here k and fdt are 1 - (1 - RH) * tanh(sqrt(age since tc /
    ''' half-time)) at the current age t and the load age t0. Since t &gt; t0, k &lt; fdt for RH
    ''' &lt; 1, so the difference under the root is positive. When t or t0 is before tc the square
    ''' root gives NaN, both comparisons fail, and the term is 0.
    ''' </summary>
    Public Function calc_drying_creep(ByVal B3_fcm28 As Double, ByVal RH As Double, ByVal t As Double, ByVal t0 As Double, ByVal tc As Double, ByVal cementtype As Double, ByVal curingcondition As Double) As Double
        'NOTE: if calling this per timestep or concrete age increment, tc must be the concrete age at time of loading.  strain ultimate, 
        'ft0, fdt0, and k should be calculated based on that concrete age.  Don't pass actual time into this function.  It is confusing the equations
        'to calc drying creep, concrete age need to = its maturity
        Dim concrete_creep_drying_compliance, ultimatedryingstrain, fdt0, fdt, k As Double
        ' Recomputed from the DS_ fields on every call, so initializeB3 must already have run.
        ultimatedryingstrain = calc_drying_shrinkage_ultimate_strain()
        fdt0 = 190.8 * tc ^ -0.08 * DS_fc28 ^ -0.25 * (2 * DS_ks * DS_Volume_to_Surface_ratio) ^ 2
        concrete_creep_drying_compliance = 0.757 / B3_fcm28 * (ultimatedryingstrain * 10 ^ 6) ^ -0.6
        k = 1 - (1 - RH) * Math.Tanh(((t - tc) / fdt0) ^ 0.5)
        fdt = 1 - (1 - RH) * Math.Tanh(((t0 - tc) / fdt0) ^ 0.5)

        If k > 0 And fdt > 0 Then
            calc_drying_creep = concrete_creep_drying_compliance * (Math.Exp((-8 * k)) - Math.Exp((-8 * fdt))) ^ 0.5
        Else
            calc_drying_creep = 0
        End If

        Return calc_drying_creep
    End Function

End Class
