' Declares the state a Windows Forms form keeps in fields: the current and default unit settings,
' image streams, print choices, a long run of def-prefixed default inputs grouped by the input
' screen names they carry, and references to the form's own controls. No code runs here. Each
' value is a Public or Friend field that callers read and write directly on a formGeneral
' instance, so a reader sees a stored value only if it uses the same instance that was written to.
' No field has an initializer, so each starts at its language default: False, zero, Nothing for
' String, Stream and Object, and the empty structure for DateTime and Point. Controls declared
' WithEvents let Handles-clause handlers follow whichever control is assigned to the field.
Imports System.IO
Imports System.ComponentModel

Partial Public Class formGeneral
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts False and stays False until something assigns it, as with every Boolean in this
    ''' class.
    ''' </summary>
    Public filebeenopened As Boolean
    Public showprintbutton As Boolean

    ''' <summary>
    ''' Length, weight and degree labels are kept as free strings, so nothing here limits them to a
    ''' fixed set of spellings.
    ''' </summary>
    Public unitlength As String
    Public unitweight As String
    ''' <summary>
    ''' Holds the active unit system as a plain Integer. Only 0 and 1 have names, through
    ''' unittypeenum at the end of this file, but any Integer can be stored.
    ''' </summary>
    Public unittype As Integer
    ''' <summary>
    ''' Same Integer type as unittype, so a pending unit choice can be held apart from the active
    ''' one and copied over with a plain assignment.
    ''' </summary>
    Public newunittype As Integer
    Public unitdegree As String
    ''' <summary>
    ''' unitH and unitF are both Double and start at 0.0 until assigned.
    ''' </summary>
    Public unitH As Double
    Public unitF As Double

    Public rvalueunit As String
    ''' <summary>
    ''' Although its name reads like a flag, it is an Integer, so callers can keep a count or a
    ''' stage number rather than just true or false.
    ''' </summary>
    Public initialize As Integer
    Public programclose As Boolean

    ''' <summary>
    ''' Nothing until assigned, so string operations on it before then meet a null reference.
    ''' </summary>
    Public appstartuppath As String

    ''' <summary>
    ''' Each Stream field is Nothing until assigned and keeps a read position. A second full read
    ''' needs Position reset to 0, which works only on a seekable stream. Stream is IDisposable, so
    ''' a reader that disposes a shared field leaves it unusable for every later reader. If one is
    ''' passed to Image.FromStream, that stream must stay open for as long as the image is in use.
    ''' </summary>
    Public texasmap As Stream
    Public circularcolumn As Stream
    Public rectangularcolumn As Stream
    Public tbentcap As Stream
    Public rectangularbentcap As Stream
    Public partiallysubmergedfooting As Stream
    Public rectangularfooting As Stream
    Public printheader As Stream


    ''' <summary>
    ''' Six deck stream fields are grouped in three pairs: a drawing and a dimensions stream for
    ''' each deck type name. The same Nothing-until-set and read-position rules apply as for the
    ''' streams above.
    ''' </summary>
    Public deckprecastpaneldrawing As Stream
    Public deckwoodformsdrawing As Stream
    Public deckgalzanizedpandrawing As Stream
    Public deckprecastpaneldimensions As Stream
    Public deckwoodformsdimensions As Stream
    Public deckgalzanizedpandimensions As Stream
    Public deckuserdefined As Stream
    Public boxbeam As Stream
    Public ubeam As Stream
    Public typeIV As Stream

    ''' <summary>
    ''' Six independent print flags. Nothing in this class keeps them consistent, so any mix of True
    ''' and False is possible.
    ''' </summary>
    Public printtemp As Boolean
    Public printmaturity As Boolean
    Public printcompstrength As Boolean
    Public printcrackingrisk As Boolean
    Public printcorrosion As Boolean
    Public printthermocouple As Boolean
    ''' <summary>
    ''' Plain Boolean, so it records only what the last assignment set. It does not clear itself
    ''' when inputs change.
    ''' </summary>
    Public crackingriskcalculated As Boolean


    ''' <summary>
    ''' Nothing until assigned. Checking it with String.IsNullOrEmpty covers both the unset case and
    ''' an empty path.
    ''' </summary>
    Public filename As String

    Public playrolltidesong As Boolean
    ''' <summary>
    ''' changeunits and changecorrosioninputsnow are one-shot Booleans that start False, like the
    ''' other flags.
    ''' </summary>
    Public changeunits As Boolean
    Public changecorrosioninputsnow As Boolean

    ''' <summary>
    ''' Free string with no fixed set of allowed values enforced here.
    ''' </summary>
    Public specificationtouse As String

    ''' <summary>
    ''' These six def fields repeat the types of unitlength, unitweight, unittype, unitdegree, unitH
    ''' and unitF in that order, so a reset to defaults copies field for field with no conversion.
    ''' newunittype has no default counterpart.
    ''' </summary>
    Public defunitlength As String
    Public defunitweight As String
    Public defunittype As Integer
    Public defunitdegree As String
    Public defunitH As Double
    Public defunitF As Double

    ''' <summary>
    ''' A String, so a unit choice from a ComboBox can be stored as its displayed text.
    ''' </summary>
    Public deffrmgeneralcbochlorideunits As String

    Public deflocation As String
    ''' <summary>
    ''' Integer, so a Decimal from a NumericUpDown needs an explicit conversion such as CInt before
    ''' it can be stored here. Rounding then follows the conversion used.
    ''' </summary>
    Public defduration As Integer
    Public defreliability As String
    Public deftime As String
    ''' <summary>
    ''' DateTime is a value type, so this is never Nothing. Before it is set it holds
    ''' DateTime.MinValue, and a MonthCalendar rejects that value because it falls below the
    ''' control's MinDate.
    ''' </summary>
    Public defmonthcalendar As DateTime
    Public defnudlifecycletime As Double
    ''' <summary>
    ''' These five fields are stored as Integers, which fits selected indexes or radio-button
    ''' positions. A value of 0 cannot be told apart from "never set".
    ''' </summary>
    Public defsurrounded As Integer
    Public defChoice As Integer
    Public defbridgedeckchoice As Integer
    Public defprecastchoice As Integer
    Public defpavementchoice As Integer

    ''' <summary>
    ''' The rectangular column defaults pair a submerged flag with width and depth as Doubles.
    ''' </summary>
    Public deffrmrectangularcolumnchksubmergedChecked As Boolean
    Public deffrmrectangularcolumnrectcolwidth As Double
    Public deffrmrectangularcolumnrectcoldepth As Double

    Public deffrmrectangularfootingchksoilChecked As Boolean
    Public deffrmrectangularfootingchksubmergedChecked As Boolean
    Public deffrmrectangularfootingrectfootwidth As Double
    Public deffrmrectangularfootingrectfootdepth As Double
    Public deffrmrectangularfootingrectfootlength As Double
    ''' <summary>
    ''' Unlike the Double dimensions beside it, this field is a String, so it holds text rather than
    ''' a number and has to be parsed before any arithmetic.
    ''' </summary>
    Public deffrmrectangularfootingnumberdimensions As String


    ''' <summary>
    ''' The partially submerged defaults include a water depth next to width, depth and length. Like
    ''' the rectangular footing group, they end with a String dimension count.
    ''' </summary>
    Public deffrmpartiallysubmergedchksoilChecked As Boolean
    Public deffrmpartiallysubmergedpartsubwidth As Double
    Public deffrmpartiallysubmergedpartsubdepth As Double
    Public deffrmpartiallysubmergedpartsubwaterdepth As Double
    Public deffrmpartiallysubmergedpartsublength As Double
    Public deffrmpartiallysubmergedpartsubnumberdimensions As String

    ''' <summary>
    ''' The four T-shaped cap sizes are all Doubles that start at 0.0.
    ''' </summary>
    Public deffrmTshapedcapTshapewidth As Double
    Public deffrmTshapedcapTshapeheight As Double
    Public deffrmTshapedcapTshapeseatheight As Double
    Public deffrmTshapedcapTshapetopwidth As Double

    Public deffrmrectangularcaprectcapwidth As Double
    Public deffrmrectangularcaprectcapdepth As Double
    ''' <summary>
    ''' Boolean kept with the rectangular cap sizes. It is independent of them, so setting it does
    ''' not change width or depth.
    ''' </summary>
    Public deffrmrectangularcapchkdolphin As Boolean

    Public deffrmcircularcolumnchksubmergedChecked As Boolean
    Public deffrmcircularcolumnchksoilchecked As Boolean
    ''' <summary>
    ''' A single diameter replaces width and depth for the circular shape.
    ''' </summary>
    Public deffrmcircularcolumncirccolumndiameter As Double

    Public deffrmpavementdimensionspavementthickness As Double
    Public deffrmpavementdimensionssubbase1thickness As Double
    ''' <summary>
    ''' The subbase and subgrade types are Strings, while their thicknesses are Doubles, so the two
    ''' kinds of field are restored differently.
    ''' </summary>
    Public deffrmpavementdimensionscbosubbase1type As String
    Public deffrmpavementdimensionschksubbase1 As Boolean
    Public deffrmpavementdimensionscbosubbase2type As String
    Public deffrmpavementdimensionsnudsubbase2thickness As Double
    Public deffrmpavementdimensionscbosubbgrade As String

    Public deffrmdeckdimensionsnuddeckthickness As Double
    Public deffrmdeckdimensionsnudtopcover As Double
    Public deffrmdeckdimensionsnudmatssteel As Double
    Public deffrmdeckdimensionscastinplacenudbottomcover As Double
    Public deffrmdeckdimensionsprecastnudbottomcover As Double
    Public deffrmdeckdimensionschkprecastpanel As Boolean
    Public deffrmdeckdimensionsnudpanelthickness As Double


    ''' <summary>
    ''' The twelve mixture contents are Doubles. The two CaO fields sit beside their class C and
    ''' class F contents and have no link to them in code.
    ''' </summary>
    Public deffrmmixtureproportioninputscementcontent As Double
    Public deffrmmixtureproportioninputswatercontent As Double
    Public deffrmmixtureproportioninputscoarseaggregatecontent As Double
    Public deffrmmixtureproportioninputsfineaggregatecontent As Double
    Public deffrmmixtureproportioninputsaircontent As Double
    Public deffrmmixtureproportioninputsclassccontent As Double
    Public deffrmmixtureproportioninputsclasscCaO As Double
    Public deffrmmixtureproportioninputsclassfcontent As Double
    Public deffrmmixtureproportioninputsclassfCaO As Double
    Public deffrmmixtureproportioninputsslagcontent As Double
    Public deffrmmixtureproportioninputssilicafumecontent As Double
    Public deffrmmixtureproportioninputsultrafinecontent As Double

    ''' <summary>
    ''' Sixteen admixture and mineral flags, with three slag composition Doubles among them. Each
    ''' flag is independent, so nothing here stops the low-, mid- and high-range flags from all
    ''' being True.
    ''' </summary>
    Public deffrmmixtureproportioninputschklowrangeChecked As Boolean
    Public deffrmmixtureproportioninputschkmidrangeChecked As Boolean
    Public deffrmmixtureproportioninputschkhighrangeChecked As Boolean
    Public deffrmmixtureproportioninputschkpchighrangeChecked As Boolean
    Public deffrmmixtureproportioninputschkretarderChecked As Boolean
    Public deffrmmixtureproportioninputschkacceleratorChecked As Boolean
    Public deffrmmixtureproportioninputschkdcichecked As Boolean
    Public deffrmmixtureproportioninputschksrachecked As Boolean
    Public deffrmmixtureproportioninputsclasscchecked As Boolean
    Public deffrmmixtureproportioninputsclassfchecked As Boolean
    Public deffrmmixtureproportioninputsslagchecked As Boolean
    Public deffrmmixtureproportioninputsslagalkalicontent As Double
    Public deffrmmixtureproportioninputsslagcalciumoxidecontent As Double
    Public deffrmmixtureproportioninputsslagaluminacontent As Double
    Public deffrmmixtureproportioninputssilicafumechecked As Boolean
    Public deffrmmixtureproportioninputsuffachecked As Boolean

    ''' <summary>
    ''' These four ratio and sack figures are stored alongside the contents above, not derived from
    ''' them here, so changing a content does not update them.
    ''' </summary>
    Public deffrmmixtureproportioninputssackscement As Double
    Public deffrmmixtureproportioninputswaterpersack As Double
    Public deffrmmixtureproportioninputswatertocement As Double
    Public deffrmmixtureproportioninputswatertocementitious As Double

    ''' <summary>
    ''' These are the defaults for the ACI 211 proportioning screen: specified strength, standard
    ''' deviation, air and slump as Doubles.
    ''' </summary>
    Public deffrmaci211nudspecifiedstrength As Double
    Public deffrmaci211nudstddev As Double
    Public deffrmaci211nudair As Double
    Public deffrmaci211nudslump As Double

    ''' <summary>
    ''' rad57 and radoptimize are Integers, while radnegligible below is a Boolean, so radio-button
    ''' state is kept in two different ways within this group.
    ''' </summary>
    Public deffrmaci211rad57 As Integer
    Public deffrmaci211radoptimize As Integer

    Public deffrmaci211chkoptimize As Boolean
    ''' <summary>
    ''' A String, so a ComboBox selection can be stored as its text and needs parsing before any
    ''' numeric use.
    ''' </summary>
    Public deffrmaci211cbonumberstddevtests As String
    Public deffrmaci211radnegligible As Boolean
    Public deffrmaci211chklowpermeability As Boolean
    Public deffrmaci211chkfreezingthawing As Boolean
    Public deffrmaci211chkdeicing As Boolean

    ''' <summary>
    ''' These ACI 211 percent and specific-gravity fields are Single, which holds about seven
    ''' significant digits. Assigning one to a Double widens it without loss. Storing a Double here
    ''' narrows it and needs CSng under Option Strict.
    ''' </summary>
    Public deffrmaci211percentcash As Single
    Public deffrmaci211sgcash As Single
    Public deffrmaci211percentfash As Single
    Public deffrmaci211sgfash As Single
    Public deffrmaci211percentslag As Single
    Public deffrmaci211sgslag As Single
    Public deffrmaci211percentsilica As Single
    Public deffrmaci211sgsilica As Single
    Public deffrmaci211percentuffa As Single
    Public deffrmaci211sguffa As Single
    Public deffrmaci211sgcement As Single
    Public deffrmaci211sgcoarse As Single
    Public deffrmaci211fineness As Single
    Public deffrmaci211sgfine As Single

    ''' <summary>
    ''' These five adjustment factors are also Single, so the widening and narrowing rules above
    ''' apply to them.
    ''' </summary>
    Public deffrmaci211aireffect As Single
    Public deffrmaci211aggregateshape As Single
    Public deffrmaci211combinedgrading As Single
    Public deffrmaci211minerals As Single
    Public deffrmaci211other As Single
    Public deffrmaci211chkwtocm As Boolean
    Public deffrmmaterialinputsnudtypeIc3sText As Double
    Public deffrmmaterialinputsnudtypeIc2sText As Double
    Public deffrmmaterialinputsnudtypeIc3aText As Double
    Public deffrmmaterialinputsnudtypeIc4afText As Double
    Public deffrmmaterialinputsnudtypeIfreecaoText As Double
    Public deffrmmaterialinputsnudtypeIso3Text As Double
    Public deffrmmaterialinputsnudtypeImgoText As Double
    Public deffrmmaterialinputsnudtypeIblaineText As Double
    Public deffrmmaterialinputsnudtypeINa2OText As Double
    Public deffrmmaterialinputsnudtypeIK2OText As Double
    ''' <summary>
    ''' The second block of the set of five repeats the same ten-field order.
    ''' </summary>
    Public deffrmmaterialinputsnudtypeIIc3sText As Double
    Public deffrmmaterialinputsnudtypeIIc2sText As Double
    Public deffrmmaterialinputsnudtypeIIc3aText As Double
    Public deffrmmaterialinputsnudtypeIIc4afText As Double
    Public deffrmmaterialinputsnudtypeIIfreecaoText As Double
    Public deffrmmaterialinputsnudtypeIIso3Text As Double
    Public deffrmmaterialinputsnudtypeIImgoText As Double
    Public deffrmmaterialinputsnudtypeIIblaineText As Double
    Public deffrmmaterialinputsnudtypeIINa2OText As Double
    Public deffrmmaterialinputsnudtypeIIK2OText As Double
    ''' <summary>
    ''' The I_II block keeps the same ten-field order. The underscore is part of the field name.
    ''' </summary>
    Public deffrmmaterialinputsnudtypeI_IIc3sText As Double
    Public deffrmmaterialinputsnudtypeI_IIc2sText As Double
    Public deffrmmaterialinputsnudtypeI_IIc3aText As Double
    Public deffrmmaterialinputsnudtypeI_IIc4afText As Double
    Public deffrmmaterialinputsnudtypeI_IIfreecaoText As Double
    Public deffrmmaterialinputsnudtypeI_IIso3Text As Double
    Public deffrmmaterialinputsnudtypeI_IImgoText As Double
    Public deffrmmaterialinputsnudtypeI_IIblaineText As Double
    Public deffrmmaterialinputsnudtypeI_IINa2OText As Double
    Public deffrmmaterialinputsnudtypeI_IIK2OText As Double
    ''' <summary>
    ''' The fourth block again keeps the ten-field order.
    ''' </summary>
    Public deffrmmaterialinputsnudtypeIIIc3sText As Double
    Public deffrmmaterialinputsnudtypeIIIc2sText As Double
    Public deffrmmaterialinputsnudtypeIIIc3aText As Double
    Public deffrmmaterialinputsnudtypeIIIc4afText As Double
    Public deffrmmaterialinputsnudtypeIIIfreecaoText As Double
    Public deffrmmaterialinputsnudtypeIIIso3Text As Double
    Public deffrmmaterialinputsnudtypeIIImgoText As Double
    Public deffrmmaterialinputsnudtypeIIIblaineText As Double
    Public deffrmmaterialinputsnudtypeIIINa2OText As Double
    Public deffrmmaterialinputsnudtypeIIIK2OText As Double
    Public deffrmmaterialinputsnudtypeVc3sText As Double
    Public deffrmmaterialinputsnudtypeVc2sText As Double
    Public deffrmmaterialinputsnudtypeVc3aText As Double
    Public deffrmmaterialinputsnudtypeVc4afText As Double
    Public deffrmmaterialinputsnudtypeVfreecaoText As Double
    Public deffrmmaterialinputsnudtypeVso3Text As Double
    Public deffrmmaterialinputsnudtypeVmgoText As Double
    Public deffrmmaterialinputsnudtypeVblaineText As Double
    Public deffrmmaterialinputsnudtypeVNa2OText As Double
    Public deffrmmaterialinputsnudtypeVK2OText As Double
    Public deffrmmaterialinputsnudtypeIaliteText As Double
    Public deffrmmaterialinputsnudtypeIbeliteText As Double
    Public deffrmmaterialinputsnudtypeIaluminateText As Double
    Public deffrmmaterialinputsnudtypeIferriteText As Double
    Public deffrmmaterialinputsnudtypeIgypsumText As Double
    Public deffrmmaterialinputsnudtypeIbassaniteText As Double
    Public deffrmmaterialinputsnudtypeIanhydriteText As Double
    Public deffrmmaterialinputsnudtypeIpericlaseText As Double
    Public deffrmmaterialinputsnudtypeIarcaniteText As Double
    Public deffrmmaterialinputsnudtypeIcalciteText As Double
    Public deffrmmaterialinputsnudtypeIIaliteText As Double
    Public deffrmmaterialinputsnudtypeIIbeliteText As Double
    Public deffrmmaterialinputsnudtypeIIaluminateText As Double
    Public deffrmmaterialinputsnudtypeIIferriteText As Double
    Public deffrmmaterialinputsnudtypeIIgypsumText As Double
    Public deffrmmaterialinputsnudtypeIIbassaniteText As Double
    Public deffrmmaterialinputsnudtypeIIanhydriteText As Double
    Public deffrmmaterialinputsnudtypeIIpericlaseText As Double
    Public deffrmmaterialinputsnudtypeIIarcaniteText As Double
    Public deffrmmaterialinputsnudtypeIIcalciteText As Double
    ''' <summary>
    ''' The I_II block of the second set keeps the alite-to-calcite order.
    ''' </summary>
    Public deffrmmaterialinputsnudtypeI_IIaliteText As Double
    Public deffrmmaterialinputsnudtypeI_IIbeliteText As Double
    Public deffrmmaterialinputsnudtypeI_IIaluminateText As Double
    Public deffrmmaterialinputsnudtypeI_IIferriteText As Double
    Public deffrmmaterialinputsnudtypeI_IIgypsumText As Double
    Public deffrmmaterialinputsnudtypeI_IIbassaniteText As Double
    Public deffrmmaterialinputsnudtypeI_IIanhydriteText As Double
    Public deffrmmaterialinputsnudtypeI_IIpericlaseText As Double
    Public deffrmmaterialinputsnudtypeI_IIarcaniteText As Double
    Public deffrmmaterialinputsnudtypeI_IIcalciteText As Double
    Public deffrmmaterialinputsnudtypeIIIaliteText As Double
    Public deffrmmaterialinputsnudtypeIIIbeliteText As Double
    Public deffrmmaterialinputsnudtypeIIIaluminateText As Double
    Public deffrmmaterialinputsnudtypeIIIferriteText As Double
    Public deffrmmaterialinputsnudtypeIIIgypsumText As Double
    Public deffrmmaterialinputsnudtypeIIIbassaniteText As Double
    Public deffrmmaterialinputsnudtypeIIIanhydriteText As Double
    Public deffrmmaterialinputsnudtypeIIIpericlaseText As Double
    Public deffrmmaterialinputsnudtypeIIIarcaniteText As Double
    Public deffrmmaterialinputsnudtypeIIIcalciteText As Double
    Public deffrmmaterialinputsnudtypeValiteText As Double
    Public deffrmmaterialinputsnudtypeVbeliteText As Double
    Public deffrmmaterialinputsnudtypeValuminateText As Double
    Public deffrmmaterialinputsnudtypeVferriteText As Double
    Public deffrmmaterialinputsnudtypeVgypsumText As Double
    Public deffrmmaterialinputsnudtypeVbassaniteText As Double
    Public deffrmmaterialinputsnudtypeVanhydriteText As Double
    Public deffrmmaterialinputsnudtypeVpericlaseText As Double
    Public deffrmmaterialinputsnudtypeVarcaniteText As Double
    Public deffrmmaterialinputsnudtypeVcalciteText As Double
    Public deffrmmaterialinputshrwrdosage As Double
    Public deffrmmaterialinputspchrwrdosage As Double
    Public deffrmmaterialinputsmrwrdosage As Double
    Public deffrmmaterialinputswrretdosage As Double
    Public deffrmmaterialinputslrwrdosage As Double
    Public deffrmmaterialinputsairdosage As Double
    Public deffrmmaterialinputsaccldosage As Double
    ''' <summary>
    ''' The type choices for cement and aggregates are kept as ComboBox text strings.
    ''' </summary>
    Public deffrmmaterialinputscbocementtypeText As String
    ''' <summary>
    ''' Unlike the Double oxide fields, this field is a String despite its nud prefix, so it must be
    ''' converted before any arithmetic.
    ''' </summary>
    Public deffrmmaterialinputsnudCO2Text As String
    Public deffrmmaterialinputslbalkali As Double
    Public deffrmmaterialinputscbofineaggtypeText As String
    Public deffrmmaterialinputscbocoarseaggtypeText As String
    Public deffrmmaterialinputscbosecondcoarseaggtypeText As String
    Public deffrmmaterialinputscbothirdcoarseaggtypeText As String
    Public deffrmmaterialinputscbosecondfineaggtypeText As String
    ''' <summary>
    ''' The counts of coarse and fine aggregates are also stored as Strings. Parse them before using
    ''' them to decide how many percent fields below apply.
    ''' </summary>
    Public deffrmmaterialinputscbonumcoarseaggText As String
    Public deffrmmaterialinputscbonumfineaggText As String
    ''' <summary>
    ''' The aggregate percentages are Integers, so only whole percents are stored and any fraction
    ''' from a NumericUpDown is lost on conversion.
    ''' </summary>
    Public deffrmmaterialinputsnudfirstcoarsepercentValue As Integer
    Public deffrmmaterialinputsnudsecondcoarsepercentValue As Integer
    Public deffrmmaterialinputsnudthirdcoarsepercentValue As Integer
    Public deffrmmaterialinputsnudfirstfinepercentValue As Integer
    Public deffrmmaterialinputsnudsecondfinepercentValue As Integer
    ''' <summary>
    ''' The manual-CTE flag is kept separately from the CTE value, so the value survives while the
    ''' flag is False.
    ''' </summary>
    Public deffrmmaterialinputschkmanualCTEChecked As Boolean
    Public deffrmmaterialinputsnudCTEValue As Double
    Public deffrmmaterialinputsnudconcretek As Double
    Public deffrmmaterialinputsnudaggregateCp As Double
    ''' <summary>
    ''' The equivalent age setting is a String, while the Q, Tr, a and b constants that follow are
    ''' Doubles.
    ''' </summary>
    Public deffrmmechanicalpropertiesequivalentage As String
    Public deffrmmechanicalpropertiesQ As Double
    Public deffrmmechanicalpropertiesTr As Double
    Public deffrmmechanicalpropertiesa As Double
    Public deffrmmechanicalpropertiesb As Double
    ''' <summary>
    ''' The four mechanical property flags are independent Booleans. The numeric parameters below
    ''' keep their values whatever the flags hold.
    ''' </summary>
    Public deffrmmechanicalpropertieschkcalculatethermalstresses As Boolean
    Public deffrmmechanicalpropertieschkmanualLLM As Boolean
    Public deffrmmechanicalpropertieschkmanualEmod As Boolean
    Public deffrmmechanicalpropertieschkmanualsplittingtensile As Boolean
    Public deffrmmechanicalpropertiesnudfult As Double
    Public deffrmmechanicalpropertiesnudtaus As Double
    Public deffrmmechanicalpropertiesnudbetas As Double
    Public deffrmmechanicalpropertiesnudEmodcoeff As Double
    Public deffrmmechanicalpropertiesnudEmodexp As Double
    Public deffrmmechanicalpropertiesnudftcoeff As Double
    Public deffrmmechanicalpropertiesnudftexp As Double
    ''' <summary>
    ''' These thirteen Doubles form min, max, time and exponent groups for two stages, a1 and a2,
    ''' with a temperature adjustment factor at the end.
    ''' </summary>
    Public deffrmmechanicalpropertiesnuddeltat0 As Double
    Public deffrmmechanicalpropertiesnuddeltat1 As Double
    Public deffrmmechanicalpropertiesnuda1min As Double
    Public deffrmmechanicalpropertiesnuda1max As Double
    Public deffrmmechanicalpropertiesnudta1 As Double
    Public deffrmmechanicalpropertiesnudna1 As Double
    Public deffrmmechanicalpropertiesnuda2min As Double
    Public deffrmmechanicalpropertiesnuda2max As Double
    Public deffrmmechanicalpropertiesnudta2 As Double
    Public deffrmmechanicalpropertiesnudna2 As Double
    Public deffrmmechanicalpropertiesnudtempadjfactor As Double
    ''' <summary>
    ''' The construction R-value defaults for concrete and for forms are both Doubles.
    ''' </summary>
    Public deffrmconstructioninputsnudrvalue As Double
    Public deffrmconstructioninputsnudformrvalue As Double
    ''' <summary>
    ''' These are three separate Booleans rather than one choice, so nothing here keeps exactly one
    ''' of them True.
    ''' </summary>
    Public deffrmconstructioninputsradambienttemp As Boolean
    Public deffrmconstructioninputsradconstituenttemp As Boolean
    Public deffrmconstructioninputsradmanualtemp As Boolean
    ''' <summary>
    ''' The placement, water and soil temperatures are Doubles. They are stored in whatever units
    ''' the caller uses, with no conversion in this class.
    ''' </summary>
    Public deffrmconstructioninputsplacementtemp As Double
    Public deffrmconstructioninputsextwatertemp As Double
    Public deffrmconstructioninputsextsoiltemp As Double
    ''' <summary>
    ''' The form type, form color, subbase and cap bottom choices are stored as ComboBox text.
    ''' </summary>
    Public deffrmconstructioninputscboformtypeText As String
    Public deffrmconstructioninputscboformcolorText As String
    ''' <summary>
    ''' The four curing method flags are independent, so any combination can be stored.
    ''' </summary>
    Public deffrmconstructioninputschkwhitecure As Boolean
    Public deffrmconstructioninputschkwetblanket As Boolean
    Public deffrmconstructioninputschkblackplastic As Boolean
    Public deffrmconstructioninputschkwhiteplastic As Boolean
    Public deffrmconstructioninputscbosubbaseText As String
    Public deffrmconstructioninputscbocapbottomText As String
    ''' <summary>
    ''' These four timing and thickness fields are Doubles despite their txt prefix.
    ''' </summary>
    Public deffrmconstructioninputstxtdelay As Double
    Public deffrmconstructioninputstxtblankettime As Double
    Public deffrmconstructioninputstxtremovalage As Double
    Public deffrmconstructioninputstxtformthickness As Double
    ''' <summary>
    ''' Each with-top-blanket flag is kept apart from the plain plastic flags above, so both can be
    ''' True at once.
    ''' </summary>
    Public deffrmconstructioninputschkwhiteplasticwithtopblanket As Boolean
    Public deffrmconstructioninputschkblackplasticwithtopblanket As Boolean
    Public deffrmconstructioninputschkformlinerwidth As Boolean
    Public deffrmconstructioninputschkformlinerdepth As Boolean
    Public deffrmconstructioninputschkfootingsidesshaded As Boolean
    ''' <summary>
    ''' A Short holds only -32768 to 32767, and assigning a larger value throws an
    ''' OverflowException.
    ''' </summary>
    Public deffrmconstructioninputsnudsealslagage As Short
    Public deffrmconstructioninputscbopavementcuretext As String
    ''' <summary>
    ''' A Single, so the narrowing rule noted for the ACI 211 fields applies here as well.
    ''' </summary>
    Public deffrmconstructioninputsnudapplicationrate As Single
    ''' <summary>
    ''' The pavement time delay and cure removal values are Integers, which keeps them to whole
    ''' units.
    ''' </summary>
    Public deffrmconstructioninputsnudtimedelay As Integer
    Public deffrmconstructioninputsnudcureremoval As Integer
    Public deffrmconstructioninputscbocuremethodcolortext As String
    ''' <summary>
    ''' The bridge curing defaults store plastic colors as separate flags and the blanket and
    ''' removal times as Integers.
    ''' </summary>
    Public deffrmconstructioninputschkwhitebridgeplastic As Boolean
    Public deffrmconstructioninputschkblackbridgeplastic As Boolean
    Public deffrmconstructioninputsnudbridgeblankettime As Integer
    Public deffrmconstructioninputsnudblanketremovalage As Integer
    Public deffrmconstructioninputsnudconcremovalage As Integer
    ''' <summary>
    ''' The precast curing defaults hold a subbase choice as text, three covering flags and an
    ''' Integer cure time.
    ''' </summary>
    Public deffrmconstructioninputscboprecastsubbase As String
    Public deffrmconstructioninputschkprecastwhiteplastic As Boolean
    Public deffrmconstructioninputschkprecastblackplastic As Boolean
    Public deffrmconstructioninputschkprecastblanket As Boolean
    Public deffrmconstructioninputschkcureonsides As Boolean
    Public deffrmconstructioninputsnudprecastcuretime As Integer
    ''' <summary>
    ''' The batching temperature defaults include an ice amount and moisture and absorption figures
    ''' for coarse and fine aggregate, all as Doubles.
    ''' </summary>
    Public deffrmtempinputscementtemp As Double
    Public deffrmtempinputswatertemp As Double
    Public deffrmtempinputsiceamount As Double
    Public deffrmtempinputscoarsetemp As Double
    Public deffrmtempinputsfinetemp As Double
    Public deffrmtempinputscoarsepercentmoist As Double
    Public deffrmtempinputsfinepercentmoist As Double
    Public deffrmtempinputscoarseabsorption As Double
    Public deffrmtempinputsfineabsorption As Double
    ''' <summary>
    ''' An Integer despite the cbo prefix and Text suffix, so a ComboBox entry must be converted
    ''' before it is stored here.
    ''' </summary>
    Public deffrmenvironmentcbotemppointsperyeartext As Integer


    Public deffrmprecastpanelmixproportionscementcontent As Double
    Public deffrmprecastpanelmixproportionswatercontent As Double
    Public deffrmprecastpanelmixproportionscoarseaggregatecontent As Double
    Public deffrmprecastpanelmixproportionsfineaggregatecontent As Double
    Public deffrmprecastpanelmixproportionsaircontent As Double
    Public deffrmprecastpanelmixproportionsclassccontent As Double
    Public deffrmprecastpanelmixproportionsclasscCaO As Double
    Public deffrmprecastpanelmixproportionsclassfcontent As Double
    Public deffrmprecastpanelmixproportionsclassfCaO As Double
    Public deffrmprecastpanelmixproportionsslagcontent As Double
    Public deffrmprecastpanelmixproportionssilicafumecontent As Double
    Public deffrmprecastpanelmixproportionsultrafinecontent As Double

    Public deffrmprecastpanelmixproportionschklowrangeChecked As Boolean
    Public deffrmprecastpanelmixproportionschkmidrangeChecked As Boolean
    Public deffrmprecastpanelmixproportionschkhighrangeChecked As Boolean
    Public deffrmprecastpanelmixproportionschkpchighrangeChecked As Boolean
    Public deffrmprecastpanelmixproportionschkretarderChecked As Boolean
    Public deffrmprecastpanelmixproportionschkacceleratorChecked As Boolean
    Public deffrmprecastpanelmixproportionschkdcichecked As Boolean
    Public deffrmprecastpanelmixproportionschksrachecked As Boolean
    Public deffrmprecastpanelmixproportionsclasscchecked As Boolean
    Public deffrmprecastpanelmixproportionsclassfchecked As Boolean
    Public deffrmprecastpanelmixproportionsslagchecked As Boolean
    Public deffrmprecastpanelmixproportionsslagalkalicontent As Double
    Public deffrmprecastpanelmixproportionsslagcalciumoxidecontent As Double
    Public deffrmprecastpanelmixproportionsslagaluminacontent As Double
    Public deffrmprecastpanelmixproportionssilicafumechecked As Boolean
    Public deffrmprecastpanelmixproportionsuffachecked As Boolean

    Public deffrmprecastpanelmixproportionssackscement As Double
    Public deffrmprecastpanelmixproportionswaterpersack As Double
    Public deffrmprecastpanelmixproportionswatertocement As Double
    Public deffrmprecastpanelmixproportionswatertocementitious As Double

    ''' <summary>
    ''' The precast panel ACI 211 block mirrors the ACI 211 block above, Single and Integer fields
    ''' included.
    ''' </summary>
    Public deffrmprecastpanelaci211nudspecifiedstrength As Double
    Public deffrmprecastpanelaci211nudstddev As Double
    Public deffrmprecastpanelaci211nudair As Double
    Public deffrmprecastpanelaci211nudslump As Double

    Public deffrmprecastpanelaci211rad57 As Integer
    Public deffrmprecastpanelaci211radoptimize As Integer

    Public deffrmprecastpanelaci211chkoptimize As Boolean
    Public deffrmprecastpanelaci211cbonumberstddevtests As String
    Public deffrmprecastpanelaci211radnegligible As Boolean
    Public deffrmprecastpanelaci211chklowpermeability As Boolean
    Public deffrmprecastpanelaci211chkfreezingthawing As Boolean
    Public deffrmprecastpanelaci211chkdeicing As Boolean

    Public deffrmprecastpanelaci211percentcash As Single
    Public deffrmprecastpanelaci211sgcash As Single
    Public deffrmprecastpanelaci211percentfash As Single
    Public deffrmprecastpanelaci211sgfash As Single
    Public deffrmprecastpanelaci211percentslag As Single
    Public deffrmprecastpanelaci211sgslag As Single
    Public deffrmprecastpanelaci211percentsilica As Single
    Public deffrmprecastpanelaci211sgsilica As Single
    Public deffrmprecastpanelaci211percentuffa As Single
    Public deffrmprecastpanelaci211sguffa As Single
    Public deffrmprecastpanelaci211sgcement As Single
    Public deffrmprecastpanelaci211sgcoarse As Single
    Public deffrmprecastpanelaci211fineness As Single
    Public deffrmprecastpanelaci211sgfine As Single

    Public deffrmprecastpanelaci211aireffect As Single
    Public deffrmprecastpanelaci211aggregateshape As Single
    Public deffrmprecastpanelaci211combinedgrading As Single
    Public deffrmprecastpanelaci211minerals As Single
    Public deffrmprecastpanelaci211other As Single
    Public deffrmprecastpanelaci211chkwtocm As Boolean
    ''' <summary>
    ''' The top and bottom steel mat defaults each pair a D with an m as Doubles, and the steel type
    ''' is kept as a String.
    ''' </summary>
    Public deffrmcorrosioninputsnudtopD As Double
    Public deffrmcorrosioninputsnudtopm As Double
    Public deffrmcorrosioninputsnudbottomD As Double
    Public deffrmcorrosioninputsnudbottomm As Double
    Public deffrmcorrosioninputstypetopmatsteel As String
    Public deffrmcorrosioninputstypebottommatsteel As String
    ''' <summary>
    ''' The manual threshold flag is independent of the two threshold values, so they keep their
    ''' numbers while the flag is False.
    ''' </summary>
    Public deffrmcorrosioninputschkmanualClthresshold As Boolean
    Public deffrmcorrosioninputstopClthresshold As Double
    Public deffrmcorrosioninputsbottomClthresshold As Double
    Public deffrmcorrosioninputschkmanualprecastdiffusion As Boolean
    Public deffrmcorrosioninputschkmanualcastinplacediffusion As Boolean
    ''' <summary>
    ''' An Integer, so the precast age is held in whole units only.
    ''' </summary>
    Public deffrmcorrosioninputsnudprecastage As Integer
    Public deffrmcorrosioninputschkmanualinitialCl As Boolean
    Public deffrmcorrosioninputsnudintervaldepth As Double
    ''' <summary>
    ''' The barrier choice is held as three separate Booleans, so nothing in this class enforces a
    ''' single selection.
    ''' </summary>
    Public deffrmcorrosioninputsradnobarrier As Boolean
    Public deffrmcorrosioninputsradmembrane As Boolean
    Public deffrmcorrosioninputsradsealer As Boolean
    ''' <summary>
    ''' The exposure class is a String, while cover, warranty and the degradation and reapplication
    ''' figures are Doubles.
    ''' </summary>
    Public deffrmcorrosioninputsexposureclass As String
    Public deffrmcorrosioninputssteelcover As Double
    Public deffrmcorrosioninputswarrantyperiod As Double
    Public deffrmcorrosioninputsmembranedegredation As Double
    Public deffrmcorrosioninputssealerdegredation As Double
    Public deffrmcorrosioninputssealerreapplication As Double
    ''' <summary>
    ''' The corrosion inhibitor choice is also held as three separate Booleans, and the dose below
    ''' is an Integer.
    ''' </summary>
    Public deffrmcorrosioninputsradnocorosioninhibitor As Boolean
    Public deffrmcorrosioninputsradCNI As Boolean
    Public deffrmcorrosioninputsradaminesandesters As Boolean
    Public deffrmcorrosioninputsnudCNIdose As Integer

    ''' <summary>
    ''' Each shape has a core and an edge Point. Point is a structure with Integer X and Y that
    ''' starts at (0, 0), the same value as Point.Empty, so an unset point cannot be told apart from
    ''' an explicit origin.
    ''' </summary>
    Public deffrmRectColumnFiniteCorePoint As Point
    Public deffrmRectColumnFiniteEdgePoint As Point
    Public deffrmRectFootingFiniteCorePoint As Point
    Public deffrmRectFootingFiniteEdgePoint As Point
    Public deffrmRectFootSoilFiniteCorePoint As Point
    Public deffrmRectFootSoilFiniteEdgePoint As Point
    Public deffrmRectCapFiniteCorePoint As Point
    Public deffrmRectCapFiniteEdgePoint As Point
    Public deffrmTShapedFiniteCorePoint As Point
    Public deffrmTShapedFiniteEdgePoint As Point
    Public deffrmCircularColumnFiniteCorePoint As Point
    ''' <summary>
    ''' Declared WithEvents among the Point fields, so assigning a new NumericUpDown moves any
    ''' Handles-clause handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents nudtempduration As NumericUpDown
    Public deffrmCircularColumnFiniteEdgePoint As Point


    ''' <summary>
    ''' These LinkLabels are WithEvents, so their click handlers attach through Handles clauses and
    ''' follow a reassignment of the field.
    ''' </summary>
    Friend WithEvents llblames As LinkLabel
    Friend WithEvents llbldavenport As LinkLabel
    Friend WithEvents llblcedarrapids As LinkLabel
    Friend WithEvents llblburlingtonia As LinkLabel
    ''' <summary>
    ''' Typed Object, so members used on it bind late at run time. It is Nothing until assigned.
    ''' </summary>
    Public iowatempdifflimits As Object

    ''' <summary>
    ''' Private, unlike the other control fields, so only formGeneral can reach it.
    ''' </summary>
    Private components As IContainer
    ''' <summary>
    ''' If the two radio buttons below share a container and have AutoCheck on, WinForms keeps at
    ''' most one of them checked.
    ''' </summary>
    Friend WithEvents fraunits As System.Windows.Forms.GroupBox
    Friend WithEvents optmetric As System.Windows.Forms.RadioButton
    Friend WithEvents optenglish As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblanalysisduration As System.Windows.Forms.Label
    Friend WithEvents fraprojectlocation As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' cboprojectlocation and cboreliability are ComboBoxes. Text holds whatever is shown, and
    ''' SelectedIndex is -1 when nothing is selected.
    ''' </summary>
    Friend WithEvents cboprojectlocation As System.Windows.Forms.ComboBox
    Friend WithEvents cboreliability As System.Windows.Forms.ComboBox
    Friend WithEvents lblreliability As System.Windows.Forms.Label
    Friend WithEvents fradate As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The placement time is a ComboBox, while the date comes from MonthCalendar1 below.
    ''' </summary>
    Friend WithEvents cboplacementtime As System.Windows.Forms.ComboBox
    Friend WithEvents lblplacementtime As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    ''' <summary>
    ''' The selected date is read from SelectionStart. A MonthCalendar cannot accept a date below
    ''' its MinDate.
    ''' </summary>
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    ''' <summary>
    ''' A PictureBox displays an Image object, so a stream must first be turned into an image before
    ''' it can appear here.
    ''' </summary>
    Friend WithEvents imgtexasmap As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This run of city LinkLabels is declared WithEvents. A Handles clause naming one of them
    ''' stays attached to whatever control the field holds.
    ''' </summary>
    Friend WithEvents llbllubbock As System.Windows.Forms.LinkLabel
    Friend WithEvents llblamarillo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmidland As System.Windows.Forms.LinkLabel
    Friend WithEvents llblelpaso As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsanangelo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwaco As System.Windows.Forms.LinkLabel
    Friend WithEvents llblaustin As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsanantonio As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbrownsville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblvictoria As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhouston As System.Windows.Forms.LinkLabel
    Friend WithEvents llblportarthur As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllufkin As System.Windows.Forms.LinkLabel
    Friend WithEvents llblabilene As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcorpuschristi As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwichitafalls As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfortworth As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing it in an Integer or Double field requires an
    ''' explicit conversion. Setting it outside Minimum and Maximum throws an
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox. Its SelectedIndex is -1 when nothing is chosen.
    ''' </summary>
    Friend WithEvents cbostate As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This LinkLabel run continues to the end of the class with the same WithEvents rules.
    ''' </summary>
    Friend WithEvents llblglasgow As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmissoula As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgrandisland As System.Windows.Forms.LinkLabel
    Friend WithEvents llblomaha As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnorfolk As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnorthplatte As System.Windows.Forms.LinkLabel
    Friend WithEvents llblscottsbluff As System.Windows.Forms.LinkLabel
    Friend WithEvents llblconcord As System.Windows.Forms.LinkLabel
    Friend WithEvents llblasheville As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcharlotte As System.Windows.Forms.LinkLabel
    Friend WithEvents llblgreensboro As System.Windows.Forms.LinkLabel
    Friend WithEvents llblraleigh As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwilmingtonnc As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcapehatteras As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbismarck As System.Windows.Forms.LinkLabel
    Friend WithEvents llblfargo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblminot As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmoline As System.Windows.Forms.LinkLabel
    Friend WithEvents llblflint As System.Windows.Forms.LinkLabel
    Friend WithEvents llblhoughton As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltraversecity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblguam As System.Windows.Forms.LinkLabel
    Friend WithEvents llbllasvegas As System.Windows.Forms.LinkLabel
    Friend WithEvents llblelko As System.Windows.Forms.LinkLabel
    Friend WithEvents llblwinnemucca As System.Windows.Forms.LinkLabel
    Friend WithEvents llblreno As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltonopah As System.Windows.Forms.LinkLabel
    Friend WithEvents llblely As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnewark As System.Windows.Forms.LinkLabel
    Friend WithEvents llblatlanticcity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblalbuquerque As System.Windows.Forms.LinkLabel
    Friend WithEvents llbltucumcari As System.Windows.Forms.LinkLabel
    Friend WithEvents llblnewyorkcity As System.Windows.Forms.LinkLabel
    Friend WithEvents llblalbany As System.Windows.Forms.LinkLabel
    Friend WithEvents llblsyracuse As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmassena As System.Windows.Forms.LinkLabel
    Friend WithEvents llblrochesterny As System.Windows.Forms.LinkLabel
    Friend WithEvents llblbuffalo As System.Windows.Forms.LinkLabel
    Friend WithEvents llblmansfield As System.Windows.Forms.LinkLabel
    Friend WithEvents llblcolumbusoh As System.Windows.Forms.LinkLabel

End Class

''' <summary>
''' The values of formGeneral.unittype: 0 is metric (SI), 1 is English.
''' </summary>
Public Enum unittypeenum
    ''' <summary>
    ''' Explicit numbers let an Integer such as unittype be compared with CInt(unittypeenum.SI) or
    ''' converted back with CType. An Integer outside 0 and 1 still converts, but it matches no
    ''' named member.
    ''' </summary>
    SI = 0
    ''' <summary>
    ''' Renumbering either member would change the meaning of every unittype or defunittype value
    ''' already stored as 0 or 1.
    ''' </summary>
    English = 1
End Enum
