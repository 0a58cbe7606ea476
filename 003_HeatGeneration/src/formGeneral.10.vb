' Writes the built-in default settings for each group of inputs to a StreamWriter that the caller
' has already opened, one value per line, in a fixed order. Every method here follows the same
' pattern: it takes a writer and writes the default fields for one group, such as cement
' chemistry, construction, mixture design, material temperatures, material and mechanical
' properties, environment, corrosion or precast panel mixture. No labels or separators are
' written, so a value can only be found by its line position, and the order of the WriteLine calls
' is in effect the file layout. None of the methods opens, flushes or closes the writer, so its
' lifetime and the file it targets stay with the caller.
Imports System.Math
Imports System.IO
Imports System.Data.OleDb
Imports BYOBServiceInputSets
Imports System.Drawing.Drawing2D
Imports System.Numerics

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

#Region "Create default Files"

    ''' <summary>
    ''' Writes 100 lines: ten oxide and fineness values for each of five cement types, then ten
    ''' mineral-phase values for the same five types. Since nothing marks where a value belongs,
    ''' inserting or removing a line anywhere moves every later value by one position.
    ''' </summary>
    Public Sub createdefaultfilecementproperties(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIc3sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIc2sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIc3aText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIc4afText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIfreecaoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIso3Text)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeImgoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIblaineText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeINa2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIK2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIc3sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIc2sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIc3aText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIc4afText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIfreecaoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIso3Text)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIImgoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIblaineText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIINa2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIK2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIc3sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIc2sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIc3aText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIc4afText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIfreecaoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIso3Text)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IImgoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIblaineText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IINa2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIK2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIc3sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIc2sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIc3aText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIc4afText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIfreecaoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIso3Text)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIImgoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIblaineText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIINa2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIK2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVc3sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVc2sText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVc3aText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVc4afText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVfreecaoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVso3Text)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVmgoText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVblaineText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVNa2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVK2OText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIaliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIbeliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIaluminateText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIferriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIgypsumText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIbassaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIanhydriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIpericlaseText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIarcaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIcalciteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIaliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIbeliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIaluminateText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIferriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIgypsumText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIbassaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIanhydriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIpericlaseText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIarcaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeI_IIcalciteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIaliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIbeliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIaluminateText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIferriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIgypsumText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIbassaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIanhydriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIpericlaseText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIarcaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIcalciteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIaliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIbeliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIaluminateText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIferriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIgypsumText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIbassaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIanhydriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIpericlaseText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIarcaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeIIIcalciteText)
        ' Type V phases fill the last ten lines, 91 to 100.
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeValiteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVbeliteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeValuminateText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVferriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVgypsumText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVbassaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVanhydriteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVpericlaseText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVarcaniteText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudtypeVcalciteText)

    End Sub

    ''' <summary>
    ''' Writes 42 lines of default construction settings in one flat sequence, mixing numeric
    ''' values, selections stored as text and checkbox states.
    ''' </summary>
    Public Sub createdefaultfileconstructioninputs(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudrvalue)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudformrvalue)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsradambienttemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsradconstituenttemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsradmanualtemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsplacementtemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputscboformtypeText)
        sr.WriteLine(frmGeneral.deffrmconstructioninputscboformcolorText)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsextwatertemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsextsoiltemp)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkwhitecure)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkwetblanket)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkblackplastic)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkwhiteplastic)
        sr.WriteLine(frmGeneral.deffrmconstructioninputscbosubbaseText)
        sr.WriteLine(frmGeneral.deffrmconstructioninputscbocapbottomText)
        sr.WriteLine(frmGeneral.deffrmconstructioninputstxtdelay)
        sr.WriteLine(frmGeneral.deffrmconstructioninputstxtblankettime)
        sr.WriteLine(frmGeneral.deffrmconstructioninputstxtremovalage)
        sr.WriteLine(frmGeneral.deffrmconstructioninputstxtformthickness)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkwhiteplasticwithtopblanket)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkblackplasticwithtopblanket)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkformlinerwidth)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkformlinerdepth)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkfootingsidesshaded)
        ' This is the only value in the method converted with CInt before writing, so it is stored
        ' as a whole number. CInt rounds halves to the even neighbour: 2.5 is written as 2 and 3.5
        ' as 4. A value outside the Integer range throws an OverflowException and leaves the
        ' earlier lines already written.
        sr.WriteLine(CInt(frmGeneral.deffrmconstructioninputsnudsealslagage))
        sr.WriteLine(frmGeneral.deffrmconstructioninputscbopavementcuretext)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudapplicationrate)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudtimedelay)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudcureremoval)
        sr.WriteLine(frmGeneral.deffrmconstructioninputscbocuremethodcolortext)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkwhitebridgeplastic)
        sr.WriteLine(frmGeneral.deffrmconstructioninputschkblackbridgeplastic)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudbridgeblankettime)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudblanketremovalage)
        sr.WriteLine(frmGeneral.deffrmconstructioninputsnudconcremovalage)
        ' The last six names are written without the frmGeneral qualifier, so ordinary name lookup
        ' from this class resolves them. They still occupy positions 37 to 42 of this group.
        sr.WriteLine(deffrmconstructioninputscboprecastsubbase)
        sr.WriteLine(deffrmconstructioninputschkprecastwhiteplastic)
        sr.WriteLine(deffrmconstructioninputschkprecastblackplastic)
        sr.WriteLine(deffrmconstructioninputschkprecastblanket)
        sr.WriteLine(deffrmconstructioninputschkcureonsides)
        sr.WriteLine(deffrmconstructioninputsnudprecastcuretime)


    End Sub

    ''' <summary>
    ''' Writes 28 lines of default mixture-design inputs.
    ''' </summary>
    Public Sub createdefaultfileaci211inputs(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmaci211nudslump)
        sr.WriteLine(frmGeneral.deffrmaci211nudair)
        sr.WriteLine(frmGeneral.deffrmaci211nudspecifiedstrength)
        sr.WriteLine(frmGeneral.deffrmaci211cbonumberstddevtests)
        sr.WriteLine(frmGeneral.deffrmaci211nudstddev)

        ' Positions 6 to 8 hold the two radio states and the optimize checkbox.
        sr.WriteLine(frmGeneral.deffrmaci211rad57)
        sr.WriteLine(frmGeneral.deffrmaci211radoptimize)
        sr.WriteLine(frmGeneral.deffrmaci211chkoptimize)

        ' From position 9, each of cash, fash, slag, silica and uffa writes its percent value and
        ' then its sg value, giving ten lines that end at position 18. Adding a material in this
        ' style adds two adjacent lines.
        sr.WriteLine(frmGeneral.deffrmaci211percentcash)
        sr.WriteLine(frmGeneral.deffrmaci211sgcash)

        sr.WriteLine(frmGeneral.deffrmaci211percentfash)
        sr.WriteLine(frmGeneral.deffrmaci211sgfash)

        sr.WriteLine(frmGeneral.deffrmaci211percentslag)
        sr.WriteLine(frmGeneral.deffrmaci211sgslag)

        sr.WriteLine(frmGeneral.deffrmaci211percentsilica)
        sr.WriteLine(frmGeneral.deffrmaci211sgsilica)

        sr.WriteLine(frmGeneral.deffrmaci211percentuffa)
        sr.WriteLine(frmGeneral.deffrmaci211sguffa)
        ' sgcement, sgcoarse, fineness and sgfine follow in that order at positions 19 to 22, so
        ' fineness sits between two sg values.
        sr.WriteLine(frmGeneral.deffrmaci211sgcement)
        sr.WriteLine(frmGeneral.deffrmaci211sgcoarse)
        sr.WriteLine(frmGeneral.deffrmaci211fineness)
        sr.WriteLine(frmGeneral.deffrmaci211sgfine)

        ' The remaining six fields end at position 28, with the chkwtocm flag last.
        sr.WriteLine(frmGeneral.deffrmaci211aireffect)
        sr.WriteLine(frmGeneral.deffrmaci211aggregateshape)
        sr.WriteLine(frmGeneral.deffrmaci211combinedgrading)
        sr.WriteLine(frmGeneral.deffrmaci211minerals)
        sr.WriteLine(frmGeneral.deffrmaci211other)
        sr.WriteLine(frmGeneral.deffrmaci211chkwtocm)


    End Sub


    ''' <summary>
    ''' Writes 9 lines: cement and water temperature, the ice amount, coarse and fine temperatures,
    ''' then the moisture percentages and the absorption values, each listed coarse before fine.
    ''' </summary>
    Public Sub createdefaultfilematerialtemperatures(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmtempinputscementtemp)
        sr.WriteLine(frmGeneral.deffrmtempinputswatertemp)
        sr.WriteLine(frmGeneral.deffrmtempinputsiceamount)
        sr.WriteLine(frmGeneral.deffrmtempinputscoarsetemp)
        sr.WriteLine(frmGeneral.deffrmtempinputsfinetemp)
        sr.WriteLine(frmGeneral.deffrmtempinputscoarsepercentmoist)
        sr.WriteLine(frmGeneral.deffrmtempinputsfinepercentmoist)
        sr.WriteLine(frmGeneral.deffrmtempinputscoarseabsorption)
        sr.WriteLine(frmGeneral.deffrmtempinputsfineabsorption)

    End Sub

    ''' <summary>
    ''' Writes 18 lines of default material selections and values.
    ''' </summary>
    Public Sub createdefaultfilematerialproperties(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbocementtypeText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudCO2Text)

        ' The aggregate type selections take positions 3 to 7. The second fine type is written
        ' after the third coarse type, not next to the first fine type.
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbofineaggtypeText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbocoarseaggtypeText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbosecondcoarseaggtypeText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbothirdcoarseaggtypeText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbosecondfineaggtypeText)

        ' Positions 8 to 14 hold the coarse and fine aggregate counts, then the split percentages
        ' for three coarse and two fine aggregates. All five percentages are written whatever the
        ' counts say, so the line count stays fixed at 18.
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbonumcoarseaggText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputscbonumfineaggText)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudfirstcoarsepercentValue)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudsecondcoarsepercentValue)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudthirdcoarsepercentValue)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudfirstfinepercentValue)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudsecondfinepercentValue)

        ' The manual-CTE flag is written just before its CTE value. The nudconcretek and
        ' nudaggregateCp values then close the group at positions 17 and 18.
        sr.WriteLine(frmGeneral.deffrmmaterialinputschkmanualCTEChecked)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudCTEValue)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudconcretek)
        sr.WriteLine(frmGeneral.deffrmmaterialinputsnudaggregateCp)

    End Sub

    ''' <summary>
    ''' Writes 27 lines of default mechanical-property settings.
    ''' </summary>
    Public Sub createdefaultfilemechanicalproperties(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesequivalentage)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesQ)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesTr)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesa)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesb)
        ' Four flags follow at positions 6 to 9. Numeric coefficients run from position 10 onward.
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertieschkcalculatethermalstresses)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertieschkmanualLLM)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertieschkmanualEmod)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertieschkmanualsplittingtensile)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudfult)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudtaus)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudbetas)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudEmodexp)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudftcoeff)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudftexp)
        ' The two deltat values sit at positions 17 and 18. Matching min, max, t and n sets for a1
        ' and then a2 fill positions 19 to 26, and the temperature adjustment factor is last at
        ' position 27.
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuddeltat0)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuddeltat1)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuda1min)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuda1max)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudta1)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudna1)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuda2min)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnuda2max)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudta2)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudna2)
        sr.WriteLine(frmGeneral.deffrmmechanicalpropertiesnudtempadjfactor)

    End Sub


    ''' <summary>
    ''' Writes a single line: the selected number of temperature points per year, as text.
    ''' </summary>
    Public Sub createdefaultfileenvironment(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmenvironmentcbotemppointsperyeartext)

    End Sub
    ''' <summary>
    ''' Writes 27 lines of default corrosion inputs. Some names carry the frmGeneral qualifier and
    ''' some do not, but each writes exactly one line in sequence.
    ''' </summary>
    Public Sub createdefaultfilecorrosioninputs(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(deffrmcorrosioninputsnudtopD)
        sr.WriteLine(deffrmcorrosioninputsnudtopm)
        sr.WriteLine(deffrmcorrosioninputsnudbottomD)
        sr.WriteLine(deffrmcorrosioninputsnudbottomm)
        sr.WriteLine(deffrmcorrosioninputstypetopmatsteel)
        sr.WriteLine(deffrmcorrosioninputstypebottommatsteel)
        ' The manual flag is written immediately before the top and bottom Clthresshold values, at
        ' positions 7 to 9.
        sr.WriteLine(deffrmcorrosioninputschkmanualClthresshold)
        sr.WriteLine(deffrmcorrosioninputstopClthresshold)
        sr.WriteLine(deffrmcorrosioninputsbottomClthresshold)
        sr.WriteLine(deffrmcorrosioninputschkmanualprecastdiffusion)
        sr.WriteLine(deffrmcorrosioninputschkmanualcastinplacediffusion)
        sr.WriteLine(deffrmcorrosioninputsnudprecastage)
        sr.WriteLine(deffrmcorrosioninputschkmanualinitialCl)
        sr.WriteLine(deffrmcorrosioninputsnudintervaldepth)
        ' Positions 15 to 17 hold the three radio states for nobarrier, membrane and sealer.
        sr.WriteLine(deffrmcorrosioninputsradnobarrier)
        sr.WriteLine(deffrmcorrosioninputsradmembrane)
        sr.WriteLine(deffrmcorrosioninputsradsealer)
        ' Exposure class, steel cover, warranty period and the degradation and reapplication
        ' values take positions 18 to 23.
        sr.WriteLine(frmGeneral.deffrmcorrosioninputsexposureclass)
        sr.WriteLine(deffrmcorrosioninputssteelcover)
        sr.WriteLine(deffrmcorrosioninputswarrantyperiod)
        sr.WriteLine(deffrmcorrosioninputsmembranedegredation)
        sr.WriteLine(deffrmcorrosioninputssealerdegredation)
        sr.WriteLine(deffrmcorrosioninputssealerreapplication)
        ' The last four lines are three radio states followed by the CNI dose at position 27.
        sr.WriteLine(frmGeneral.deffrmcorrosioninputsradnocorosioninhibitor)
        sr.WriteLine(frmGeneral.deffrmcorrosioninputsradCNI)
        sr.WriteLine(frmGeneral.deffrmcorrosioninputsradaminesandesters)
        sr.WriteLine(frmGeneral.deffrmcorrosioninputsnudCNIdose)
    End Sub

    ''' <summary>
    ''' Writes 27 lines of default precast panel mixture proportions.
    ''' </summary>
    Public Sub createdefaultfileprecastpanelmixtureproportions(ByVal filename As String, ByVal sr As StreamWriter)

        'write to file
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionscementcontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionswatercontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionscoarseaggregatecontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsfineaggregatecontent)

        ' Air content and the five supplementary contents come next. The two CaO values follow at
        ' positions 11 and 12.
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsaircontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclassccontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclassfcontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsslagcontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionssilicafumecontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsultrafinecontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclasscCaO)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclassfCaO)
        ' Flags and slag composition values are interleaved. The classc, classf and slag flags
        ' take positions 13 to 15, the three slag values 16 to 18, and the silica fume and uffa
        ' flags 19 and 20.
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclasscchecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsclassfchecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsslagchecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsslagalkalicontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsslagcalciumoxidecontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsslagaluminacontent)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionssilicafumechecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionsuffachecked)
        ' Seven admixture checkbox states close the group, ending at position 27.
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschklowrangeChecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschkmidrangeChecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschkhighrangeChecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschkretarderChecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschkacceleratorChecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschkdcichecked)
        sr.WriteLine(frmGeneral.deffrmprecastpanelmixproportionschksrachecked)

    End Sub

#End Region


End Class
