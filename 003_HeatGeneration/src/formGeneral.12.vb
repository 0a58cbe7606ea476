' Loads saved default input values into the general form's "def" fields, with one method for each
' input group: member shape, construction, mix design, material temperatures, material properties,
' mechanical properties, environment and corrosion. Each method takes a StreamReader that is
' already open and positioned, reads one line per field in a fixed order, and converts the text
' with the Visual Basic conversion functions. The FileStream parameter is passed in but never
' read. When several methods share one reader, they must be called in the same order the blocks
' appear in the file, because each method stops just past its own last line. None of the methods
' check ranges; the conversions are the only check.
Imports System.IO
Imports System.Math
Imports GeneralMatrix
Imports IniMembershapes
Imports Microsoft.Win32

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form

#Region "Public subs"
    ''' <summary>
    ''' Reads the member-shape defaults block: the chosen options first, then the geometry for each
    ''' shape type. Values are matched to fields purely by line position, so a line added or dropped
    ''' in the file shifts every later field in this block and in any block read after it. A line
    ''' such as "abc" under CInt, CDbl or CBool throws InvalidCastException and leaves this method
    ''' part-way through its assignments.
    ''' </summary>
    Public Sub readdefaultvaluesmembershape(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        ' CInt parses the text as a number and rounds with banker's rounding, so "2.5" becomes 2
        ' and "3.5" becomes 4.
        formtoc.frmGeneral.defsurrounded = CInt(srinput.ReadLine())
        formtoc.frmGeneral.defChoice = CInt(srinput.ReadLine())
        formtoc.frmGeneral.defbridgedeckchoice = CInt(srinput.ReadLine())
        formtoc.frmGeneral.defprecastchoice = CInt(srinput.ReadLine())
        formtoc.frmGeneral.defpavementchoice = CInt(srinput.ReadLine())

        ' CBool accepts "True" or "False" in any case, or a numeric string where any nonzero value
        ' gives True. For example, "1" gives True and "0" gives False.
        formtoc.frmGeneral.deffrmrectangularcolumnchksubmergedChecked = CBool(srinput.ReadLine())
        ' CDbl parses with the current culture's decimal separator, so the same file can read
        ' differently on machines set to different regions.
        formtoc.frmGeneral.deffrmrectangularcolumnrectcolwidth = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmrectangularcolumnrectcoldepth = CDbl(srinput.ReadLine)

        formtoc.frmGeneral.deffrmrectangularfootingchksoilChecked = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmrectangularfootingchksubmergedChecked = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmrectangularfootingrectfootwidth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmrectangularfootingrectfootdepth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmrectangularfootingrectfootlength = CDbl(srinput.ReadLine())
        ' The dimension count is kept as the raw line with no conversion, so any text, including
        ' an empty line, is accepted here.
        formtoc.frmGeneral.deffrmrectangularfootingnumberdimensions = srinput.ReadLine()

        ' The partially submerged group keeps the same pattern: a soil flag, four numeric
        ' dimensions, then a raw dimension-count string.
        formtoc.frmGeneral.deffrmpartiallysubmergedchksoilChecked = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwidth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmpartiallysubmergedpartsubdepth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmpartiallysubmergedpartsubwaterdepth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmpartiallysubmergedpartsublength = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmpartiallysubmergedpartsubnumberdimensions = srinput.ReadLine()

        ' The T-shaped cap has four numeric dimensions and no flags, so exactly four lines are
        ' consumed here.
        formtoc.frmGeneral.deffrmTshapedcapTshapewidth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmTshapedcapTshapeheight = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmTshapedcapTshapeseatheight = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmTshapedcapTshapetopwidth = CDbl(srinput.ReadLine())

        formtoc.frmGeneral.deffrmrectangularcaprectcapwidth = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmrectangularcaprectcapdepth = CDbl(srinput.ReadLine())
        ' The dolphin flag comes after the two rectangular cap dimensions, so it must sit on the
        ' third line of this group.
        formtoc.frmGeneral.deffrmrectangularcapchkdolphin = CBool(srinput.ReadLine())

        ' The circular column block reads its two flags before the diameter, which is the reverse
        ' of the rectangular column, where one flag precedes two dimensions.
        formtoc.frmGeneral.deffrmcircularcolumnchksubmergedChecked = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmcircularcolumnchksoilchecked = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmcircularcolumncirccolumndiameter = CDbl(srinput.ReadLine())

    End Sub


    ''' <summary>
    ''' Reads the construction defaults block: form R-values, temperature source options, form and
    ''' curing choices, and times for each structure type. Combo-box selections are stored as raw
    ''' text lines, and numeric fields are narrowed to the type of their target: Double, Short,
    ''' Single or Integer.
    ''' </summary>
    Public Sub readdefaultconstructioninputs(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        formtoc.frmGeneral.deffrmconstructioninputsnudrvalue = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmconstructioninputsnudformrvalue = CDbl(srinput.ReadLine())

        ' These three flags come from one option group but are each read independently, and the
        ' method does not check how many of them are True.
        formtoc.frmGeneral.deffrmconstructioninputsradambienttemp = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsradconstituenttemp = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsradmanualtemp = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsplacementtemp = CDbl(srinput.ReadLine)
        ' Form type and form color are stored as text exactly as read, without checking them
        ' against any list of choices.
        formtoc.frmGeneral.deffrmconstructioninputscboformtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputscboformcolorText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputsextwatertemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsextsoiltemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkwhitecure = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkwetblanket = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkblackplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkwhiteplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputscbosubbaseText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputscbocapbottomText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputstxtdelay = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputstxtblankettime = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputstxtremovalage = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputstxtformthickness = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkwhiteplasticwithtopblanket = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkblackplasticwithtopblanket = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkformlinerwidth = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkformlinerdepth = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkfootingsidesshaded = CBool(srinput.ReadLine)
        ' CShort throws OverflowException for a value outside -32768 to 32767, on top of the usual
        ' InvalidCastException for non-numeric text.
        formtoc.frmGeneral.deffrmconstructioninputsnudsealslagage = CShort(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputscbopavementcuretext = srinput.ReadLine()
        ' CSng keeps only single-precision accuracy, so a value such as 0.1 is stored with less
        ' precision than the Double fields nearby.
        formtoc.frmGeneral.deffrmconstructioninputsnudapplicationrate = CSng(srinput.ReadLine)
        ' The pavement time delay and cure removal values are rounded to whole numbers, unlike the
        ' Double delay and removal values read earlier in this method.
        formtoc.frmGeneral.deffrmconstructioninputsnudtimedelay = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsnudcureremoval = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputscbocuremethodcolortext = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputschkwhitebridgeplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkblackbridgeplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsnudbridgeblankettime = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsnudblanketremovalage = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsnudconcremovalage = CInt(srinput.ReadLine)
        ' The precast subbase selection is stored as raw text, and it is followed by three
        ' covering flags, a sides flag and an integer cure time.
        formtoc.frmGeneral.deffrmconstructioninputscboprecastsubbase = srinput.ReadLine()
        formtoc.frmGeneral.deffrmconstructioninputschkprecastwhiteplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkprecastblackplastic = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkprecastblanket = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputschkcureonsides = CBool(srinput.ReadLine)
        formtoc.frmGeneral.deffrmconstructioninputsnudprecastcuretime = CInt(srinput.ReadLine)


    End Sub


    ''' <summary>
    ''' Reads the mix-design defaults block: slump, air, strength, standard deviation settings, then
    ''' a percentage and specific gravity pair for each supplementary material. Most of the
    ''' proportion values are read as Single, while the first few are Double.
    ''' </summary>
    Public Sub readdefaultaci211inputs(ByVal fsinput As FileStream, ByVal srinput As StreamReader)


        formtoc.frmGeneral.deffrmaci211nudslump = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmaci211nudair = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmaci211nudspecifiedstrength = CDbl(srinput.ReadLine())
        ' The number of standard-deviation tests is kept as raw text and is not converted.
        formtoc.frmGeneral.deffrmaci211cbonumberstddevtests = srinput.ReadLine()
        formtoc.frmGeneral.deffrmaci211nudstddev = CDbl(srinput.ReadLine())
        ' These two option choices are stored as integers rather than as flags, so the file holds
        ' a number on each line instead of True or False.
        formtoc.frmGeneral.deffrmaci211rad57 = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211radoptimize = CInt(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211chkoptimize = CBool(srinput.ReadLine)
        ' Each supplementary material takes two consecutive lines, its percentage and then its
        ' specific gravity, for cash, fash, slag, silica and uffa in that order.
        formtoc.frmGeneral.deffrmaci211percentcash = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgcash = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211percentfash = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgfash = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211percentslag = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgslag = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211percentsilica = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgsilica = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211percentuffa = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sguffa = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgcement = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgcoarse = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211fineness = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211sgfine = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211aireffect = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211aggregateshape = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211combinedgrading = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211minerals = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211other = CSng(srinput.ReadLine)
        formtoc.frmGeneral.deffrmaci211chkwtocm = CBool(srinput.ReadLine)

    End Sub


    ''' <summary>
    ''' Reads the material temperature defaults block: four temperatures and the ice amount first,
    ''' then moisture and absorption percentages, coarse before fine in each pair. It consumes nine
    ''' lines in total, all converted with CDbl.
    ''' </summary>
    Public Sub readdefaultmaterialtemperatures(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        formtoc.frmGeneral.deffrmtempinputscementtemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputswatertemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputsiceamount = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputscoarsetemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputsfinetemp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputscoarsepercentmoist = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputsfinepercentmoist = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputscoarseabsorption = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmtempinputsfineabsorption = CDbl(srinput.ReadLine)

    End Sub


    ''' <summary>
    ''' Reads the material property defaults block. The first nine lines are combo-box texts, stored
    ''' exactly as read; these cover cement type, CO2, the aggregate type slots and the aggregate
    ''' counts. Next come five integer blend percentages, the manual CTE flag and three Double
    ''' properties. The CO2 value is kept as text even though its name suggests a numeric control.
    ''' </summary>
    Public Sub readdefaultmaterialproperties(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        formtoc.frmGeneral.deffrmmaterialinputscbocementtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputsnudCO2Text = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbofineaggtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbocoarseaggtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbosecondcoarseaggtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbothirdcoarseaggtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbosecondfineaggtypeText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbonumcoarseaggText = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmaterialinputscbonumfineaggText = srinput.ReadLine()
        ' These percentages are converted one by one, and the method does not check that the
        ' coarse or fine shares add up to any total.
        formtoc.frmGeneral.deffrmmaterialinputsnudfirstcoarsepercentValue = CInt(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudsecondcoarsepercentValue = CInt(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudthirdcoarsepercentValue = CInt(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudfirstfinepercentValue = CInt(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudsecondfinepercentValue = CInt(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputschkmanualCTEChecked = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudCTEValue = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudconcretek = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmaterialinputsnudaggregateCp = CDbl(srinput.ReadLine())

    End Sub


    ''' <summary>
    ''' Reads the mechanical property defaults block: the equivalent-age choice as text, four Double
    ''' parameters, four option flags, then the numeric model coefficients.
    ''' </summary>
    Public Sub readdefaultmechanicalproperties(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        formtoc.frmGeneral.deffrmmechanicalpropertiesequivalentage = srinput.ReadLine()
        formtoc.frmGeneral.deffrmmechanicalpropertiesQ = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesTr = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesa = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesb = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertieschkcalculatethermalstresses = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualLLM = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualEmod = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmechanicalpropertieschkmanualsplittingtensile = CBool(srinput.ReadLine())

        formtoc.frmGeneral.deffrmmechanicalpropertiesnudfult = CDbl(srinput.ReadLine())
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudtaus = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudbetas = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodcoeff = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudEmodexp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftcoeff = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudftexp = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat0 = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuddeltat1 = CDbl(srinput.ReadLine)
        ' The two a-parameter sets are read in the order min, max, ta, na, first for set 1 and
        ' then for set 2. Swapping the two sets in the file would assign each set's values to the
        ' other.
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1min = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda1max = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudta1 = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudna1 = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2min = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnuda2max = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudta2 = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudna2 = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmmechanicalpropertiesnudtempadjfactor = CDbl(srinput.ReadLine)

    End Sub


    ''' <summary>
    ''' Reads the environment defaults block, which holds a single line. Despite the field name
    ''' ending in "text", the line goes through CInt, so it must be numeric. For example, "365"
    ''' gives 365 and "12.5" rounds to 12.
    ''' </summary>
    Public Sub readdefaultenvironment(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        formtoc.frmGeneral.deffrmenvironmentcbotemppointsperyeartext = CInt(srinput.ReadLine())

    End Sub


    ''' <summary>
    ''' Reads the corrosion defaults block. The fields up to the barrier options are assigned on
    ''' this instance, and the rest through formtoc.frmGeneral, all from the same reader in
    ''' sequence. The block covers depth values for the top and bottom, steel types, chloride
    ''' thresholds, diffusion flags, barrier and inhibitor option groups, and service values.
    ''' </summary>
    Public Sub readdefaultcorrosioninputs(ByVal fsinput As FileStream, ByVal srinput As StreamReader)

        'the top
        deffrmcorrosioninputsnudtopD = CDbl(srinput.ReadLine)
        ' For both the top and the bottom, the D line comes before the m line.
        deffrmcorrosioninputsnudtopm = CDbl(srinput.ReadLine)
        'the bottom
        deffrmcorrosioninputsnudbottomD = CDbl(srinput.ReadLine)
        deffrmcorrosioninputsnudbottomm = CDbl(srinput.ReadLine)
        'the steel
        deffrmcorrosioninputstypetopmatsteel = srinput.ReadLine
        ' Steel types for the top and bottom mats are kept as raw text lines.
        deffrmcorrosioninputstypebottommatsteel = srinput.ReadLine
        'the manual Cl threshold checkboxes
        deffrmcorrosioninputschkmanualClthresshold = CBool(srinput.ReadLine)
        ' The two threshold values are read even when the manual flag on the line above is False,
        ' so the file must hold both lines in either case.
        deffrmcorrosioninputstopClthresshold = CDbl(srinput.ReadLine)
        deffrmcorrosioninputsbottomClthresshold = CDbl(srinput.ReadLine)
        'precast casted in place checkboxes
        deffrmcorrosioninputschkmanualprecastdiffusion = CBool(srinput.ReadLine)
        deffrmcorrosioninputschkmanualcastinplacediffusion = CBool(srinput.ReadLine)
        'the precast age
        deffrmcorrosioninputsnudprecastage = CInt(srinput.ReadLine)
        'the manual initial chloridw
        deffrmcorrosioninputschkmanualinitialCl = CBool(srinput.ReadLine)
        'the interval depth
        deffrmcorrosioninputsnudintervaldepth = CDbl(srinput.ReadLine)

        'the barrier radiobuttons
        deffrmcorrosioninputsradnobarrier = CBool(srinput.ReadLine())
        ' The barrier options take three lines, in the order no barrier, membrane, sealer. Each
        ' line is converted on its own, with no check across the three.
        deffrmcorrosioninputsradmembrane = CBool(srinput.ReadLine())
        deffrmcorrosioninputsradsealer = CBool(srinput.ReadLine())
        'othe corrosion inputs
        formtoc.frmGeneral.deffrmcorrosioninputsexposureclass = srinput.ReadLine
        ' Steel cover, warranty period, degradation values and the sealer reapplication interval
        ' are all read as Double.
        formtoc.frmGeneral.deffrmcorrosioninputssteelcover = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmcorrosioninputswarrantyperiod = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmcorrosioninputsmembranedegredation = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmcorrosioninputssealerdegredation = CDbl(srinput.ReadLine)
        formtoc.frmGeneral.deffrmcorrosioninputssealerreapplication = CDbl(srinput.ReadLine)
        'the corrosiom inhibitor radiobuttons
        formtoc.frmGeneral.deffrmcorrosioninputsradnocorosioninhibitor = CBool(srinput.ReadLine())
        ' The inhibitor options follow the same three-line pattern as the barrier group: none,
        ' CNI, then amines and esters.
        formtoc.frmGeneral.deffrmcorrosioninputsradCNI = CBool(srinput.ReadLine())
        formtoc.frmGeneral.deffrmcorrosioninputsradaminesandesters = CBool(srinput.ReadLine())

        ' The CNI dose is the last line consumed. It is rounded to an integer by CInt, so for
        ' example "15.5" becomes 16.
        formtoc.frmGeneral.deffrmcorrosioninputsnudCNIdose = CInt(srinput.ReadLine())


    End Sub
#End Region

End Class
