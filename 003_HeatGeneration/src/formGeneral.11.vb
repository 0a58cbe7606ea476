' Reads and writes default input values as plain text, one value per line, and only a line's
' position decides which field it belongs to. The writer sends the precast-panel defaults held on
' formtoc.frmGeneral to a StreamWriter the caller has opened. Each reader takes a fixed run of
' lines from a shared StreamReader and assigns them, in order, to default fields. No count, label
' or separator is checked, so sections must be read in the order they were written, with the
' reader at the first line of each section. Every read advances the shared reader, so calling a
' reader twice or skipping one moves each later value into the wrong field.
Imports System.IO

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes 28 lines, one per default, in the fixed order below, and a reader for this section
    ''' must take them back in exactly this order. Each value goes out in its string form and must
    ''' fit on one line, or an embedded line break would push every later field down by one when
    ''' read. The writer is neither flushed nor closed here, so the caller keeps ownership of sr.
    ''' </summary>
    Sub createdefaultfileprecastpanelaci211inputs(ByVal filename As String, ByVal sr As StreamWriter)
        ' The first eight lines are the section's base inputs, and the block after the existing
        ' comment follows them directly with no separator.
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211nudslump)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211nudair)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211nudspecifiedstrength)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211cbonumberstddevtests)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211nudstddev)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211rad57)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211radoptimize)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211chkoptimize)
        'changes
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211percentcash)
        ' From the line above on, each of five materials has a percent value directly followed by
        ' its sg partner, filling positions 9 to 18 of the section. Adding a material means adding
        ' both lines here and in the matching reader.
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgcash)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211percentfash)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgfash)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211percentslag)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgslag)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211percentsilica)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgsilica)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211percentuffa)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sguffa)
        ' Positions 19 to 28 are single values with no pairing, and sgcement is written after the
        ' five pairs, not among them.
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgcement)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgcoarse)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211fineness)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211sgfine)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211aireffect)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211aggregateshape)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211combinedgrading)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211minerals)
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211other)
        ' Last of the 28 lines, so anything the caller writes to sr after this belongs to the next
        ' section.
        sr.WriteLine(formtoc.frmGeneral.deffrmprecastpanelaci211chkwtocm)
    End Sub

    ''' <summary>
    ''' Takes 27 consecutive lines into the mixture-proportion defaults on formtoc.frmGeneral.
    ''' ReadLine yields Nothing once the stream is exhausted, so a short file passes Nothing to the
    ''' trailing assignments instead of stopping here.
    ''' </summary>
    Public Sub readdefaultmixtureproportions(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        ' The first ten lines are content amounts. Their order is the file order, and changing it
        ' here without changing how files are written would misassign every existing file.
        formtoc.frmGeneral.deffrmmixtureproportioninputscementcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputswatercontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputscoarseaggregatecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsfineaggregatecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsaircontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclassccontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclassfcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsslagcontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsultrafinecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclasscCaO = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclassfCaO = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclasscchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsclassfchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsslagchecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsslagalkalicontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsslagcalciumoxidecontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsslagaluminacontent = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputssilicafumechecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputsuffachecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschklowrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschkmidrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschkhighrangeChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschkretarderChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschkacceleratorChecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschkdcichecked = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmixtureproportioninputschksrachecked = srinput.ReadLine()
    End Sub
    Public Sub readdefaultcementproperties(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc2sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc3aText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIc4afText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIfreecaoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIso3Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeImgoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIblaineText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeINa2OText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIK2OText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc2sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc3aText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIc4afText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIfreecaoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIso3Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIImgoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIblaineText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIINa2OText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIK2OText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc2sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc3aText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIc4afText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIfreecaoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIso3Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IImgoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IINa2OText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIK2OText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc2sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc3aText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIc4afText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIfreecaoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIso3Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIImgoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIINa2OText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIK2OText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc2sText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc3aText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVc4afText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVfreecaoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVso3Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVmgoText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVblaineText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVNa2OText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVK2OText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIaliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIbeliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIaluminateText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIferriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIgypsumText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIbassaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIanhydriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIpericlaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIarcaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIcalciteText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIaliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIbeliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIaluminateText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIferriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIgypsumText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIbassaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIanhydriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIpericlaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIarcaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeI_IIcalciteText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIaliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIbeliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIaluminateText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIferriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIgypsumText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIbassaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIanhydriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIpericlaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIarcaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIcalciteText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIaliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIbeliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIaluminateText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIferriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIgypsumText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIbassaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIanhydriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIpericlaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIarcaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeIIIcalciteText = srinput.ReadLine()

        formtoc.frmGeneral.deffrmmaterialinputsnudtypeValiteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVbeliteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeValuminateText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVferriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVgypsumText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVbassaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVanhydriteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVpericlaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVarcaniteText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudtypeVcalciteText = srinput.ReadLine()
    End Sub
    ''' <summary>
    ''' Takes 12 lines into general defaults on formtoc.frmGeneral. Like the other readers it relies
    ''' only on position, so the six unit lines must come before the remaining six in the file.
    ''' </summary>
    Public Sub readdefaultvaluesgeneral(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        formtoc.frmGeneral.defunitlength = srinput.ReadLine()
        formtoc.frmGeneral.defunitweight = srinput.ReadLine()
        formtoc.frmGeneral.defunittype = srinput.ReadLine()
        formtoc.frmGeneral.defunitdegree = srinput.ReadLine()
        formtoc.frmGeneral.defunitH = srinput.ReadLine()
        formtoc.frmGeneral.defunitF = srinput.ReadLine()
        formtoc.frmGeneral.deffrmgeneralcbochlorideunits = srinput.ReadLine()
        formtoc.frmGeneral.deflocation = srinput.ReadLine()
        formtoc.frmGeneral.defduration = srinput.ReadLine()
        formtoc.frmGeneral.defreliability = srinput.ReadLine()
        formtoc.frmGeneral.deftime = srinput.ReadLine()
        formtoc.frmGeneral.defnudlifecycletime = srinput.ReadLine()
    End Sub
    ''' <summary>
    ''' Takes 7 lines. Unlike the readers above, the targets are not qualified with
    ''' formtoc.frmGeneral, so they resolve on the formGeneral instance the method is called on, or
    ''' as shared members, not through formtoc.frmGeneral.
    ''' </summary>
    Public Sub readdefaultvaluesdeckdimensions(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        deffrmdeckdimensionsnuddeckthickness = srinput.ReadLine()
        deffrmdeckdimensionsnudtopcover = srinput.ReadLine()
        deffrmdeckdimensionsnudmatssteel = srinput.ReadLine()
        deffrmdeckdimensionscastinplacenudbottomcover = srinput.ReadLine()
        deffrmdeckdimensionsprecastnudbottomcover = srinput.ReadLine()
        deffrmdeckdimensionschkprecastpanel = srinput.ReadLine()
        deffrmdeckdimensionsnudpanelthickness = srinput.ReadLine()
    End Sub
    Public Sub readdefaultvaluespavementdimensions(ByVal fsinput As FileStream, ByVal srinput As StreamReader)
        deffrmpavementdimensionspavementthickness = srinput.ReadLine()
        deffrmpavementdimensionssubbase1thickness = srinput.ReadLine()
        deffrmpavementdimensionscbosubbase1type = srinput.ReadLine()
        deffrmpavementdimensionschksubbase1 = srinput.ReadLine()
        deffrmpavementdimensionscbosubbase2type = srinput.ReadLine()
        deffrmpavementdimensionsnudsubbase2thickness = srinput.ReadLine()
        ' Seventh and last line of this section. The blank line after it does not read anything.
        deffrmpavementdimensionscbosubbgrade = srinput.ReadLine()

    End Sub

End Class
