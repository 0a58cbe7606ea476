' Computes the stress history in one direction at one grid cell from elastic strain increments,
' using a linear-logarithmic creep compliance. The compliance coefficients age from set time, and
' its creep part is scaled by temperature and mix. masterstresses allocates every per-step array,
' maps maturity to ages tt and load ages t0 in days, converts the modulus to psi, and zeroes the
' steps before set. From settime on, each step computes its a1 and a2, a compliance row against
' all earlier steps, an incremental modulus, and a stress increment found by superposing earlier
' stress increments. Everything passes through class fields indexed by step, so the helpers depend
' on the order in which masterstresses calls them.
Imports UserControls

Public Class LLMcreep

    Dim J1_LLM(,) As Double 'compliance function per logarithmic equation for each data point inputted (buildup of the curve) [i,j]
    Dim Emodcreepadjusted_LLM() As Double 'incremental modulus per logarithmic equation for each data point inputted (for secant or incremental modulus per curve)
    Dim a1_LLM() As Double 'a1 constant for each data point inputted (for secant or incremental modulus per curve)
    ''' <summary>
    ''' Second-stage log slope per step, aged in the same way as a1_LLM.
    ''' </summary>
    Dim a2_LLM() As Double
    Dim Jcreep_LLM(,) As Double 'creep adjusted compliance for each data point inputted
    ''' <summary>
    ''' Creep strain increment at each step, produced by earlier stress increments.
    ''' </summary>
    Dim deltacreepstrain_LLM() As Double
    Dim creepstrain_LLM() As Double
    Dim stresscreep_LLM() As Double
    ''' <summary>
    ''' Stress increment at each step; these are summed into stresscreep_LLM.
    ''' </summary>
    Dim deltacreepstress_LLM() As Double
    Dim deltaElasticstrain() As Double
    Dim Elasticstrain() As Double
    Dim measuredstrain() As Double
    Dim measuredstress() As Double
    Dim deltastresselastic() As Double
    ''' <summary>
    ''' Modulus per step in psi.
    ''' </summary>
    Dim Emod() As Double
    ''' <summary>
    ''' Maturity age in days at each step.
    ''' </summary>
    Dim tt() As Double
    ''' <summary>
    ''' Load age in days, half a maturity increment before tt.
    ''' </summary>
    Dim t0() As Double

    ''' <summary>
    ''' Entry point that hands every argument to masterstresses and returns its stress array.
    ''' </summary>
    Public Function calcLLMcreepstresses(ByVal deltaEStrain(,) As Double, ByVal stressdirection As Integer, _
                                ByVal Temperature(,,) As Double, ByVal rownum As Integer, ByVal colnum As Integer, ByVal Emodulustemp(,,) As Double, _
                                ByVal numtimesteps As Integer, ByVal tempmaturity(,,) As Double, ByVal settime As Integer, ByVal Ww As Double, _
                                ByVal cementitious As Double, ByVal fine As Double, ByVal coarse As Double, ByVal cementtype As String, ByVal creepstepspercalculated As Integer, _
                                ByVal stepspercalculated As Integer, _
                            ByVal deltat0_LLM As Double, _
                            ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, ByVal ta1_LLM As Double, ByVal na1_LLM As Double, _
                            ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, ByVal ta2_LLM As Double, ByVal na2_LLM As Double, ByVal tempadjfactor As Double, ByVal poisson() As Double) As Double()

        Return masterstresses(deltaEStrain, stressdirection, Temperature, rownum, colnum, Emodulustemp, numtimesteps, tempmaturity, settime, Ww, cementitious, fine, coarse, cementtype, creepstepspercalculated, stepspercalculated, deltat0_LLM, _
                              deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor, poisson)

    End Function

    Public Function masterstresses(ByVal deltaEstrain(,) As Double, ByVal stressdirection As Integer, _
                                   ByVal Temperature(,,) As Double, ByVal rownum As Integer, ByVal colnum As Integer, _
                                   ByVal Emodulustemp(,,) As Double, ByVal numtimesteps As Integer, ByVal tempmaturity(,,) As Double, _
                                   ByVal settime As Integer, ByVal Ww As Double, ByVal cementitious As Double, ByVal fine As Double, _
                                   ByVal coarse As Double, ByVal cementtype As String, ByVal creepstepspercalculated As Integer, _
                                   ByVal stepspercalculated As Integer, _
                            ByVal deltat0_LLM As Double, _
                            ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, _
                            ByVal ta1_LLM As Double, ByVal na1_LLM As Double, ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, _
                            ByVal ta2_LLM As Double, ByVal na2_LLM As Double, ByVal tempadjfactor As Double, ByVal poisson() As Double) As Double()

        redimstressarrays(numtimesteps)
        gettimeplacemarkers(numtimesteps, tempmaturity, rownum, colnum, creepstepspercalculated, stepspercalculated)
        Dim i As Integer

        ' Steps before settime keep a modulus and strain increment of 0.
        For i = settime To numtimesteps
            Emod(i) = Emodulustemp(rownum, colnum, i) * 0.0001450377377 ' N/m2 to psi
            deltaElasticstrain(i) = deltaEstrain(i, stressdirection)
        Next

        For i = 0 To settime - 1
            beforesetstresscalcs(i)
        Next

        ' Overwrites tt and t0 at settime with a load age just before tt; it must run after
        ' gettimeplacemarkers, or the override would be replaced.
        initializegeneralcreepparameters(settime, tempmaturity, rownum, colnum)
        calclinearlogmodelstresses(settime, numtimesteps, stressdirection, Temperature, rownum, colnum, Ww, cementitious, fine, coarse, cementtype, deltat0_LLM, _
                                   deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor, poisson)

        Return stresscreep_LLM

    End Function

    Public Sub redimstressarrays(ByVal numstresstimesteps As Integer)
        ReDim Emod(numstresstimesteps)
        ReDim tt(numstresstimesteps)
        ReDim t0(numstresstimesteps)
        ReDim Elasticstrain(numstresstimesteps)
        ReDim measuredstrain(numstresstimesteps)
        ReDim measuredstress(numstresstimesteps)
        ReDim deltaElasticstrain(numstresstimesteps)
        ReDim J1_LLM(numstresstimesteps, numstresstimesteps)
        ReDim Emodcreepadjusted_LLM(numstresstimesteps)
        ReDim a1_LLM(numstresstimesteps)
        ReDim a2_LLM(numstresstimesteps)
        ReDim Jcreep_LLM(numstresstimesteps, numstresstimesteps)
        ReDim deltacreepstrain_LLM(numstresstimesteps)
        ReDim creepstrain_LLM(numstresstimesteps)
        ReDim stresscreep_LLM(numstresstimesteps)
        ReDim deltacreepstress_LLM(numstresstimesteps)
    End Sub

    ''' <summary>
    ''' For each step i, reads maturity at index i * stepspercalculated / creepstepspercalculated, a
    ''' Double that becomes an integer index (for example, 3 * 2 / 1 = 6). tt is that maturity in
    ''' days, and t0 subtracts half the maturity gain since the preceding index, which puts the load
    ''' age at the middle of the step.
    ''' </summary>
    Public Sub gettimeplacemarkers(ByVal numstresstimesteps As Integer, ByVal tempmaturity(,,) As Double, ByVal numrow As Integer, ByVal numcol As Integer, _
                                   ByVal creepstepspercalculated As Integer, ByVal stepspercalculated As Integer)
        Dim i As Integer
        For i = 1 To numstresstimesteps
            tt(i) = tempmaturity(numrow, numcol, (i * stepspercalculated) / creepstepspercalculated) / 24 'converted from hours maturity to days maturity
            t0(i) = tt(i) - ((tempmaturity(numrow, numcol, ((i * stepspercalculated) / creepstepspercalculated)) - tempmaturity(numrow, numcol, (i * stepspercalculated) / creepstepspercalculated - 1)) / 24 / 2) 'for now equidistant
        Next
    End Sub

    ''' <summary>
    ''' Zeroes strain for steps before set; ReDim already gives 0, so these entries stay 0 on every
    ''' run.
    ''' </summary>
    Public Sub beforesetstresscalcs(ByVal i As Integer)
        deltaElasticstrain(i) = 0 'for loading before time = 0 this is zero for all time before time = 0 (-1 to -n)
        Elasticstrain(i) = 0
    End Sub

    Public Sub initializegeneralcreepparameters(ByVal settime As Integer, ByVal tempmaturity(,,) As Double, ByVal rownum As Integer, ByVal colnum As Integer)
        tt(settime) = tempmaturity(rownum, colnum, settime) / 24
        ' t0 sits 0.000208 days before tt, so deltat at settime is small and positive.
        t0(settime) = tt(settime) - 0.00020833333333333335
    End Sub

    ''' <summary>
    ''' For each step after settime: ages the coefficients, fills compliance row i for every load
    ''' step from settime to i, derives the incremental modulus from J(i, i), then computes the
    ''' stress increment. Row i must be complete before calccreepadjustedstrainandstress_LLM runs,
    ''' because that routine differences it against row i - 1.
    ''' </summary>
    Public Sub calclinearlogmodelstresses(ByVal settime As Integer, ByVal numstresstimesteps As Integer, ByVal stressdirection As Integer, ByVal T(,,) As Double, ByVal rownum As Integer, ByVal colnum As Integer, ByVal Ww As Double, ByVal cementitious As Double, ByVal fine As Double, ByVal coarse As Double, ByVal cementtype As String, _
                                     ByVal deltat0_LLM As Double, _
                            ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, ByVal ta1_LLM As Double, ByVal na1_LLM As Double, _
                            ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, ByVal ta2_LLM As Double, ByVal na2_LLM As Double, ByVal tempadjfactor As Double, ByVal poisson() As Double)
        Dim i As Integer
        Dim j As Integer

        initializelinearlogmodelcreepparameters(settime, deltat0_LLM, deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor)

        For i = settime + 1 To numstresstimesteps
            calccoeff_LLM(i, settime, deltat0_LLM, deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor)
            For j = settime To i
                calccompliance_LLM(i, j, T, rownum, colnum, Ww, cementitious, fine, coarse, cementtype, deltat0_LLM, deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor)
            Next
            calcincrementalmodulus_LLM(i, j)
            calccreepadjustedstrainandstress_LLM(i, settime, stressdirection, poisson)
        Next
    End Sub

    Public Sub getlinearlogmodelconstants()

    End Sub

    ''' <summary>
    ''' Sets a1 and a2 at settime, where they take their max values because the age difference is 0,
    ''' and sets the elastic compliance at settime.
    ''' </summary>
    Public Sub initializelinearlogmodelcreepparameters(ByVal settime As Integer, _
                           ByVal deltat0_LLM As Double, _
                           ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, ByVal ta1_LLM As Double, ByVal na1_LLM As Double, _
                           ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, ByVal ta2_LLM As Double, ByVal na2_LLM As Double, ByVal tempadjfactor As Double)
        ''Initialize J model parameters and arrays
        calccoeff_LLM(settime, settime, deltat0_LLM, deltat1_LLM, a1min_LLM, a1max_LLM, ta1_LLM, na1_LLM, a2min_LLM, a2max_LLM, ta2_LLM, na2_LLM, tempadjfactor)
        calcfictitioustimestep_LLM(settime)

    End Sub

    ''' <summary>
    ''' Coefficients decay from max at settime toward min as age since set grows: a = min + (max -
    ''' min) * exp(-((t0(i) - t0(settime)) / ta)^na). When the age difference equals ta, the
    ''' exponential is e^-1 ≈ 0.368.
    ''' </summary>
    Public Sub calccoeff_LLM(ByVal i As Integer, ByVal settime As Integer, _
                             ByVal deltat0_LLM As Double, _
                            ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, ByVal ta1_LLM As Double, ByVal na1_LLM As Double, _
                            ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, ByVal ta2_LLM As Double, ByVal na2_LLM As Double, ByVal tempadjfactor As Double)
        a1_LLM(i) = (a1min_LLM + ((a1max_LLM - a1min_LLM) * Math.Exp(-(((t0(i) - t0(settime)) / ta1_LLM) ^ na1_LLM))))
        a2_LLM(i) = (a2min_LLM + ((a2max_LLM - a2min_LLM) * Math.Exp(-(((t0(i) - t0(settime)) / ta2_LLM) ^ na2_LLM))))
    End Sub

    ''' <summary>
    ''' Starts the step sequence with compliance 1/Emod(settime) and an adjusted modulus equal to
    ''' Emod(settime).
    ''' </summary>
    Public Sub calcfictitioustimestep_LLM(ByVal settime As Integer)
        ''Setback i in for loop to settime while setting i = settime first
        J1_LLM(settime, settime) = 1 / Emod(settime)
        Emodcreepadjusted_LLM(settime) = 1 / J1_LLM(settime, settime)
        Jcreep_LLM(settime, settime) = 1 / Emod(settime)
    End Sub

    ''' <summary>
    ''' Compliance J(i, j) in 1/psi for strain at step i from load applied at step j. Below deltat0
    ''' it is elastic; above, it adds a1 log10(deltat / deltat0). Past deltat1 the a1 segment is
    ''' capped at log10(deltat1 / deltat0) and a2 log10(deltat / deltat1) is added. The creep part
    ''' uses a1 and a2 from load step j and is multiplied by creepadjfactor.
    ''' </summary>
    Public Sub calccompliance_LLM(ByVal i As Integer, ByVal j As Integer, ByVal T(,,) As Double, _
                                  ByVal rownum As Integer, ByVal colnum As Integer, ByVal Ww As Double, ByVal cementitious As Double, _
                                  ByVal fine As Double, ByVal coarse As Double, ByVal cementtype As String, ByVal deltat0_LLM As Double, _
                                  ByVal deltat1_LLM As Double, ByVal a1min_LLM As Double, ByVal a1max_LLM As Double, ByVal ta1_LLM As Double, _
                                  ByVal na1_LLM As Double, ByVal a2min_LLM As Double, ByVal a2max_LLM As Double, ByVal ta2_LLM As Double, ByVal na2_LLM As Double, _
                                  ByVal tempadjfactor As Double)
        Dim A As Double
        Dim deltat As Double
        Dim K As Double
        Dim delLambda As Double
        Dim tadj As Double
        Dim creepadjfactor As Double
        Dim cementtypemultiplier As Double
        Dim meanwater As Double = Ww
        Dim meancement As Double = cementitious
        Dim meanfine As Double = fine
        Dim meancoarse As Double = coarse

        ' Only these exact strings set a multiplier; any other value leaves it at 0, which makes K
        ' 0 and creepadjfactor 1.
        Select Case cementtype
            Case "Type I"
                cementtypemultiplier = 1.0#
            Case "Type II"
                cementtypemultiplier = 1.0#
            Case "Type I/II"
                cementtypemultiplier = 1.0#
            Case "III"
                cementtypemultiplier = 0.93
            Case "IV"
                cementtypemultiplier = 1.03
            Case "V"
                cementtypemultiplier = 1.0#
        End Select

        ' Mix factor: 0.125 * (w/c)^2 * aggregate-to-cement ratio * cement multiplier.
        K = 0.125 * (meanwater / meancement) ^ 2 * (meancoarse + meanfine) / meancement * cementtypemultiplier

        ' Age factor rising from 0.78 toward 1.78 as tt grows; at tt = 1 day it is 1/61 + 0.78 ≈
        ' 0.796.
        delLambda = 1 / (1 + 60 / (tt(i) ^ 0.69)) + 0.78

        ' Temperature factor from this step's cell temperature. At 20 it is 19.4 / (1 + 2.5^3.5) -
        ' 1 ≈ -0.245, and at 80 it is 19.4 / 2 - 1 = 8.7, so low temperatures reduce creep and
        ' high ones raise it.
        tadj = 19.4 / (1 + ((100 / (T(rownum, colnum, i) + 20)) ^ 3.5)) - 1

        creepadjfactor = 1 + tadj * delLambda * K / tempadjfactor

        ' Time elapsed since load step j's load age.
        deltat = tt(i) - t0(j)
        If deltat < deltat0_LLM Then
            Jcreep_LLM(i, j) = 1 / Emod(j)
        ElseIf deltat >= deltat0_LLM And deltat < deltat1_LLM Then
            ' Emod * 6894.757293 converts psi to N/m2, so the bracket is a compliance per N/m2;
            ' multiplying by the same factor returns it to 1/psi.
            Jcreep_LLM(i, j) = ((1 / (Emod(j) * 6894.757293)) + (a1_LLM(j) * Math.Log10((deltat / deltat0_LLM)) * creepadjfactor)) * 6894.757293
        Else
            Jcreep_LLM(i, j) = ((1 / (Emod(j) * 6894.757293)) + ((a1_LLM(j) * Math.Log10((deltat1_LLM / deltat0_LLM))) + (a2_LLM(j) * Math.Log10((deltat / deltat1_LLM)))) * creepadjfactor) * 6894.757293
        End If
        Jcreep_LLM(i, j) = Jcreep_LLM(i, j)

    End Sub
    ''' <summary>
    ''' Incremental modulus from the diagonal entry J(i, i), whose deltat is half a step; when that
    ''' is below deltat0, the result equals Emod(i). Steps with zero modulus are set to 0.
    ''' </summary>
    Public Sub calcincrementalmodulus_LLM(ByVal i As Integer, ByVal j As Integer)
        Emodcreepadjusted_LLM(i) = 1 / Jcreep_LLM(i, i)
        If Emod(i) = 0 Then
            Emodcreepadjusted_LLM(i) = 0
        End If
    End Sub

    ''' <summary>
    ''' Stress step by superposition. The creep strain increment is the sum over earlier load steps
    ''' j of (J(i, j) - J(i - 1, j)) times the stress increment at j. The remaining strain
    ''' increment, elastic minus creep, times the incremental modulus gives the new stress
    ''' increment.
    ''' </summary>
    Public Sub calccreepadjustedstrainandstress_LLM(ByVal i As Integer, ByVal settime As Integer, ByVal stressdirection As Integer, ByVal poisson() As Double)
        Dim j As Integer
        Dim poissonconstant As Double

        ' Direction 2 uses the shear modulus E / (2(1 + ν)); for example, ν = 0.2 gives a factor
        ' of 1/2.4 ≈ 0.417.
        If stressdirection = 2 Then
            poissonconstant = 1 / (2 * (1 + poisson(i)))
        Else
            poissonconstant = 1
        End If

        deltacreepstrain_LLM(i) = 0 'initialize strain at time i for contribution of b strains from i-1 to j
        stresscreep_LLM(0) = 0
        ' With this entry zeroed, the settime load step enters the sum as J(i, settime) rather
        ' than as a difference.
        Jcreep_LLM(i - 1, settime) = 0 'manually setting this row of array to zero to make sure load conditions and strain are specified correctly
        For j = settime To i - 1
            deltacreepstrain_LLM(i) = deltacreepstrain_LLM(i) + ((Jcreep_LLM(i, j) - Jcreep_LLM(i - 1, j)) * deltacreepstress_LLM(j)) 'calcs b & summing strain contributions
        Next
        ' Running total of elastic strain increments net of creep increments.
        creepstrain_LLM(i) = creepstrain_LLM(i - 1) + (deltaElasticstrain(i) - deltacreepstrain_LLM(i))
        deltacreepstress_LLM(i) = Emodcreepadjusted_LLM(i) * poissonconstant * (deltaElasticstrain(i) - deltacreepstrain_LLM(i))
        stresscreep_LLM(i) = stresscreep_LLM(i - 1) + deltacreepstress_LLM(i)

    End Sub

End Class
