Partial Public Class formmaterialinputs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields start at 0, or False for Booleans, until assigned. A value read before the window
    ''' sets it is therefore zero rather than missing.
    ''' </summary>
    Public cementtype As Integer                        'Cement type options

    Public C3S As Double                                'Tricalcium silicate
    Public C2S As Double                                'Dicalcium silicate
    Public C3A As Double                                'Tricalcium aluminate
    Public C4AF As Double                               'Tetracalcium aluminoferrite
    Public freeCaO As Double                            'Free lime
    ''' <summary>
    ''' These slag oxide shares have sealed twins declared further down (sealperslagalkali,
    ''' sealperslagcalciumoxide, sealperslagalumina).
    ''' </summary>
    Public perslagalkali As Double                      'Percentage of Na2O in slag
    Public perslagcalciumoxide As Double                'Percentage of CaO in slag
    Public perslagalumina As Double                     'Percentage of Al2O3 in slag
    Public SO3 As Double                                'Sulfate
    Public MgO As Double                                'Magnesium oxide
    Public Na2O As Double                               'Sodium oxide
    Public K2O As Double                                'Potassium oxide

    ''' <summary>
    ''' The normal set here and the sealed set that follows hold the same five parameters. Changing
    ''' one set's fields or meaning should be matched in the other.
    ''' </summary>
    Public actenergy As Double                          'Activation energy for hydration
    Public tau As Double                                'Tau constant for hydration
    Public beta As Double                               'Beta constant for hydration
    Public alpha As Double                              'Alpha constant for hydration
    Public hu As Double                                 'Heat of hydration, full cure
    Public sealactenergy As Double                          'Sealed activation energy for hydration
    Public sealtau As Double                                'Sealed tau constant for hydration
    Public sealbeta As Double                               'Sealed beta constant for hydration
    Public sealalpha As Double                              'Sealed alpha constant for hydration
    Public sealhu As Double                                 'Sealed heat of hydration, full cure
    ''' <summary>
    ''' The slag set has tau, beta, alpha and hu but no activation energy, and it has no sealed
    ''' counterpart.
    ''' </summary>
    Public slagtau As Double                            'Slag tau constant for hydration
    Public slagbeta As Double                           'Slag beta constant for hydration
    Public slagalpha As Double                          'Slag alpha constant for hydration
    Public slaghu As Double                             'Slag heat of hydration, full cure

    ''' <summary>
    ''' Aggregate properties come in slots. Coarse has four slots (no suffix, 1, 2, 3), each with
    ''' cp, k and CTE. Fine has three slots (no suffix, 1, 2), with no cpfine3, kfine3 or CTEfine3.
    ''' A new slot needs all three properties declared together.
    ''' </summary>
    Public cpcoarse As Double                           'Heat capacity of coarse aggregates (i)
    Public cpfine As Double                             'Heat capacity of fine aggregates (i)
    Public kcoarse As Double                            'Thermal conductivity of coarse aggregates (i)
    Public kfine As Double                              'Thermal conductivity of fine aggregates (i)
    Public cpcoarse1 As Double                          'Heat capacity of coarse aggregates (i+1)
    Public cpfine1 As Double                            'Heat capacity of fine aggregates (i+1)
    Public kcoarse1 As Double                           'Thermal conductivity of coarse aggregates (i+1)
    Public kfine1 As Double                             'Thermal conductivity of fine aggregates (i+1)
    Public cpcoarse2 As Double                          'Heat capacity of coarse aggregates (i+2)
    Public cpfine2 As Double                            'Heat capacity of fine aggregates (i+2)
    Public kcoarse2 As Double                           'Thermal conductivity of coarse aggregates (i+2)
    Public kfine2 As Double                             'Thermal conductivity of fine aggregates (i+2)
    Public cpcoarse3 As Double                          'Heat capacity of coarse aggregates (i+3)
    Public kcoarse3 As Double                           'Thermal conductivity of coarse aggregates (i+3)
    ''' <summary>
    ''' D28 and m sit among the aggregate fields but are single values, not per slot.
    ''' </summary>
    Public D28 As Double                                '28-day compressive strength
    Public m As Double                                  'Strength maturity function

    Public CTEcoarse As Double                          'Coefficient of thermal expansion for coarse aggregates (i)
    Public CTEcoarse1 As Double                         'Coefficient of thermal expansion for coarse aggregates (i+1)
    Public CTEcoarse2 As Double                         'Coefficient of thermal expansion for coarse aggregates (i+2)
    Public CTEcoarse3 As Double                         'Coefficient of thermal expansion for coarse aggregates (i+3)
    Public CTEfine As Double                            'Coefficient of thermal expansion for fine aggregates (i)
    Public CTEfine1 As Double                           'Coefficient of thermal expansion for fine aggregates (i+1)
    Public CTEfine2 As Double                           'Coefficient of thermal expansion for fine aggregates (i+2)

    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Public usebogueequations As Boolean                 'Determine if Bogue equations are used to determine material properties
    ''' <summary>
    ''' These mineral fields pair with the NumericUpDown controls of the same names in fraRietveld.
    ''' Ca has no matching control declared here.
    ''' </summary>
    Public aluminate As Double
    Public gypsum As Double
    Public bassanite As Double
    Public anhydrite As Double
    Public arcanite As Double
    Public alite As Double
    Public belite As Double
    Public ferrite As Double
    Public periclase As Double
    Public calcite As Double
    Public Ca As Double
    Public concretek As Double
    Public RCPT As Double
    Public CO2Cementitious As Double
    Private Hcem As Double


    Public blaine As Double                             'blaine fineness of cement
    Private classccao As Double                         'CaO available in class C flyash
    Private classfcao As Double                         'CaO available in class F flyash
    ''' <summary>
    ''' One As clause covers every name in the list, so all five are Double. A name of another type
    ''' added here needs its own As clause.
    ''' </summary>
    Private slag, flyc, flyf, silica, uffa As Double     'to carry the values of slag, C flyash, F flyash, silica fume, UFFA as demand for external model
    Private cement, water, Wc, wtocm, Fe As Double      'to carry the values of cement, water, water reducing admixture,w/cm, errata factor for external model
    Private perflyash, perfa, facao As Double           'to carry the information of percentage of fly ash,F flyash and slag in the mix
    Private perslag, persf, perls As Double
    Private hrwr, pchrwr, mrwr, wrret, lrwr As Double   'to carry information about the mass and thermal properties of the water-reducing admixtures used
    Private air As Double                               'to carry information about the air-entraining admixture

    ''' <summary>
    ''' This sealed block mirrors the normal block above name for name with a seal prefix. sealaccl
    ''' pairs with accl, which is declared among the controls. A field added to one block needs its
    ''' twin in the other.
    ''' </summary>
    Private sealHcem As Double
    Public sealblaine As Double                             'sealed blaine fineness of cement
    Private sealclassccao As Double                         'CaO available in sealed class C flyash
    Private sealclassfcao As Double                         'CaO available in sealed class F flyash
    Private sealslag, sealflyc, sealflyf, sealsilica, sealuffa As Double     'to carry the values of slag, C flyash, F flyash, silica fume, UFFA as demand for external model
    Private sealcement, sealwater, sealWc, sealwtocm, sealFe As Double      'to carry the values of cement, water, water reducing admixture,w/cm, errata factor for external model
    Private sealperflyash, sealperfa, sealfacao As Double           'to carry the information of percentage of fly ash,F flyash and slag in the mix
    Private sealperslag, sealpersf, sealperls As Double
    Private sealaccl As Double
    Private sealhrwr, sealpchrwr, sealmrwr, sealwrret, seallrwr As Double   'to carry information about the mass and thermal properties of the water-reducing admixtures used
    Private sealair As Double                               'to carry information about the air-entraining admixture
    Public sealperslagalkali As Double
    Public sealperslagcalciumoxide As Double
    Public sealperslagalumina As Double

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to whatever control this field holds. Assigning a new
    ''' control to one of these fields moves those handlers to it, and assigning Nothing detaches
    ''' them.
    ''' </summary>
    Friend WithEvents nudCTE As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkmanualCTE As System.Windows.Forms.CheckBox
    Friend WithEvents lblCTEunits As System.Windows.Forms.Label
    Friend WithEvents lblCTE As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox inputs arrive as plain text. Parsing must cope with empty or non-numeric entries,
    ''' and Double.Parse follows the current culture's decimal separator.
    ''' </summary>
    Friend WithEvents txtK2O As System.Windows.Forms.TextBox
    Friend WithEvents frabogue As System.Windows.Forms.GroupBox
    Friend WithEvents fraRietveld As System.Windows.Forms.GroupBox
    Friend WithEvents lblalite As System.Windows.Forms.Label
    Friend WithEvents lblbelite As System.Windows.Forms.Label
    Friend WithEvents lblaluminate As System.Windows.Forms.Label
    Friend WithEvents lblferrite As System.Windows.Forms.Label
    Friend WithEvents lblcalcite As System.Windows.Forms.Label
    Friend WithEvents lblgypsum As System.Windows.Forms.Label
    Friend WithEvents lblpericlase As System.Windows.Forms.Label
    Friend WithEvents lblarcanite As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept within Minimum and Maximum, so storing it in the
    ''' Double fields needs a conversion. Setting Value outside that range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents nudalite As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudaluminate As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudbelite As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudferrite As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudgypsum As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudpericlase As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudarcanite As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudcalcite As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBassanite As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblbassanite As System.Windows.Forms.Label
    Friend WithEvents nudAnhydrite As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAnhydrite As System.Windows.Forms.Label
    Friend WithEvents lblCp As System.Windows.Forms.Label
    Friend WithEvents lblCpunits As System.Windows.Forms.Label
    Friend WithEvents nudaggregateCp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblk As System.Windows.Forms.Label
    Friend WithEvents lblkunits As System.Windows.Forms.Label
    Friend WithEvents nudconcretek As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCO2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCO2 As System.Windows.Forms.Label
    Friend WithEvents nudHu As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudalpha As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudbeta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudtau As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudactivationenergy As System.Windows.Forms.NumericUpDown
    Friend WithEvents frasealhydrationparameters As System.Windows.Forms.GroupBox
    Friend WithEvents nudsealHu As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudsealalphau As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudsealbeta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudsealtau As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsealHuunits As System.Windows.Forms.Label
    Friend WithEvents lblsealHu As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblsealtauunits As System.Windows.Forms.Label
    Friend WithEvents lblsealbeta As System.Windows.Forms.Label
    Friend WithEvents lblsealtau As System.Windows.Forms.Label
    Friend WithEvents lblsealalphau As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the sealed group's counterpart of cbomanualhydration.
    ''' </summary>
    Friend WithEvents chksealmanualhydration As System.Windows.Forms.CheckBox
    Friend WithEvents nudsealactenergy As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblsealactenergyunits As System.Windows.Forms.Label
    Friend WithEvents lblsealactenergy As System.Windows.Forms.Label
    Private accl As Double
    Private components As System.ComponentModel.IContainer
    Friend WithEvents fracementchemistry As System.Windows.Forms.GroupBox
    Friend WithEvents cbocementtype As System.Windows.Forms.ComboBox
    Friend WithEvents lblcementtype As System.Windows.Forms.Label
End Class
