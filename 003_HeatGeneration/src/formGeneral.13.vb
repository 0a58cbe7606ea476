Imports System.IO

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each ReadLine takes exactly one line, so the file must list these values in this same order.
    ''' Adding, dropping or moving a field shifts every later value. At end of stream ReadLine
    ''' returns Nothing.
    ''' </summary>
    Sub readdefaultprecastpanelmixtureproportions(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        ' These targets sit on the form held by formtoc.frmGeneral, not on Me, so this method
        ' fills that shared instance whichever form it is called on.
        formtoc.frmGeneral.deffrmprecastpanelmixproportionscementcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionswatercontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionscoarseaggregatecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsfineaggregatecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsaircontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassccontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsultrafinecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscCaO = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfCaO = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclasscchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsclassfchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagalkalicontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagcalciumoxidecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsslagaluminacontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionssilicafumechecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionsuffachecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschklowrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschkmidrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschkhighrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschkretarderChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschkacceleratorChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschkdcichecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelmixproportionschksrachecked = srinput.ReadLine()
    End Sub
    ''' <summary>
    ''' This reads from the same reader as the mixture values above, one line per field and in this
    ''' order. Calling it at the wrong point in the stream puts mixture lines into these fields.
    ''' </summary>
    Sub readdefaultprecastpanelaci211inputs(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        formtoc.frmGeneral.deffrmprecastpanelaci211nudslump = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211nudair = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211nudspecifiedstrength = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211cbonumberstddevtests = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211nudstddev = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211rad57 = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211radoptimize = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211chkoptimize = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211percentcash = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcash = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211percentfash = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgfash = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211percentslag = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgslag = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211percentsilica = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgsilica = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211percentuffa = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sguffa = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcement = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgcoarse = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211fineness = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211sgfine = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211aireffect = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211aggregateshape = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211combinedgrading = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211minerals = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211other = srinput.ReadLine()
        formtoc.frmGeneral.deffrmprecastpanelaci211chkwtocm = srinput.ReadLine()
    End Sub
    ''' <summary>
    ''' This restores every default group in turn. Each reset is also public, so one group can be
    ''' reset on its own without touching the rest.
    ''' </summary>
    Public Sub resetdefaults()
        resetgeneraldefaults()
        resetshapedefaults()
        resetmixturedefaults()
        resetfrmaci211defaults()
        resettypeIcementdefaults()
        resettypeIIcementdefaults()
        resettypeIandIIcementdefaults()
        resettypeIIIcementdefualts()
        resettypeVcementdefaults()
        resetRietveldtypeIcementdefaults()
        resetRietveldtypeIIcementdefaults()
        resetRietveldtypeIandIIcementdefaults()
        resetRietveldtypeIIIcementdefualts()
        resetRietveldtypeVcementdefaults()
        resetchemicaladmixturesdefaults()
        resetmaterialdefaults()
        resetmechanicalpropertiesdefaults()
        resetconstructiondefaults()
        resetmaterialtempsdefaults()
        resetenvironmentdefaults()
        resetdeckdimensionsdefaults()
        resetpavementdimensionsdefaults()
        resetcorrosiondefaults()
        resetprecastpanelmixturedefaults()
        resetfrmprecastpanelaci211defaults()
    End Sub
    Public Sub resetgeneraldefaults()
        ' The defaults are in inch-pound units, matching the lb/yd³ and °F strings below.
        defunitlength = "ft"
        ' ChrW(179) is the superscript three, giving "lb/yd³".
        defunitweight = "lb/yd" + ChrW(179).ToString
        defunittype = 1
        ' ChrW(176) is the degree sign, giving "°F".
        defunitdegree = ChrW(176).ToString + "F"
        defunitH = 0.22
        defunitF = 112.0
        deffrmgeneralcbochlorideunits = "Percent of Concrete"
        deflocation = "IA, Des Moines"
        defduration = 7
        defreliability = "75%"
        deftime = "7 am"
        ' This takes the current date, so the calendar default changes from day to day.
        defmonthcalendar = Date.Today
        defnudlifecycletime = 75.0
    End Sub
    Public Sub resetshapedefaults()
        defsurrounded = 0
        defChoice = 1
        defbridgedeckchoice = 7
        defprecastchoice = 11
        defpavementchoice = 15
        deffrmrectangularcolumnchksubmergedChecked = False
        deffrmrectangularcolumnrectcolwidth = 3.0
        deffrmrectangularcolumnrectcoldepth = 3.0
        deffrmrectangularfootingchksoilChecked = False
        deffrmrectangularfootingchksubmergedChecked = False
        deffrmrectangularfootingrectfootwidth = 3.0
        deffrmrectangularfootingrectfootdepth = 3.0
        deffrmrectangularfootingrectfootlength = 3.0
        ' The dimension counts are kept as text ("2"), unlike the numeric sizes around them.
        deffrmrectangularfootingnumberdimensions = "2"
        deffrmpartiallysubmergedchksoilChecked = False
        deffrmpartiallysubmergedpartsubwidth = 3.0
        deffrmpartiallysubmergedpartsubdepth = 3.0
        deffrmpartiallysubmergedpartsubwaterdepth = 2.0
        deffrmpartiallysubmergedpartsublength = 3.0
        deffrmpartiallysubmergedpartsubnumberdimensions = "2"
        deffrmTshapedcapTshapewidth = 4.0
        deffrmTshapedcapTshapeheight = 4.0
        deffrmTshapedcapTshapeseatheight = 2.0
        deffrmTshapedcapTshapetopwidth = 2.0
        deffrmrectangularcaprectcapwidth = 3.0
        deffrmrectangularcaprectcapdepth = 3.0
        deffrmrectangularcapchkdolphin = False
        deffrmcircularcolumnchksubmergedChecked = False
        deffrmcircularcolumnchksoilchecked = False
        deffrmcircularcolumncirccolumndiameter = 3.0
    End Sub
    Public Sub resetdeckdimensionsdefaults()
        deffrmdeckdimensionsnuddeckthickness = 8.0
        deffrmdeckdimensionsnudtopcover = 2.0
        deffrmdeckdimensionsnudmatssteel = 2.0
        ' Bottom cover has separate cast-in-place and precast defaults, 5.5 and 5.75. With the
        ' precast panel box checked by default, the precast value is the one paired with the 4.0
        ' panel thickness.
        deffrmdeckdimensionscastinplacenudbottomcover = 5.5
        deffrmdeckdimensionsprecastnudbottomcover = 5.75
        deffrmdeckdimensionschkprecastpanel = True
        deffrmdeckdimensionsnudpanelthickness = 4.0
    End Sub
    Public Sub resetpavementdimensionsdefaults()
        deffrmpavementdimensionspavementthickness = 12.0
        deffrmpavementdimensionssubbase1thickness = 3.0
        deffrmpavementdimensionscbosubbase1type = "Asphalt Concrete"
        deffrmpavementdimensionschksubbase1 = True
        deffrmpavementdimensionscbosubbase2type = "Granular"
        deffrmpavementdimensionsnudsubbase2thickness = 12.0
        deffrmpavementdimensionscbosubbgrade = "Clay"
    End Sub
    Public Sub resetmixturedefaults()
        ' For these defaults water to cement is 220 / 564 ≈ 0.39. At 94 lb per US sack, 564 lb is
        ' 6 sacks.
        deffrmmixtureproportioninputscementcontent = 564.0
        deffrmmixtureproportioninputswatercontent = 220.0
        deffrmmixtureproportioninputscoarseaggregatecontent = 1800.0
        deffrmmixtureproportioninputsfineaggregatecontent = 1100.0
        deffrmmixtureproportioninputsaircontent = 5.0
        deffrmmixtureproportioninputsclassccontent = 0.0
        ' The CaO values are kept even though the fly ash contents are 0, so they are ready once a
        ' class is enabled.
        deffrmmixtureproportioninputsclasscCaO = 29.0
        deffrmmixtureproportioninputsclassfcontent = 0.0
        deffrmmixtureproportioninputsclassfCaO = 19.0
        deffrmmixtureproportioninputsslagcontent = 0.0
        deffrmmixtureproportioninputssilicafumecontent = 0.0
        deffrmmixtureproportioninputsultrafinecontent = 0.0
        deffrmmixtureproportioninputschklowrangeChecked = False
        deffrmmixtureproportioninputschkmidrangeChecked = False
        deffrmmixtureproportioninputschkhighrangeChecked = False
        deffrmmixtureproportioninputschkpchighrangeChecked = False
        deffrmmixtureproportioninputschkretarderChecked = False
        deffrmmixtureproportioninputschkacceleratorChecked = False
        deffrmmixtureproportioninputschkdcichecked = False
        deffrmmixtureproportioninputschksrachecked = False
        deffrmmixtureproportioninputsclasscchecked = False
        deffrmmixtureproportioninputsclassfchecked = False
        deffrmmixtureproportioninputsslagchecked = False
        deffrmmixtureproportioninputssilicafumechecked = False
        deffrmmixtureproportioninputsuffachecked = False
        ' These ratio fields start at 0 rather than at the values the contents above would give.
        deffrmmixtureproportioninputssackscement = 0.0
        deffrmmixtureproportioninputswaterpersack = 0.0
        deffrmmixtureproportioninputswatertocement = 0.0
        deffrmmixtureproportioninputswatertocementitious = 0.0
    End Sub
    Public Sub resetfrmaci211defaults()
        deffrmaci211nudspecifiedstrength = 3000.0
        deffrmaci211cbonumberstddevtests = "30 or more"
        deffrmaci211nudstddev = 500.0
        deffrmaci211nudair = 6.0
        deffrmaci211nudslump = 5.0
        ' The coarse aggregate choice is stored as the number 57, not as an index.
        deffrmaci211rad57 = 57
        deffrmaci211radoptimize = 1
        deffrmaci211chkoptimize = False
        deffrmaci211radnegligible = True
        deffrmaci211chklowpermeability = False
        deffrmaci211chkfreezingthawing = False
        deffrmaci211chkdeicing = False
        ' A zero percent for each supplementary material, with the checks off, gives a
        ' portland-cement-only default. The specific gravities are still set so a percentage can
        ' be entered without also supplying one.
        deffrmaci211percentcash = 0.0
        deffrmaci211sgcash = 2.7
        deffrmaci211percentfash = 0.0
        deffrmaci211sgfash = 2.4
        deffrmaci211percentslag = 0.0
        deffrmaci211sgslag = 2.87
        deffrmaci211percentsilica = 0.0
        deffrmaci211sgsilica = 2.2
        deffrmaci211percentuffa = 0.0
        deffrmaci211sguffa = 2.57
        deffrmaci211sgcement = 3.15
        deffrmaci211sgcoarse = 2.65
        deffrmaci211fineness = 2.6
        deffrmaci211sgfine = 2.65
        deffrmaci211aireffect = 0.0
        deffrmaci211aggregateshape = 0.0
        deffrmaci211combinedgrading = 0.0
        deffrmaci211minerals = 0.0
        deffrmaci211other = 0.0
        deffrmaci211chkwtocm = False
    End Sub
    Public Sub resettypeIcementdefaults()
        deffrmmaterialinputsnudtypeIc3sText = 58.3
        deffrmmaterialinputsnudtypeIc2sText = 14.7
        deffrmmaterialinputsnudtypeIc3aText = 11.0
        deffrmmaterialinputsnudtypeIc4afText = 6.1
        deffrmmaterialinputsnudtypeIfreecaoText = 0.8
        deffrmmaterialinputsnudtypeIso3Text = 3.0
        deffrmmaterialinputsnudtypeImgoText = 1.3
        deffrmmaterialinputsnudtypeIblaineText = 377.7
        deffrmmaterialinputsnudtypeINa2OText = 0.3
        deffrmmaterialinputsnudtypeIK2OText = 0.4
    End Sub
    Public Sub resettypeIIcementdefaults()
        deffrmmaterialinputsnudtypeIIc3sText = 63.5
        deffrmmaterialinputsnudtypeIIc2sText = 16.2
        deffrmmaterialinputsnudtypeIIc3aText = 7.3
        deffrmmaterialinputsnudtypeIIc4afText = 9.4
        deffrmmaterialinputsnudtypeIIfreecaoText = 0.7
        deffrmmaterialinputsnudtypeIIso3Text = 2.7
        deffrmmaterialinputsnudtypeIImgoText = 1.5
        deffrmmaterialinputsnudtypeIIblaineText = 354.3
        deffrmmaterialinputsnudtypeIINa2OText = 0.2
        deffrmmaterialinputsnudtypeIIK2OText = 0.5
    End Sub
    Public Sub resettypeIandIIcementdefaults()
        deffrmmaterialinputsnudtypeI_IIc3sText = 60.2
        deffrmmaterialinputsnudtypeI_IIc2sText = 13.0
        deffrmmaterialinputsnudtypeI_IIc3aText = 6.1
        deffrmmaterialinputsnudtypeI_IIc4afText = 10.9
        deffrmmaterialinputsnudtypeI_IIfreecaoText = 0.9
        deffrmmaterialinputsnudtypeI_IIso3Text = 2.7
        deffrmmaterialinputsnudtypeI_IImgoText = 1.7
        deffrmmaterialinputsnudtypeI_IIblaineText = 371.5
        deffrmmaterialinputsnudtypeI_IINa2OText = 0.1
        deffrmmaterialinputsnudtypeI_IIK2OText = 0.5
    End Sub
    Public Sub resettypeIIIcementdefualts()
        deffrmmaterialinputsnudtypeIIIc3sText = 59.5
        deffrmmaterialinputsnudtypeIIIc2sText = 13.2
        deffrmmaterialinputsnudtypeIIIc3aText = 8.9
        deffrmmaterialinputsnudtypeIIIc4afText = 9.8
        deffrmmaterialinputsnudtypeIIIfreecaoText = 0.8
        deffrmmaterialinputsnudtypeIIIso3Text = 3.9
        deffrmmaterialinputsnudtypeIIImgoText = 1.3
        ' Blaine fineness is highest for Type III (522.9, against about 354 to 410 for the other
        ' types).
        deffrmmaterialinputsnudtypeIIIblaineText = 522.9
        deffrmmaterialinputsnudtypeIIINa2OText = 0.2
        deffrmmaterialinputsnudtypeIIIK2OText = 0.6
    End Sub
    Public Sub resettypeVcementdefaults()
        deffrmmaterialinputsnudtypeVc3sText = 49.85
        deffrmmaterialinputsnudtypeVc2sText = 24.41
        deffrmmaterialinputsnudtypeVc3aText = 1.8
        deffrmmaterialinputsnudtypeVc4afText = 16.1
        deffrmmaterialinputsnudtypeVfreecaoText = 0.8
        deffrmmaterialinputsnudtypeVso3Text = 2.7
        deffrmmaterialinputsnudtypeVmgoText = 0.8
        deffrmmaterialinputsnudtypeVblaineText = 410.0
        deffrmmaterialinputsnudtypeVNa2OText = 0.27
        deffrmmaterialinputsnudtypeVK2OText = 0.23
    End Sub
    Public Sub resetRietveldtypeIcementdefaults()
        deffrmmaterialinputsnudtypeIaliteText = 61.2
        deffrmmaterialinputsnudtypeIbeliteText = 16.0
        deffrmmaterialinputsnudtypeIaluminateText = 13.1
        deffrmmaterialinputsnudtypeIferriteText = 3.5
        deffrmmaterialinputsnudtypeIgypsumText = 1.4
        deffrmmaterialinputsnudtypeIbassaniteText = 1.5
        deffrmmaterialinputsnudtypeIanhydriteText = 0.6
        deffrmmaterialinputsnudtypeIpericlaseText = 0.0
        deffrmmaterialinputsnudtypeIarcaniteText = 1.5
        deffrmmaterialinputsnudtypeIcalciteText = 0.8
    End Sub
    Public Sub resetRietveldtypeIIcementdefaults()
        ' The Type II phases add to 98.6. Gypsum and periclase are 0.
        deffrmmaterialinputsnudtypeIIaliteText = 55.7
        deffrmmaterialinputsnudtypeIIbeliteText = 21.1
        deffrmmaterialinputsnudtypeIIaluminateText = 4.0
        deffrmmaterialinputsnudtypeIIferriteText = 10.7
        deffrmmaterialinputsnudtypeIIgypsumText = 0.0
        deffrmmaterialinputsnudtypeIIbassaniteText = 2.5
        deffrmmaterialinputsnudtypeIIanhydriteText = 0.7
        deffrmmaterialinputsnudtypeIIpericlaseText = 0.0
        deffrmmaterialinputsnudtypeIIarcaniteText = 0.7
        deffrmmaterialinputsnudtypeIIcalciteText = 3.2
    End Sub
    Public Sub resetRietveldtypeIandIIcementdefaults()
        ' The Type I/II phases add to 98.9. This is the only Rietveld set with nonzero periclase.
        deffrmmaterialinputsnudtypeI_IIaliteText = 55.7
        deffrmmaterialinputsnudtypeI_IIbeliteText = 18.0
        deffrmmaterialinputsnudtypeI_IIaluminateText = 5.0
        deffrmmaterialinputsnudtypeI_IIferriteText = 10.5
        deffrmmaterialinputsnudtypeI_IIgypsumText = 2.3
        deffrmmaterialinputsnudtypeI_IIbassaniteText = 0.9
        deffrmmaterialinputsnudtypeI_IIanhydriteText = 0.6
        deffrmmaterialinputsnudtypeI_IIpericlaseText = 1.1
        deffrmmaterialinputsnudtypeI_IIarcaniteText = 0.7
        deffrmmaterialinputsnudtypeI_IIcalciteText = 4.1
    End Sub
    Public Sub resetRietveldtypeIIIcementdefualts()
        ' The Type III phases add to 99.7.
        deffrmmaterialinputsnudtypeIIIaliteText = 64.6
        deffrmmaterialinputsnudtypeIIIbeliteText = 11.8
        deffrmmaterialinputsnudtypeIIIaluminateText = 12.4
        deffrmmaterialinputsnudtypeIIIferriteText = 4.0
        deffrmmaterialinputsnudtypeIIIgypsumText = 2.4
        deffrmmaterialinputsnudtypeIIIbassaniteText = 2.4
        deffrmmaterialinputsnudtypeIIIanhydriteText = 0.6
        deffrmmaterialinputsnudtypeIIIpericlaseText = 0.0
        deffrmmaterialinputsnudtypeIIIarcaniteText = 0.8
        deffrmmaterialinputsnudtypeIIIcalciteText = 0.7
    End Sub
    Public Sub resetRietveldtypeVcementdefaults()
        ' The Type V phases add to 100.0.
        deffrmmaterialinputsnudtypeValiteText = 49.0
        deffrmmaterialinputsnudtypeVbeliteText = 26.4
        deffrmmaterialinputsnudtypeValuminateText = 4.4
        deffrmmaterialinputsnudtypeVferriteText = 12.1
        deffrmmaterialinputsnudtypeVgypsumText = 2.3
        deffrmmaterialinputsnudtypeVbassaniteText = 2.0
        deffrmmaterialinputsnudtypeVanhydriteText = 0.4
        deffrmmaterialinputsnudtypeVpericlaseText = 0.0
        deffrmmaterialinputsnudtypeVarcaniteText = 0.9
        deffrmmaterialinputsnudtypeVcalciteText = 2.5
    End Sub

    Public Sub resetchemicaladmixturesdefaults()
        ' These dosages match the short decimals 0.0078, 0.0068, 0.0035 and 0.013 except in the
        ' last binary place. Writing the short form may give a slightly different double.
        deffrmmaterialinputshrwrdosage = 0.0078000000000000005
        deffrmmaterialinputspchrwrdosage = 0.0068000000000000005
        deffrmmaterialinputsmrwrdosage = 0.0032
        deffrmmaterialinputswrretdosage = 0.0034999999999999996
        deffrmmaterialinputslrwrdosage = 0.0029
        deffrmmaterialinputsairdosage = 0.0008
        deffrmmaterialinputsaccldosage = 0.013000000000000001
    End Sub
    Public Sub resetmaterialdefaults()
        ' This cement type text matches the Type I/II chemistry and Rietveld sets above.
        deffrmmaterialinputscbocementtypeText = "Type I/II"
        ' Only this field and the mechanical flags below are set through formtoc.frmGeneral. The
        ' other fields in these methods go to Me, so the two differ when the method runs on
        ' another instance.
        formtoc.frmGeneral.deffrmmaterialinputsnudCO2Text = 0.9
        deffrmmaterialinputslbalkali = 0.0
        deffrmmaterialinputscbofineaggtypeText = "Siliceous River Sand"
        deffrmmaterialinputscbocoarseaggtypeText = "Limestone"
        deffrmmaterialinputscbosecondcoarseaggtypeText = "Limestone"
        deffrmmaterialinputscbothirdcoarseaggtypeText = "Limestone"
        deffrmmaterialinputscbosecondfineaggtypeText = "Siliceous River Sand"
        deffrmmaterialinputscbonumcoarseaggText = "1"
        deffrmmaterialinputscbonumfineaggText = "1"
        ' With one coarse and one fine aggregate selected, the first of each takes 100 percent and
        ' the others 0, so each group totals 100.
        deffrmmaterialinputsnudfirstcoarsepercentValue = 100
        deffrmmaterialinputsnudsecondcoarsepercentValue = 0
        deffrmmaterialinputsnudthirdcoarsepercentValue = 0
        deffrmmaterialinputsnudfirstfinepercentValue = 100
        deffrmmaterialinputsnudsecondfinepercentValue = 0
        deffrmmaterialinputschkmanualCTEChecked = False
        ' CTE, conductivity and aggregate heat capacity are kept as strings, not numbers like the
        ' other material defaults.
        deffrmmaterialinputsnudCTEValue = "6.7"
        deffrmmaterialinputsnudconcretek = "3"
        deffrmmaterialinputsnudaggregateCp = "770"
    End Sub
    Public Sub resetmechanicalpropertiesdefaults()
        deffrmmechanicalpropertiesequivalentage = "Nurse-Saul"
        deffrmmechanicalpropertiesQ = 8811.0
        deffrmmechanicalpropertiesTr = 532.8
        ' The a and b coefficients default to 0.
        deffrmmechanicalpropertiesa = 0.0
        deffrmmechanicalpropertiesb = 0.0
        ' All manual-override boxes start unchecked. The coefficients that follow are still filled
        ' in, so turning an override on shows usable starting values.
        formtoc.frmGeneral.deffrmmechanicalpropertieschkcalculatethermalstresses = False
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualLLM = False
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualEmod = False
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualsplittingtensile = False
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudfult = 5886.0
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudtaus = 27.8
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudbetas = 0.721
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff = 33.0
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodexp = 0.5
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftcoeff = 1.7
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftexp = 0.666
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat0 = 0.001
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat1 = 0.1
        ' Each range keeps min below max: a1 runs 0.1 to 60 and a2 runs 5 to 30.
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1min = 0.1
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1max = 60.0
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudta1 = 0.3
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudna1 = 1.19
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2min = 5.0
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2max = 30.0
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudta2 = 3.83
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudna2 = 0.3
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudtempadjfactor = 2.5
    End Sub
End Class
