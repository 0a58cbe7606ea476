' Declares one part of a partial Windows Forms form class and holds only field declarations, with
' no methods. The fields are private Boolean flags, designer-style control references and two
' DataTable and CurrencyManager pairs. The controls are declared WithEvents, so handlers elsewhere
' in the class that use Handles clauses attach to whatever control each field currently holds.
' Every field starts at its type's default, either False or Nothing, until other code assigns it.
Imports System.Drawing.Printing
Imports dbAutoTrack.PDFWriter
Imports System.Runtime.CompilerServices

Partial Public Class formaci211
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB initializes this Boolean to False, so anything that checks it sees False until code in
    ''' another part of the class sets it.
    ''' </summary>
    Private updategradationcharts As Boolean
    ''' <summary>
    ''' Also starts False, like the flag above it.
    ''' </summary>
    Private sievedataok As Boolean

    ''' <summary>
    ''' WithEvents fields rewire Handles-clause handlers whenever the reference is reassigned, so
    ''' replacing a control keeps its event handlers attached.
    ''' </summary>
    Friend WithEvents dgsievecoarse2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgsievefine2 As System.Windows.Forms.DataGridView
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblhighshrinkage As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox exposes both a selected index and text, so code reading it must agree on which it
    ''' uses.
    ''' </summary>
    Friend WithEvents cbonumberstddevtests As System.Windows.Forms.ComboBox
    Friend WithEvents chkfixwtocm As System.Windows.Forms.CheckBox
    Friend WithEvents lblwtocmwarning As System.Windows.Forms.Label
    Friend WithEvents chkoptimizeaggregates As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These three RadioButton fields carry no grouping of their own; whether they are mutually
    ''' exclusive depends on the container they are placed in.
    ''' </summary>
    Friend WithEvents radoptimizecoarseness As System.Windows.Forms.RadioButton
    Friend WithEvents radoptimizepower45 As System.Windows.Forms.RadioButton
    Friend WithEvents radoptimizepercentretained As System.Windows.Forms.RadioButton
    Friend WithEvents cmdexportsitemanager As System.Windows.Forms.Button
    Friend WithEvents cmdexportreporttoexcel As System.Windows.Forms.Button
    ''' <summary>
    ''' The chart fields use the System.Windows.Forms.DataVisualization.Charting library, so that
    ''' assembly must be referenced for the form to build.
    ''' </summary>
    Friend WithEvents chtpower45 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtcoarseness As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtpercentretained As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtpastevolume As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtvolume As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' Defaults to False like the other private flags.
    ''' </summary>
    Private dataloaded As Boolean
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabaci211 As System.Windows.Forms.TabControl
    Friend WithEvents tabgeneral As System.Windows.Forms.TabPage
    Friend WithEvents frabasicspecifications As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A NumericUpDown holds a Decimal value clamped to its Minimum and Maximum, so code reading it
    ''' gets a Decimal rather than a Double.
    ''' </summary>
    Friend WithEvents nudslump As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblslumpunit As System.Windows.Forms.Label
    Friend WithEvents lblslump As System.Windows.Forms.Label
    Friend WithEvents lblairpercent As System.Windows.Forms.Label
    Friend WithEvents lblair As System.Windows.Forms.Label
    Friend WithEvents nudspecifiedstrength As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblspecifiedstrength As System.Windows.Forms.Label
    Friend WithEvents lblspecified As System.Windows.Forms.Label
    Friend WithEvents nudstandarddeviation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblstandarddeviation As System.Windows.Forms.Label
    Friend WithEvents frastrength As System.Windows.Forms.GroupBox
    Friend WithEvents lbltargetstrength As System.Windows.Forms.Label
    Friend WithEvents lbltargetunit As System.Windows.Forms.Label
    Friend WithEvents lblstandard As System.Windows.Forms.Label
    Friend WithEvents frachloride As System.Windows.Forms.GroupBox
    Friend WithEvents lblsevere As System.Windows.Forms.Label
    Friend WithEvents chklowpermeability As System.Windows.Forms.CheckBox
    Friend WithEvents chkfreezingthawing As System.Windows.Forms.CheckBox
    Friend WithEvents chkdeicing As System.Windows.Forms.CheckBox
    Friend WithEvents frasulfate As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radnegligible As System.Windows.Forms.RadioButton
    Friend WithEvents radmoderate As System.Windows.Forms.RadioButton
    Friend WithEvents radsevere As System.Windows.Forms.RadioButton
    Friend WithEvents radverysevere As System.Windows.Forms.RadioButton
    Friend WithEvents txttargetstrength As System.Windows.Forms.TextBox
    Friend WithEvents lblminstrength As System.Windows.Forms.Label
    Friend WithEvents lblminstrengthunit As System.Windows.Forms.Label
    Friend WithEvents txtminstrength As System.Windows.Forms.TextBox
    Friend WithEvents nudair As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents tabwateradjustment As System.Windows.Forms.TabPage
    Friend WithEvents frachemicalwater As System.Windows.Forms.GroupBox
    Friend WithEvents fraotherwater As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TrackBar value is an Integer kept between its Minimum and Maximum.
    ''' </summary>
    Friend WithEvents trktypeA As System.Windows.Forms.TrackBar
    Friend WithEvents trkaggshape As System.Windows.Forms.TrackBar

    ''' <summary>
    ''' This field is Nothing until code assigns a table, so any reader must run after that
    ''' assignment.
    ''' </summary>
    Private dtsievecoarse As DataTable

    ''' <summary>
    ''' A CurrencyManager tracks the current position over one bound list. It is Public, unlike the
    ''' DataTable next to it, so code outside the form can move or read that position.
    ''' </summary>
    Public cmsievecoarse As CurrencyManager
    Private dtsievefine As DataTable

    Public cmsievefine As CurrencyManager
End Class
