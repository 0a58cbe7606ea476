' Copies the administrator's default choices from this form's combo boxes and numeric controls
' into the def fields on formtoc.frmGeneral. Those fields are the shared state every method here
' writes to. Combo text is mapped to numeric choice codes, unit strings or flags. Numeric control
' values are scaled for the selected unit system before they are stored. setconstructioninputs
' reads the defunittype value that setgeneraldefaults writes, so setgeneraldefaults has to run
' first for the construction temperatures to be converted for the current unit choice.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class formDefaultValues
    Inherits Form

    ''' <summary>
    ''' Turns the bridge deck and precast beam combo selections into numeric choice codes. Deck
    ''' types get 7 to 10 and beam types get 11 to 14, so the two ranges never overlap.
    ''' </summary>
    Sub setdeckpavementandprecastdefaults()
        ' Matching is on the exact display text. Text that fits no Case leaves defbridgedeckchoice
        ' at whatever value it already had.
        Select Case cbobridgedecktype.Text
            Case "Precast Panels"
                formtoc.frmGeneral.defbridgedeckchoice = 7
            Case "Metal Pan as Formwork"
                formtoc.frmGeneral.defbridgedeckchoice = 8
            Case "Wood Forms"
                formtoc.frmGeneral.defbridgedeckchoice = 9
            Case "Custom"
                formtoc.frmGeneral.defbridgedeckchoice = 10
        End Select
        ' Same rule as above: an unmatched beam type leaves defprecastchoice unchanged rather than
        ' clearing it.
        Select Case cboprecastbeamtype.Text
            Case "Box Beam (Type 5B40)"
                formtoc.frmGeneral.defprecastchoice = 11
            Case "Type IV I-Beam"
                formtoc.frmGeneral.defprecastchoice = 12
            Case "U40 Beam"
                formtoc.frmGeneral.defprecastchoice = 13
            Case "U54 Beam"
                formtoc.frmGeneral.defprecastchoice = 14
        End Select
    End Sub
    ''' <summary>
    ''' Sets the unit labels, the unit type flag and the general project settings from the unit,
    ''' chloride, location, duration, lifecycle and placement time controls.
    ''' </summary>
    Sub setgeneraldefaults()
        ' Only the exact text English selects the first branch; any other text, including an empty
        ' box, gets the metric labels and unit type 0.
        If cbounitsystem.Text = "English" Then
            formtoc.frmGeneral.defunitlength = "ft"
            ' The weight label is built by appending the character Chr(179) to the unit text
            ' rather than being written as a literal.
            formtoc.frmGeneral.defunitweight = "lb/yd" + CStr(Chr(179))
            ' defunittype is 1 here and 0 in the other branch. setconstructioninputs tests this
            ' value to decide whether temperatures and the R value need converting.
            formtoc.frmGeneral.defunittype = 1
            formtoc.frmGeneral.defunitdegree = "°F"
            formtoc.frmGeneral.defunitH = 0.22
            formtoc.frmGeneral.defunitF = 112.0
        Else
            formtoc.frmGeneral.defunitlength = "m"
            formtoc.frmGeneral.defunitweight = "kg/m" + CStr(Chr(179))
            formtoc.frmGeneral.defunittype = 0
            formtoc.frmGeneral.defunitdegree = "°C"
            formtoc.frmGeneral.defunitH = 0.22
            formtoc.frmGeneral.defunitF = 62.2
        End If
        ' Any chloride unit text other than Mass/Volume is stored as Percent of Concrete, so the
        ' field only ever holds one of these two strings.
        If cbochlorideunits.Text = "Mass/Volume" Then
            formtoc.frmGeneral.deffrmgeneralcbochlorideunits = "Mass/Volume"
        Else
            formtoc.frmGeneral.deffrmgeneralcbochlorideunits = "Percent of Concrete"
        End If
        ' Split on periods. Only the text before the first period is kept, so "Austin.TX" is
        ' stored as "Austin", and text with no period is stored whole.
        Dim locationParts() As String = Split(cboprojectlocation.Text, ".")
        formtoc.frmGeneral.deflocation = locationParts(0)
        ' Val reads only the leading numeric part of the text: "30 days" gives 30, and text that
        ' does not start with a number gives 0 instead of raising an error.
        formtoc.frmGeneral.defduration = Val(cboanalysisduration.Text)
        formtoc.frmGeneral.defnudlifecycletime = nudlifecycletime.Value
        formtoc.frmGeneral.deftime = cboplacementtime.Text
    End Sub
    ''' <summary>
    ''' Stores the main mixture proportions, the admixture and supplementary material flags, and the
    ''' slag chemistry. Mass contents are scaled by a unit factor and rounded to four decimal
    ''' places.
    ''' </summary>
    Sub setmixturedefaults()
        Dim weightfactor As Single
        ' Unlike setgeneraldefaults, this test looks for the exact text Metric. Any other text
        ' leaves the factor at 1, so the values are stored exactly as entered.
        If cbounitsystem.Text = "Metric" Then
            weightfactor = 0.5932764
        Else
            weightfactor = 1
        End If
        ' The first conversion that throws skips all later assignments. Fields written before it
        ' keep their new values, and the user sees one message box.
        Try
            ' Worked example with Metric: 600 × 0.5932764 = 355.96584, which rounds to 355.9658.
            ' With a factor of 1, 600 stays 600. Math.Round uses round-half-to-even by default.
            formtoc.frmGeneral.deffrmmixtureproportioninputscementcontent = Math.Round(Convert.ToSingle(nudcement.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputswatercontent = Math.Round(Convert.ToSingle(nudwater.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputscoarseaggregatecontent = Math.Round(Convert.ToSingle(nudcoarse.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputsfineaggregatecontent = Math.Round(Convert.ToSingle(nudfine.Value) * weightfactor, 4)
            ' Air content and the CaO percentages are copied without the weight factor and without
            ' rounding, because they are not mass contents.
            formtoc.frmGeneral.deffrmmixtureproportioninputsaircontent = Convert.ToDouble(nudair.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclassccontent = Math.Round(Convert.ToSingle(nudcashcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclasscCaO = Convert.ToDouble(nudcashCaO.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclassfcontent = Math.Round(Convert.ToSingle(nudfashcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclassfCaO = Convert.ToDouble(nudfashCaO.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputsslagcontent = Math.Round(Convert.ToSingle(nudslagcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumecontent = Math.Round(Convert.ToSingle(nudsilicacontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmmixtureproportioninputsultrafinecontent = Math.Round(Convert.ToSingle(nuduffacontent.Value) * weightfactor, 4)
            ' Each flag comes from trueorfalse applied to the text of its own combo box. It is not
            ' derived from whether the matching content value is zero.
            formtoc.frmGeneral.deffrmmixtureproportioninputschklowrangeChecked = trueorfalse(cbolrwr.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkmidrangeChecked = trueorfalse(cbomidrange.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkhighrangeChecked = trueorfalse(cbohrwr.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkpchighrangeChecked = trueorfalse(cbopchrwr.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkretarderChecked = trueorfalse(cboretarder.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkacceleratorChecked = trueorfalse(cboaccelerator.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschkdcichecked = trueorfalse(cbodci.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputschksrachecked = trueorfalse(cbosra.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclasscchecked = trueorfalse(cbocash.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputsclassfchecked = trueorfalse(cbofash.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputsslagchecked = trueorfalse(cboslag.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputsslagalkalicontent = Convert.ToDouble(nudslagalkali.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputsslagcalciumoxidecontent = Convert.ToDouble(nudslagmgo.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputsslagaluminacontent = Convert.ToDouble(nudslagaluminacontent.Value)
            formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumechecked = trueorfalse(cbosilica.Text)
            formtoc.frmGeneral.deffrmmixtureproportioninputsuffachecked = trueorfalse(cbouffa.Text)
        Catch ex As Exception
            MsgBox("you entered a bad mixture proportion value. Please check.")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Same conversion as setmixturedefaults, applied to the precast panel mixture from the panel's
    ''' own controls.
    ''' </summary>
    Sub setpanelmixturedefaults()
        Dim weightfactor As Single
        If cbounitsystem.Text = "Metric" Then
            weightfactor = 0.5932764
        Else
            weightfactor = 1
        End If
        ' Panel values go into separate deffrmprecastpanel fields, so the panel mix and the main
        ' mix defaults can differ even though they use the same factor.
        Try
            formtoc.frmGeneral.deffrmprecastpanelmixproportionscementcontent = Math.Round(Convert.ToSingle(nudpanelcement.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionswatercontent = Math.Round(Convert.ToSingle(nudpanelwater.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionscoarseaggregatecontent = Math.Round(Convert.ToSingle(nudpanelcoarse.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsfineaggregatecontent = Math.Round(Convert.ToSingle(nudpanelfine.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsaircontent = Convert.ToDouble(nudpanelair.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassccontent = Math.Round(Convert.ToSingle(nudpanelcashcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscCaO = Convert.ToDouble(nudpanelcashCaO.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfcontent = Math.Round(Convert.ToSingle(nudpanelfashcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfCaO = Convert.ToDouble(nudpanelfashCaO.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcontent = Math.Round(Convert.ToSingle(nudpanelslagcontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumecontent = Math.Round(Convert.ToSingle(nudpanelsilicacontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsultrafinecontent = Math.Round(Convert.ToSingle(nudpaneluffacontent.Value) * weightfactor, 4)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschklowrangeChecked = trueorfalse(cbopanellrwr.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkmidrangeChecked = trueorfalse(cbopanelmidrange.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkhighrangeChecked = trueorfalse(cbopanelhrwr.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkpchighrangeChecked = trueorfalse(cbopanelpchrwr.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkretarderChecked = trueorfalse(cbopanelretarder.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkacceleratorChecked = trueorfalse(cbopanelaccelerator.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschkdcichecked = trueorfalse(cbopaneldci.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionschksrachecked = trueorfalse(cbopanelsra.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscchecked = trueorfalse(cbopanelcash.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfchecked = trueorfalse(cbopanelfash.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagchecked = trueorfalse(cbopanelslag.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagalkalicontent = Convert.ToDouble(nudpanelslagalkali.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcalciumoxidecontent = Convert.ToDouble(nudpanelslagmgo.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagaluminacontent = Convert.ToDouble(nudpanelslagalumina.Value)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumechecked = trueorfalse(cbopanelsilica.Text)
            formtoc.frmGeneral.deffrmprecastpanelmixproportionsuffachecked = trueorfalse(cbopaneluffa.Text)
        Catch ex As Exception
            MsgBox("you entered a bad mixture proportion value. Please check.")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Copies ten composition and fineness values for each of five cement types into the material
    ''' input defaults, fifty in all. Values are converted to Double without unit scaling or
    ''' rounding.
    ''' </summary>
    Sub setcementpropertiesdefaults()
        ' As in the mixture methods, a failing conversion stops at that line and leaves the
        ' earlier cement fields already updated.
        Try
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3sText = Convert.ToDouble(nudtypeIc3s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc2sText = Convert.ToDouble(nudtypeIc2s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3aText = Convert.ToDouble(nudtypeIc3a.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc4afText = Convert.ToDouble(nudtypeIc4af.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIfreecaoText = Convert.ToDouble(nudtypeIfreecao.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIso3Text = Convert.ToDouble(nudtypeIso3.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeImgoText = Convert.ToDouble(nudtypeImgo.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIblaineText = Convert.ToDouble(nudtypeIblaine.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeINa2OText = Convert.ToDouble(nudTypeINa2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIK2OText = Convert.ToDouble(nudTypeIK2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3sText = Convert.ToDouble(nudtypeIIc3s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc2sText = Convert.ToDouble(nudtypeIIc2s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3aText = Convert.ToDouble(nudtypeIIc3a.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc4afText = Convert.ToDouble(nudtypeIIc4af.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIfreecaoText = Convert.ToDouble(nudtypeIIfreecao.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIso3Text = Convert.ToDouble(nudtypeIIso3.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIImgoText = Convert.ToDouble(nudtypeIImgo.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIblaineText = Convert.ToDouble(nudtypeIIblaine.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIINa2OText = Convert.ToDouble(nudtypeIINa2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIK2OText = Convert.ToDouble(nudtypeIIK2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3sText = Convert.ToDouble(nudtypeI_IIc3s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc2sText = Convert.ToDouble(nudtypeI_IIc2s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3aText = Convert.ToDouble(nudtypeI_IIc3a.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc4afText = Convert.ToDouble(nudtypeI_IIc4af.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIfreecaoText = Convert.ToDouble(nudtypeI_IIfreecao.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIso3Text = Convert.ToDouble(nudtypeI_IIso3.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IImgoText = Convert.ToDouble(nudtypeI_IImgo.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText = Convert.ToDouble(nudtypeI_IIblaine.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IINa2OText = Convert.ToDouble(nudtypeI_IINa2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIK2OText = Convert.ToDouble(nudtypeI_IIK2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3sText = Convert.ToDouble(nudtypeIIIc3s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc2sText = Convert.ToDouble(nudtypeIIIc2s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3aText = Convert.ToDouble(nudtypeIIIc3a.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc4afText = Convert.ToDouble(nudtypeIIIc4af.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIfreecaoText = Convert.ToDouble(nudtypeIIIfreecao.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIso3Text = Convert.ToDouble(nudtypeIIIso3.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIImgoText = Convert.ToDouble(nudtypeIIImgo.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText = Convert.ToDouble(nudtypeIIIblaine.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIINa2OText = Convert.ToDouble(nudtypeIIINa2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIK2OText = Convert.ToDouble(nudtypeIIIK2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3sText = Convert.ToDouble(nudtypeVc3s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc2sText = Convert.ToDouble(nudtypeVc2s.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3aText = Convert.ToDouble(nudtypeVc3a.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc4afText = Convert.ToDouble(nudtypeVc4af.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVfreecaoText = Convert.ToDouble(nudtypeVfreecao.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVso3Text = Convert.ToDouble(nudtypeVso3.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVmgoText = Convert.ToDouble(nudtypeVmgo.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVblaineText = Convert.ToDouble(nudtypeVblaine.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVNa2OText = Convert.ToDouble(nudtypeVNa2O.Value)
            formtoc.frmGeneral.deffrmmaterialinputsnudtypeVK2OText = Convert.ToDouble(nudtypeVK2O.Value)
        Catch ex As Exception
            MsgBox("You entered a bad cement default value.  Please check.")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Stores the construction, bridge deck, precast and pavement defaults. Temperatures and the R
    ''' value are converted back from the displayed units according to defunittype.
    ''' </summary>
    Sub setconstructioninputs()
        Dim unitF As Single
        Dim unitC As Integer
        Dim cal As Integer
        ' With unit type 1 the values are stored as shown. Otherwise temperatures go through
        ' (value − 32) / 1.8 and the R value is divided by 6.
        If formtoc.frmGeneral.defunittype = 1 Then
            unitF = 1
            unitC = 0
            cal = 1
        Else
            unitF = 1.8
            unitC = 32
            cal = 6
        End If
        Try
            ' All three temperature-source flags are cleared before the Select. That way at most
            ' one ends up True, and unmatched text leaves all three False.
            formtoc.frmGeneral.deffrmconstructioninputsradmanualtemp = False
            formtoc.frmGeneral.deffrmconstructioninputsradconstituenttemp = False
            formtoc.frmGeneral.deffrmconstructioninputsradambienttemp = False
            Select Case cbofreshconcretetemperature.Text
                Case "User Defined"
                    formtoc.frmGeneral.deffrmconstructioninputsradmanualtemp = True
                Case "Constituent Materials"
                    formtoc.frmGeneral.deffrmconstructioninputsradconstituenttemp = True
                Case "Ambient Temperature"
                    formtoc.frmGeneral.deffrmconstructioninputsradambienttemp = True
            End Select
            ' The offset is subtracted before the division and the result is rounded to one
            ' decimal. With unit type 0, a displayed 73.4 gives (73.4 − 32) / 1.8 = 23.0; with
            ' unit type 1, 73.4 stays 73.4.
            formtoc.frmGeneral.deffrmconstructioninputsplacementtemp = Math.Round(Convert.ToSingle(nudplacementtemp.Value - unitC) / unitF, 1)
            formtoc.frmGeneral.deffrmconstructioninputscboformtypeText = cboformtype.Text
            formtoc.frmGeneral.deffrmconstructioninputscboformcolorText = cboformcolor.Text
            formtoc.frmGeneral.deffrmconstructioninputsextwatertemp = Math.Round(Convert.ToSingle(nudwatertemp.Value - unitC) / unitF, 1)
            formtoc.frmGeneral.deffrmconstructioninputsextsoiltemp = Math.Round(Convert.ToSingle(nudsoiltemp.Value - unitC) / unitF, 1)
            formtoc.frmGeneral.deffrmconstructioninputschkwhitecure = trueorfalse(cbowhitecure.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkwetblanket = trueorfalse(cbowetblanket.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkblackplastic = trueorfalse(cboblackplastic.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkwhiteplastic = trueorfalse(cbowhiteplastic.Text)
            formtoc.frmGeneral.deffrmconstructioninputscbosubbaseText = cbosubbase.Text
            formtoc.frmGeneral.deffrmconstructioninputscbocapbottomText = cbocapbottom.Text
            'bridge deck
            formtoc.frmGeneral.deffrmconstructioninputstxtdelay = Convert.ToDouble(nudtimebetween.Value)
            formtoc.frmGeneral.deffrmconstructioninputstxtblankettime = Convert.ToDouble(nudblankettime.Value)
            formtoc.frmGeneral.deffrmconstructioninputstxtremovalage = Convert.ToDouble(nudformremovalage.Value)
            formtoc.frmGeneral.deffrmconstructioninputstxtformthickness = Convert.ToDouble(nudprecastformthickness.Value)
            ' These two fields take the combo text itself, not a value passed through trueorfalse
            ' like the neighbouring flags.
            formtoc.frmGeneral.deffrmconstructioninputschkwhiteplasticwithtopblanket = cbowhiteplasticwithtopblanket.Text
            formtoc.frmGeneral.deffrmconstructioninputschkblackplasticwithtopblanket = cboblackplasticwithtopblanket.Text
            formtoc.frmGeneral.deffrmconstructioninputschkformlinerwidth = trueorfalse(cboformlinerwidth.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkformlinerdepth = trueorfalse(cboformlinerdepth.Text)
            ' Decimal division followed by rounding to two places. With unit type 0, a displayed
            ' 30 gives 30 / 6 = 5.00; with unit type 1 it stays 30.
            formtoc.frmGeneral.deffrmconstructioninputsnudrvalue = Math.Round(nudrvalue.Value / cal, 2)
            formtoc.frmGeneral.deffrmconstructioninputschkfootingsidesshaded = trueorfalse(cbofootingsidesshaded.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkblackbridgeplastic = trueorfalse(bridgeblackplastic.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkwhitebridgeplastic = trueorfalse(bridgewhiteplastic.Text)
            ' Convert.ToInt32 on a Decimal rounds to the nearest whole number with halves going to
            ' even, so 2.5 is stored as 2 and 3.5 as 4. It throws if the value falls outside the
            ' Int32 range.
            formtoc.frmGeneral.deffrmconstructioninputsnudbridgeblankettime = Convert.ToInt32(nudbridgeblankettime.Value)
            formtoc.frmGeneral.deffrmconstructioninputsnudblanketremovalage = Convert.ToInt32(nudblanketremovalage.Value)
            formtoc.frmGeneral.deffrmconstructioninputsnudconcremovalage = Convert.ToInt32(nudconcremovalage.Value)
            formtoc.frmGeneral.deffrmconstructioninputscboprecastsubbase = cboprecastsubbase.Text
            formtoc.frmGeneral.deffrmconstructioninputsnudprecastcuretime = System.Convert.ToInt32(nudprecastcuretime.Value)
            formtoc.frmGeneral.deffrmconstructioninputschkprecastblackplastic = trueorfalse(precastblackplastic.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkprecastwhiteplastic = trueorfalse(precastwhiteplastic.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkprecastblanket = trueorfalse(precastwetblanket.Text)
            formtoc.frmGeneral.deffrmconstructioninputschkcureonsides = trueorfalse(precastblanketonsides.Text)
            'pavement
            formtoc.frmGeneral.deffrmconstructioninputscbopavementcuretext = cbopavementcure.Text
            formtoc.frmGeneral.deffrmconstructioninputsnudapplicationrate = System.Convert.ToSingle(nudapplicationrate.Value)
            formtoc.frmGeneral.deffrmconstructioninputsnudtimedelay = System.Convert.ToInt32(nudtimedelay.Value)
            formtoc.frmGeneral.deffrmconstructioninputsnudcureremoval = System.Convert.ToInt32(nudcureremoval.Value)
            formtoc.frmGeneral.deffrmconstructioninputscbocuremethodcolortext = cbocuremethodcolor.Text
        Catch ex As Exception
            ' Shown once for any failure in the block. The message does not say which input caused
            ' it, and the fields set before the failure stay set.
            MsgBox("You have a problem with the construction inputs. Please check.")
        Finally
        End Try
    End Sub
End Class
