' Defines the fields and lifetime code of a Windows Forms window that owns shared instances of
' many other windows of the program. Its shared fields each hold one window, created when the
' class's shared fields are initialized, so any code that reaches them through formtoc sees the
' same window object and the values typed into it. Instance fields hold file dialog, printing and
' toolbar state for each formtoc object. The constructor runs the field initializers and then
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base form.
Imports System
Imports System.Drawing.printing
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Font
Imports dbAutoTrack.PDFWriter
Imports System.Math
Imports HeatGeneration.UserControls
Imports System.Array
Imports System.Threading

Partial Public Class formtoc : Inherits System.Windows.Forms.Form

    Public count As Integer
    ''' <summary>
    ''' Single matches the coordinate type that GDI+ drawing calls take, and the value starts at 0
    ''' for each new form instance.
    ''' </summary>
    Public yPos As Single = 0

    ''' <summary>
    ''' Shared, so each of these windows exists once per program run rather than once per formtoc.
    ''' The New expressions run during shared field initialization, which completes before any of
    ''' these fields is first read.
    ''' </summary>
    Public Shared frmtitle As formtitle = New formtitle
    Public Shared frmGeneral As formGeneral = New formGeneral
    Public Shared frmshape As formshape = New formshape
    Public Shared frmrectangularcolumn As formrectangularcolumn = New formrectangularcolumn
    Public Shared frmrectangularfooting As formrectangularfooting = New formrectangularfooting
    Public Shared frmpartiallysubmerged As formpartiallysubmerged = New formpartiallysubmerged
    Public Shared frmrectangularcap As formrectangularbentcap = New formrectangularbentcap
    Public Shared frmTshapedcap As formTshapedcap = New formTshapedcap
    Public Shared frmcircularcolumn As formcircularcolumn = New formcircularcolumn
    Public Shared frmmixtureproportioninputs As formmixtureproportioninputs = New formmixtureproportioninputs
    Public Shared frmmaterialinputs As formmaterialinputs = New formmaterialinputs
    Public Shared frmaci211 As formaci211 = New formaci211
    Public Shared frmconstructioninputs As formconstructioninputs = New formconstructioninputs
    Public Shared frmtempinputs As formtempinputs = New formtempinputs
    Public Shared frmenvironment As formenvironment = New formenvironment
    Public Shared frminputcheck As forminputcheck = New forminputcheck
    Public Shared frmrectcolfinite As formrectcolumnfinite = New formrectcolumnfinite
    Public Shared frmrectfootfinite As formrectfootingfinite = New formrectfootingfinite
    Public Shared frmrectfootsoilfinite As formrectfootsoilfinite = New formrectfootsoilfinite
    Public Shared frmcircularfinite As formcircularfinite = New formcircularfinite
    Public Shared frmrectcapfinite As formRectangularCapfinite = New formRectangularCapfinite
    Public Shared frmtshapedfinite As formTshapedfinite = New formTshapedfinite
    Public Shared frmprogress As Progress = New Progress
    Public Shared frmcorrosioninputs As formcorrosioninputs = New formcorrosioninputs
    Public Shared frmdeckdimensions As formdeckdimensions = New formdeckdimensions
    Public Shared frm1Dresults As form1Dresults = New form1Dresults
    ''' <summary>
    ''' A second, separate formmixtureproportioninputs instance, so values held here are independent
    ''' of frmmixtureproportioninputs. The same holds for frmprecastpanelaci211 and frmaci211 on the
    ''' next line.
    ''' </summary>
    Public Shared frmprecastpanelmixproportions As formmixtureproportioninputs = New formmixtureproportioninputs
    Public Shared frmprecastpanelaci211 As formaci211 = New formaci211
    Public Shared frmmembertype As formmembertype = New formmembertype
    Public Shared frmpavementdimensions As formpavementdimensions = New formpavementdimensions
    Public Shared frmpavementfinite As formpavementfinite = New formpavementfinite
    Public Shared frmprecasttypeIV As formprecasttypeIV = New formprecasttypeIV
    Public Shared frmrectprecastfinite As formrectprecastfinite = New formrectprecastfinite
    Public Shared frmmechanicalproperties As formmechanicalproperties = New formmechanicalproperties
    Public Shared frmmaturitycalculator As formMaturityCalculator = New formMaturityCalculator

    Private tempplacementtemp As Double
    Private tempRvalue As Double

    ''' <summary>
    ''' Kept for the form's lifetime rather than created per use, so properties such as FileName
    ''' stay on the same dialog object between uses.
    ''' </summary>
    Dim open1 As New OpenFileDialog
    Dim save1 As New SaveFileDialog

    Private filecheck As String
    Private filename As String

    Private surroundtemp As Integer

    Private printgen As Boolean
    Private printconstruct As Boolean
    Private printenviro As Boolean
    Private printresult As Boolean
    Private printmore As Boolean

    Private page As Integer
    Private reportnum As Double

    Private x As Integer
    Private y As Integer
    Private pwidth As Integer
    Private ytop As Integer
    Private pheight As Integer
    Private pageno As Integer
    Private cellwidth As Integer
    Private cellheight As Integer

    ''' <summary>
    ''' One page setup dialog per form. Because pd is declared WithEvents, any Handles pd procedures
    ''' attach to whatever PrintDocument is assigned to pd and detach from the one it replaces.
    ''' </summary>
    Friend psetup As New PageSetupDialog
    Friend WithEvents pd As PrintDocument

    Friend pagewidth As Integer
    Friend pageheight As Integer
    ''' <summary>
    ''' Public report settings with their defaults: gray cell borders, regular-style titles in
    ''' black, the report title text, and the date and page numbers switched on.
    ''' </summary>
    Public printbordercolor As Color = Color.Gray
    Public printcolumnpadding As Integer
    Public printmaxcelllines As Integer
    Public printreporttitle As String = "Heat Works Report"
    Public printreportdate As Boolean = True
    Public printpagenumbers As Boolean = True
    Public printtitlesmallfont As FontStyle = FontStyle.Regular
    Public printtitlelargfont As FontStyle = FontStyle.Regular
    Public printtitlecolor As Color = Color.Black
    ''' <summary>
    ''' Vertical spacing starts at 8 units for each new form instance.
    ''' </summary>
    Public vspacing As Integer = 8
    Public printlistview1 As Boolean
    Public printlistview2 As Boolean
    Public printcalculatedresults As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so colwidths(3) holds four widths, indexes 0 through 3.
    ''' </summary>
    Dim colwidths(3) As Integer

    ''' <summary>
    ''' Flags recording which graphs have been printed. They are plain instance fields, so they keep
    ''' their values from one print run to the next unless something resets them.
    ''' </summary>
    Public printgraphs As Boolean
    Public graphprinted As Boolean
    Public tempgraphprinted As Boolean
    Public maturitygraphprinted As Boolean
    Public compstrengthgraphprinted As Boolean
    Public crackingriskgraphprinted As Boolean
    Public corrosiongraphprinted As Boolean
    Public corrosionbottomgraphprinted As Boolean
    Public thermocouplegraphprinted As Boolean

    ''' <summary>
    ''' Four toolbars and their buttons, created by the field initializers of each form instance.
    ''' </summary>
    Private toolBar1 As New ToolBar
    Private toolBarbridgedeck As New ToolBar
    Private toolbarprecastbeams As New ToolBar
    Private toolbarpavements As New ToolBar

    Private toolBarButton1 As New ToolBarButton
    Private toolBarButton2 As New ToolBarButton
    Private toolBarButton3 As New ToolBarButton
    Private toolBarButton4 As New ToolBarButton
    Private toolBarButton5 As New ToolBarButton
    Private toolBarButton6 As New ToolBarButton
    Private toolbarbutton7 As New ToolBarButton
    Private toolbarbutton8 As New ToolBarButton
    Private toolbarbuttonmechanicalproperties As New ToolBarButton
    Private toolbarbuttondeckcorrosion As New ToolBarButton

    Friend WithEvents mnusitemanager As System.Windows.Forms.MenuItem
    Friend WithEvents SaveSiteManager As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuBogue As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRietveld As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnubasicspecs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTxDOT2004 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHydrationParameters As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIDOT2018 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The Thread is constructed with each form instance and points at showmembertypes.
    ''' Constructing a Thread does not start it, and a Thread object can be started only once, so
    ''' this field supports a single run.
    ''' </summary>
    Public threadshowmembertypes As New Thread(AddressOf showmembertypes)

    ''' <summary>
    ''' VB runs the instance field initializers right after MyBase.New. So the dialogs, toolbars and
    ''' thread already exist when InitializeComponent builds the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Follows the standard dispose pattern: the container is released only when disposing is True,
    ''' and MyBase.Dispose runs in every case so the base form can free its own resources.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no component needing a container,
            ' so the check avoids a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created menu, dialog and print fields. WithEvents lets Handles clauses on event
    ''' procedures bind to them, and replacing one of these objects moves those bindings to the new
    ''' object.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnufile As System.Windows.Forms.MenuItem
    Friend WithEvents mnunew As System.Windows.Forms.MenuItem
    Friend WithEvents mnusave As System.Windows.Forms.MenuItem
    Friend WithEvents mnusaveas As System.Windows.Forms.MenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents mnuprint As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonSave As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Three PrintDocument fields exist side by side (PrintDocument, PrintDocument1 and
    ''' PrintDocument2), along with the pd field above. Each can carry its own PrintPage handler.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuprintsetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuprintpreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnudefaults As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuaboutconcreteworks As System.Windows.Forms.MenuItem
    Friend WithEvents ppview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuusermanual As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A second preview dialog alongside ppview. Each can be pointed at a different PrintDocument.
    ''' </summary>
    Friend WithEvents ppview2 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuoptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuexportto As System.Windows.Forms.MenuItem
    Friend WithEvents mnuexportpdf As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
