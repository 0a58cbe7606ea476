' Restores saved inputs onto the program's forms by reading comma-delimited values one at a time
' from file number 1 with Input and assigning each one straight into a control property or form
' field. Each subroutine reads a fixed sequence for one form, so file 1 must already be open and
' positioned at the start of that form's block. Any caller chaining several loaders must call them
' in the order the writer used. The ACI 211 loaders also call helper methods on their form partway
' through reading and after the sieve table is filled. The material loader sets NumericUpDown
' bounds around three of its reads according to frmGeneral.unittype.
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports Microsoft
Imports Microsoft.VisualBasic
Partial Public Class formtoc
    Inherits System.Windows.Forms.Form

    '---Start of code for loading files from versions 2.1.3 or later - do not modify
    Public Sub openmixtureproportioninputsversion2_1_3()
        ' Each Input call takes the next delimited value from file 1 and converts it to the
        ' target's type, so the sequence of reads here is the file layout itself: inserting,
        ' removing or reordering a line shifts every later value into the wrong target or fails on
        ' a type conversion.
        Input(1, frmmixtureproportioninputs.cboclassc.Checked)
        Input(1, frmmixtureproportioninputs.cboclassf.Checked)
        Input(1, frmmixtureproportioninputs.cboslag.Checked)
        Input(1, frmmixtureproportioninputs.cbosilicafume.Checked)
        Input(1, frmmixtureproportioninputs.chkultrafine.Checked)

        Input(1, frmmixtureproportioninputs.cementcontent)
        Input(1, frmmixtureproportioninputs.watercontent)
        Input(1, frmmixtureproportioninputs.coarseaggregatecontent)
        Input(1, frmmixtureproportioninputs.fineaggregatecontent)
        Input(1, frmmixtureproportioninputs.aircontent)
        Input(1, frmmixtureproportioninputs.classccontent)
        Input(1, frmmixtureproportioninputs.classcCaO)
        Input(1, frmmixtureproportioninputs.classfcontent)
        Input(1, frmmixtureproportioninputs.classfCaO)
        Input(1, frmmixtureproportioninputs.slagcontent)
        Input(1, frmmixtureproportioninputs.silicafumecontent)
        Input(1, frmmixtureproportioninputs.ultrafinecontent)

        Input(1, frmmixtureproportioninputs.chklowrange.Checked)
        Input(1, frmmixtureproportioninputs.chkmidrange.Checked)
        Input(1, frmmixtureproportioninputs.chkhighrange.Checked)
        Input(1, frmmixtureproportioninputs.chkpchrwr.Checked)
        Input(1, frmmixtureproportioninputs.chkretarder.Checked)
        Input(1, frmmixtureproportioninputs.chkaccelerator.Checked)
        Input(1, frmmixtureproportioninputs.chkdci.Checked)
        Input(1, frmmixtureproportioninputs.chksra.Checked)
        Input(1, frmmixtureproportioninputs.sackscement)
        Input(1, frmmixtureproportioninputs.waterpersack)
        Input(1, frmmixtureproportioninputs.watertocement)
        Input(1, frmmixtureproportioninputs.watertocementitious)

        ' waterreducertype is the last value of this block; the next read from file 1 belongs to
        ' whichever loader runs next.
        Input(1, frmmixtureproportioninputs.waterreducertype)
    End Sub
    ''' <summary>
    ''' Reads the same values, in the same order, as the mixture proportion loader above, but into
    ''' frmprecastpanelmixproportions; a change to one field list does not carry over to the other.
    ''' </summary>
    Public Sub openprecastpanelmixproportioninputsversion2_1_3()
        Input(1, frmprecastpanelmixproportions.cboclassc.Checked)
        Input(1, frmprecastpanelmixproportions.cboclassf.Checked)
        Input(1, frmprecastpanelmixproportions.cboslag.Checked)
        Input(1, frmprecastpanelmixproportions.cbosilicafume.Checked)
        Input(1, frmprecastpanelmixproportions.chkultrafine.Checked)

        Input(1, frmprecastpanelmixproportions.cementcontent)
        Input(1, frmprecastpanelmixproportions.watercontent)
        Input(1, frmprecastpanelmixproportions.coarseaggregatecontent)
        Input(1, frmprecastpanelmixproportions.fineaggregatecontent)
        Input(1, frmprecastpanelmixproportions.aircontent)
        Input(1, frmprecastpanelmixproportions.classccontent)
        Input(1, frmprecastpanelmixproportions.classcCaO)
        Input(1, frmprecastpanelmixproportions.classfcontent)
        Input(1, frmprecastpanelmixproportions.classfCaO)
        Input(1, frmprecastpanelmixproportions.slagcontent)
        Input(1, frmprecastpanelmixproportions.silicafumecontent)
        Input(1, frmprecastpanelmixproportions.ultrafinecontent)

        Input(1, frmprecastpanelmixproportions.chklowrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkmidrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkhighrange.Checked)
        Input(1, frmprecastpanelmixproportions.chkpchrwr.Checked)
        Input(1, frmprecastpanelmixproportions.chkretarder.Checked)
        Input(1, frmprecastpanelmixproportions.chkaccelerator.Checked)
        Input(1, frmprecastpanelmixproportions.chkdci.Checked)
        Input(1, frmprecastpanelmixproportions.chksra.Checked)
        Input(1, frmprecastpanelmixproportions.sackscement)
        Input(1, frmprecastpanelmixproportions.waterpersack)
        Input(1, frmprecastpanelmixproportions.watertocement)
        Input(1, frmprecastpanelmixproportions.watertocementitious)

        Input(1, frmprecastpanelmixproportions.waterreducertype)
    End Sub
    Public Sub openfrmaci211inputsversion2_1_3()
        Dim sieveselector As Integer
        Dim gradingselector As Integer
        Dim defaultgradation As Integer
        Input(1, frmaci211.nudspecifiedstrength.Value)
        ' The number of standard deviation tests is restored as combo box text, not as an index.
        Input(1, frmaci211.cbonumberstddevtests.Text)
        Input(1, frmaci211.nudair.Value)
        Input(1, frmaci211.nudslump.Value)
        Input(1, frmaci211.nudstandarddeviation.Value)
        ' The default gradation is read into a local and passed to assigndefaultgradation at once,
        ' before the remaining fields, so whatever that method sets on the form happens first and
        ' the values read after it land on top.
        Input(1, defaultgradation)
        frmaci211.assigndefaultgradation(defaultgradation)
        Input(1, frmaci211.radnegligible.Checked)
        Input(1, frmaci211.chkdeicing.Checked)
        Input(1, frmaci211.chkfreezingthawing.Checked)
        Input(1, frmaci211.chklowpermeability.Checked)
        Input(1, frmaci211.nudcfa.Value)
        Input(1, frmaci211.nudsgcfa.Value)
        Input(1, frmaci211.nudffa.Value)
        Input(1, frmaci211.nudsgffa.Value)
        Input(1, frmaci211.nudslag.Value)
        Input(1, frmaci211.nudsgslag.Value)
        Input(1, frmaci211.nudsilica.Value)
        Input(1, frmaci211.nudsgsilica.Value)
        Input(1, frmaci211.nuduffa.Value)
        Input(1, frmaci211.nudsguffa.Value)
        Input(1, frmaci211.nudsgcement.Value)
        Input(1, frmaci211.nudsgcoarse.Value)
        Input(1, frmaci211.nudfineness.Value)
        Input(1, frmaci211.nudsgfine.Value)
        Input(1, frmaci211.trkair.Value)
        Input(1, frmaci211.trkaggshape.Value)
        Input(1, frmaci211.trkgrading.Value)
        Input(1, frmaci211.trkmineral.Value)
        Input(1, frmaci211.trkother.Value)
        Input(1, frmaci211.chkfixwtocm.Checked)

        ' The sieve table holds 6 by 16 entries, read row by row: aggregatesieve(1,0) through
        ' (1,15), then (2,0), and so on to (6,15), 96 values in all, so the writer must emit them
        ' in the same nesting order.
        For sieveselector = 1 To 6
            For gradingselector = 0 To 15
                Input(1, frmaci211.aggregatesieve(sieveselector, gradingselector))
            Next
        Next
        ' Both reload calls come only after all 96 sieve entries are filled, so they work from the
        ' loaded table rather than a partly read one.
        frmaci211.reloadsievecoarsedata()
        frmaci211.reloadsievefinedata()
    End Sub
    ''' <summary>
    ''' Mirrors the ACI 211 loader above, including the mid-read gradation call and the 96-entry
    ''' sieve table, but targets frmprecastpanelaci211.
    ''' </summary>
    Public Sub openfrmprecastpanelaci211inputsversion2_1_3()
        Dim sieveselector As Integer
        Dim gradingselector As Integer
        Dim defaultgradation As Integer
        Input(1, frmprecastpanelaci211.nudspecifiedstrength.Value)
        Input(1, frmprecastpanelaci211.cbonumberstddevtests.Text)
        Input(1, frmprecastpanelaci211.nudair.Value)
        Input(1, frmprecastpanelaci211.nudslump.Value)
        Input(1, frmprecastpanelaci211.nudstandarddeviation.Value)
        Input(1, defaultgradation)
        frmprecastpanelaci211.assigndefaultgradation(defaultgradation)
        Input(1, frmprecastpanelaci211.radnegligible.Checked)
        Input(1, frmprecastpanelaci211.chkdeicing.Checked)
        Input(1, frmprecastpanelaci211.chkfreezingthawing.Checked)
        Input(1, frmprecastpanelaci211.chklowpermeability.Checked)
        Input(1, frmprecastpanelaci211.nudcfa.Value)
        Input(1, frmprecastpanelaci211.nudsgcfa.Value)
        Input(1, frmprecastpanelaci211.nudffa.Value)
        Input(1, frmprecastpanelaci211.nudsgffa.Value)
        Input(1, frmprecastpanelaci211.nudslag.Value)
        Input(1, frmprecastpanelaci211.nudsgslag.Value)
        Input(1, frmprecastpanelaci211.nudsilica.Value)
        Input(1, frmprecastpanelaci211.nudsgsilica.Value)
        Input(1, frmprecastpanelaci211.nuduffa.Value)
        Input(1, frmprecastpanelaci211.nudsguffa.Value)
        Input(1, frmprecastpanelaci211.nudsgcement.Value)
        Input(1, frmprecastpanelaci211.nudsgcoarse.Value)
        Input(1, frmprecastpanelaci211.nudfineness.Value)
        Input(1, frmprecastpanelaci211.nudsgfine.Value)
        Input(1, frmprecastpanelaci211.trkair.Value)
        Input(1, frmprecastpanelaci211.trkaggshape.Value)
        Input(1, frmprecastpanelaci211.trkgrading.Value)
        Input(1, frmprecastpanelaci211.trkmineral.Value)
        Input(1, frmprecastpanelaci211.trkother.Value)
        Input(1, frmprecastpanelaci211.chkfixwtocm.Checked)

        For sieveselector = 1 To 6
            For gradingselector = 0 To 15
                Input(1, frmprecastpanelaci211.aggregatesieve(sieveselector, gradingselector))
            Next
        Next
        frmprecastpanelaci211.reloadsievecoarsedata()
        frmprecastpanelaci211.reloadsievefinedata()
    End Sub
    Public Sub openmaterialpropertiesinputsversion2_1_3()
        Dim dMin As Double
        Dim dmax As Double
        Input(1, frmmaterialinputs.cbocementtype.Text)
        Input(1, frmmaterialinputs.nudCO2.Value)
        Input(1, frmmaterialinputs.cbomanualcement.Checked)
        Input(1, frmmaterialinputs.cbomanualhydration.Checked)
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
        ' Each of the five hydration parameters is copied into its temp field as soon as it is
        ' read, so those fields hold the file's values even if the form fields change later.
        tempactenergy = frmmaterialinputs.actenergy
        Input(1, frmmaterialinputs.tau)
        temptau = frmmaterialinputs.tau
        Input(1, frmmaterialinputs.beta)
        tempbeta = frmmaterialinputs.beta
        Input(1, frmmaterialinputs.alpha)
        tempalpha = frmmaterialinputs.alpha
        Input(1, frmmaterialinputs.hu)
        temphu = frmmaterialinputs.hu
        Input(1, frmmaterialinputs.cbocoarseaggtype.Text)
        Input(1, frmmaterialinputs.cbosecondcoarseagg.Text)
        Input(1, frmmaterialinputs.cbothirdcoarseagg.Text)
        Input(1, frmmaterialinputs.cbofineaggtype.Text)
        Input(1, frmmaterialinputs.cbosecondfineagg.Text)
        Input(1, frmmaterialinputs.cbonumcoarseagg.Text)
        Input(1, frmmaterialinputs.cbonumfineagg.Text)
        Input(1, frmmaterialinputs.nudfirstcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudsecondcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudthirdcoarsepercent.Value)
        Input(1, frmmaterialinputs.nudfirstfinepercent.Value)
        Input(1, frmmaterialinputs.nudsecondfinepercent.Value)
        Input(1, frmmaterialinputs.chkmanualCTE.Checked)
        dMin = 0.5781759824
        dmax = 0.0002388458966

        ' NumericUpDown rejects a Value outside Minimum..Maximum, so the bounds that could block a
        ' loaded value are widened before the three reads and the others are set afterwards. With
        ' unittype 1 the lower bounds come first: the Cp minimum is 400 x 0.0002388458966, about
        ' 0.0955, and the k minimum is 0.001 x 0.5781759824, about 0.000578.
        If (frmGeneral.unittype = 1) Then
            dMin = 0.5781759824
            dmax = 0.0002388458966

            frmmaterialinputs.nudCTE.Maximum = 15
            frmmaterialinputs.nudCTE.Minimum = 1

            frmmaterialinputs.nudaggregateCp.Minimum = 400 * dmax

            frmmaterialinputs.nudconcretek.Minimum = 0.001 * dMin

        Else
            dMin = 1.729577206
            dmax = 4186.8

            ' With unittype 0, the maximums are raised before reading. The CTE maximum of 15 per °F
            ' is 15 x 1.8 = 27 per °C.
            frmmaterialinputs.nudCTE.Maximum = 27
            ' The Cp and k maximums are likewise raised, to 1300 and 5, before their values are
            ' read.
            frmmaterialinputs.nudaggregateCp.Maximum = 1300

            frmmaterialinputs.nudconcretek.Maximum = 5

        End If
        ' These three values are read in the order CTE, k, Cp, which is the file order and differs
        ' from the order the bounds are set above.
        Input(1, frmmaterialinputs.nudCTE.Value)
        Input(1, frmmaterialinputs.nudconcretek.Value)
        Input(1, frmmaterialinputs.nudaggregateCp.Value)
        ' Bounds set here come after the reads, and NumericUpDown pulls a Value lying outside the
        ' new range onto it, so with unittype 0 a CTE read as 1.5 would end up as 1.8.
        If (frmGeneral.unittype = 0) Then

            frmmaterialinputs.nudCTE.Minimum = 1.8D

            frmmaterialinputs.nudaggregateCp.Minimum = 400

            frmmaterialinputs.nudconcretek.Minimum = 0.001D

        Else

            ' With unittype 1 the upper bounds are applied last: the Cp maximum is 1300 x
            ' 0.0002388458966, about 0.3105, and the k maximum is 5 x 0.5781759824, about 2.891.
            frmmaterialinputs.nudaggregateCp.Maximum = 1300 * dmax

            frmmaterialinputs.nudconcretek.Maximum = 5 * dMin

        End If
    End Sub
    '---End of code for loading files from versions 2.1.3 or later - do not modify

End Class
