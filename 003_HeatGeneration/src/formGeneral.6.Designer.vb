<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formGeneral
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formGeneral))
        Me.fraprojectlocation = New System.Windows.Forms.GroupBox()
        Me.llblburlingtonia = New System.Windows.Forms.LinkLabel()
        Me.llblcedarrapids = New System.Windows.Forms.LinkLabel()
        Me.llbldavenport = New System.Windows.Forms.LinkLabel()
        Me.llblames = New System.Windows.Forms.LinkLabel()
        Me.llblrocksprings = New System.Windows.Forms.LinkLabel()
        Me.llblsheridan = New System.Windows.Forms.LinkLabel()
        Me.llblcheyenne = New System.Windows.Forms.LinkLabel()
        Me.llblcasper = New System.Windows.Forms.LinkLabel()
        Me.llbllander = New System.Windows.Forms.LinkLabel()
        Me.llblgreenbay = New System.Windows.Forms.LinkLabel()
        Me.llbleauclaire = New System.Windows.Forms.LinkLabel()
        Me.llbllacrosse = New System.Windows.Forms.LinkLabel()
        Me.llblmilwaukee = New System.Windows.Forms.LinkLabel()
        Me.llblmadison = New System.Windows.Forms.LinkLabel()
        Me.llblhuntington = New System.Windows.Forms.LinkLabel()
        Me.llblelkins = New System.Windows.Forms.LinkLabel()
        Me.llblcharlestonwv = New System.Windows.Forms.LinkLabel()
        Me.llblspokane = New System.Windows.Forms.LinkLabel()
        Me.llblyakima = New System.Windows.Forms.LinkLabel()
        Me.llblquillayute = New System.Windows.Forms.LinkLabel()
        Me.llblolympia = New System.Windows.Forms.LinkLabel()
        Me.llblseattle = New System.Windows.Forms.LinkLabel()
        Me.llblsterling = New System.Windows.Forms.LinkLabel()
        Me.llblnorfolkva = New System.Windows.Forms.LinkLabel()
        Me.llblrichmond = New System.Windows.Forms.LinkLabel()
        Me.llbllynchburg = New System.Windows.Forms.LinkLabel()
        Me.llblroanoke = New System.Windows.Forms.LinkLabel()
        Me.llblburlington = New System.Windows.Forms.LinkLabel()
        Me.llblbristol = New System.Windows.Forms.LinkLabel()
        Me.llblchattanooga = New System.Windows.Forms.LinkLabel()
        Me.llblknoxville = New System.Windows.Forms.LinkLabel()
        Me.llblnashville = New System.Windows.Forms.LinkLabel()
        Me.llblmemphis = New System.Windows.Forms.LinkLabel()
        Me.llblrapidcity = New System.Windows.Forms.LinkLabel()
        Me.llblpierre = New System.Windows.Forms.LinkLabel()
        Me.llblhuron = New System.Windows.Forms.LinkLabel()
        Me.llblsiouxfalls = New System.Windows.Forms.LinkLabel()
        Me.llblgreenville = New System.Windows.Forms.LinkLabel()
        Me.llblcolumbiasc = New System.Windows.Forms.LinkLabel()
        Me.llblcharleston = New System.Windows.Forms.LinkLabel()
        Me.llblprovidence = New System.Windows.Forms.LinkLabel()
        Me.llblsanjuan = New System.Windows.Forms.LinkLabel()
        Me.llblwilkesbarre = New System.Windows.Forms.LinkLabel()
        Me.llblwilliamsport = New System.Windows.Forms.LinkLabel()
        Me.llblallentown = New System.Windows.Forms.LinkLabel()
        Me.llblharrisburg = New System.Windows.Forms.LinkLabel()
        Me.llblphiladelphia = New System.Windows.Forms.LinkLabel()
        Me.llblpittsburgh = New System.Windows.Forms.LinkLabel()
        Me.llblbradford = New System.Windows.Forms.LinkLabel()
        Me.llblerie = New System.Windows.Forms.LinkLabel()
        Me.llblnorthbend = New System.Windows.Forms.LinkLabel()
        Me.llblpendleton = New System.Windows.Forms.LinkLabel()
        Me.llblburns = New System.Windows.Forms.LinkLabel()
        Me.llblredmond = New System.Windows.Forms.LinkLabel()
        Me.llblmedford = New System.Windows.Forms.LinkLabel()
        Me.llbleugene = New System.Windows.Forms.LinkLabel()
        Me.llblsalem = New System.Windows.Forms.LinkLabel()
        Me.llblportlandor = New System.Windows.Forms.LinkLabel()
        Me.llblastoria = New System.Windows.Forms.LinkLabel()
        Me.llbltulsa = New System.Windows.Forms.LinkLabel()
        Me.llbloklahomacity = New System.Windows.Forms.LinkLabel()
        Me.llblyoungstown = New System.Windows.Forms.LinkLabel()
        Me.llblakron = New System.Windows.Forms.LinkLabel()
        Me.llblcleveland = New System.Windows.Forms.LinkLabel()
        Me.llbltoledo = New System.Windows.Forms.LinkLabel()
        Me.llbldayton = New System.Windows.Forms.LinkLabel()
        Me.llblcolumbusoh = New System.Windows.Forms.LinkLabel()
        Me.llblmansfield = New System.Windows.Forms.LinkLabel()
        Me.llblbuffalo = New System.Windows.Forms.LinkLabel()
        Me.llblrochesterny = New System.Windows.Forms.LinkLabel()
        Me.llblmassena = New System.Windows.Forms.LinkLabel()
        Me.llblsyracuse = New System.Windows.Forms.LinkLabel()
        Me.llblalbany = New System.Windows.Forms.LinkLabel()
        Me.llblbinghamton = New System.Windows.Forms.LinkLabel()
        Me.llblnewyorkcity = New System.Windows.Forms.LinkLabel()
        Me.llbltucumcari = New System.Windows.Forms.LinkLabel()
        Me.llblalbuquerque = New System.Windows.Forms.LinkLabel()
        Me.llblatlanticcity = New System.Windows.Forms.LinkLabel()
        Me.llblnewark = New System.Windows.Forms.LinkLabel()
        Me.llblely = New System.Windows.Forms.LinkLabel()
        Me.llbltonopah = New System.Windows.Forms.LinkLabel()
        Me.llblreno = New System.Windows.Forms.LinkLabel()
        Me.llblwinnemucca = New System.Windows.Forms.LinkLabel()
        Me.llblelko = New System.Windows.Forms.LinkLabel()
        Me.llbllasvegas = New System.Windows.Forms.LinkLabel()
        Me.llblguam = New System.Windows.Forms.LinkLabel()
        Me.llbltucson = New System.Windows.Forms.LinkLabel()
        Me.llblminot = New System.Windows.Forms.LinkLabel()
        Me.llblfargo = New System.Windows.Forms.LinkLabel()
        Me.llblbismarck = New System.Windows.Forms.LinkLabel()
        Me.llblcapehatteras = New System.Windows.Forms.LinkLabel()
        Me.llblwilmingtonnc = New System.Windows.Forms.LinkLabel()
        Me.llblraleigh = New System.Windows.Forms.LinkLabel()
        Me.llblgreensboro = New System.Windows.Forms.LinkLabel()
        Me.llblcharlotte = New System.Windows.Forms.LinkLabel()
        Me.llblasheville = New System.Windows.Forms.LinkLabel()
        Me.llblconcord = New System.Windows.Forms.LinkLabel()
        Me.llblscottsbluff = New System.Windows.Forms.LinkLabel()
        Me.llblnorthplatte = New System.Windows.Forms.LinkLabel()
        Me.llblnorfolk = New System.Windows.Forms.LinkLabel()
        Me.llblomaha = New System.Windows.Forms.LinkLabel()
        Me.llblgrandisland = New System.Windows.Forms.LinkLabel()
        Me.llblmissoula = New System.Windows.Forms.LinkLabel()
        Me.llblglasgow = New System.Windows.Forms.LinkLabel()
        Me.llblkalispell = New System.Windows.Forms.LinkLabel()
        Me.llblcutbank = New System.Windows.Forms.LinkLabel()
        Me.llblgreatfalls = New System.Windows.Forms.LinkLabel()
        Me.llblhelena = New System.Windows.Forms.LinkLabel()
        Me.llblmilescity = New System.Windows.Forms.LinkLabel()
        Me.llbllewistown = New System.Windows.Forms.LinkLabel()
        Me.llblbillings = New System.Windows.Forms.LinkLabel()
        Me.llblstlouis = New System.Windows.Forms.LinkLabel()
        Me.llblspringfieldmo = New System.Windows.Forms.LinkLabel()
        Me.llblkansascity = New System.Windows.Forms.LinkLabel()
        Me.llblcolumbia = New System.Windows.Forms.LinkLabel()
        Me.llblmeridian = New System.Windows.Forms.LinkLabel()
        Me.llblJackson = New System.Windows.Forms.LinkLabel()
        Me.llblintlfalls = New System.Windows.Forms.LinkLabel()
        Me.llblsaintcloud = New System.Windows.Forms.LinkLabel()
        Me.llblrochester = New System.Windows.Forms.LinkLabel()
        Me.llblminneapolis = New System.Windows.Forms.LinkLabel()
        Me.llblduluth = New System.Windows.Forms.LinkLabel()
        Me.llblflint = New System.Windows.Forms.LinkLabel()
        Me.llblsaultstemarie = New System.Windows.Forms.LinkLabel()
        Me.llbldetroit = New System.Windows.Forms.LinkLabel()
        Me.llblmuskegon = New System.Windows.Forms.LinkLabel()
        Me.llbllansing = New System.Windows.Forms.LinkLabel()
        Me.llblgrandrapids = New System.Windows.Forms.LinkLabel()
        Me.llblhoughton = New System.Windows.Forms.LinkLabel()
        Me.llbltraversecity = New System.Windows.Forms.LinkLabel()
        Me.llblalpena = New System.Windows.Forms.LinkLabel()
        Me.llblboston = New System.Windows.Forms.LinkLabel()
        Me.llblworcester = New System.Windows.Forms.LinkLabel()
        Me.llblbaltimore = New System.Windows.Forms.LinkLabel()
        Me.llblportland = New System.Windows.Forms.LinkLabel()
        Me.llblcaribou = New System.Windows.Forms.LinkLabel()
        Me.llblneworleans = New System.Windows.Forms.LinkLabel()
        Me.llblbatonrouge = New System.Windows.Forms.LinkLabel()
        Me.llbllakecharles = New System.Windows.Forms.LinkLabel()
        Me.llblshreveport = New System.Windows.Forms.LinkLabel()
        Me.llbllouisville = New System.Windows.Forms.LinkLabel()
        Me.llblcovington = New System.Windows.Forms.LinkLabel()
        Me.llbllexington = New System.Windows.Forms.LinkLabel()
        Me.llblwichita = New System.Windows.Forms.LinkLabel()
        Me.llbltopeka = New System.Windows.Forms.LinkLabel()
        Me.llblgoodland = New System.Windows.Forms.LinkLabel()
        Me.llbldodgecity = New System.Windows.Forms.LinkLabel()
        Me.llblsiouxcity = New System.Windows.Forms.LinkLabel()
        Me.llblmasoncity = New System.Windows.Forms.LinkLabel()
        Me.llbldesmoines = New System.Windows.Forms.LinkLabel()
        Me.llblwaterloo = New System.Windows.Forms.LinkLabel()
        Me.llblsouthbend = New System.Windows.Forms.LinkLabel()
        Me.llblindianapolis = New System.Windows.Forms.LinkLabel()
        Me.llblfortwayne = New System.Windows.Forms.LinkLabel()
        Me.llblevansville = New System.Windows.Forms.LinkLabel()
        Me.llblrockford = New System.Windows.Forms.LinkLabel()
        Me.llblspringfield = New System.Windows.Forms.LinkLabel()
        Me.llblpeoria = New System.Windows.Forms.LinkLabel()
        Me.llblmoline = New System.Windows.Forms.LinkLabel()
        Me.llblchicago = New System.Windows.Forms.LinkLabel()
        Me.llblpocatello = New System.Windows.Forms.LinkLabel()
        Me.llblboise = New System.Windows.Forms.LinkLabel()
        Me.llblkahului = New System.Windows.Forms.LinkLabel()
        Me.llbllihue = New System.Windows.Forms.LinkLabel()
        Me.llblhonolulu = New System.Windows.Forms.LinkLabel()
        Me.llblhilo = New System.Windows.Forms.LinkLabel()
        Me.llblsavannah = New System.Windows.Forms.LinkLabel()
        Me.llblmacon = New System.Windows.Forms.LinkLabel()
        Me.llblcolumbus = New System.Windows.Forms.LinkLabel()
        Me.llblaugusta = New System.Windows.Forms.LinkLabel()
        Me.llblatlanta = New System.Windows.Forms.LinkLabel()
        Me.llblathens = New System.Windows.Forms.LinkLabel()
        Me.llblwestpalmbeach = New System.Windows.Forms.LinkLabel()
        Me.llblmiami = New System.Windows.Forms.LinkLabel()
        Me.llblkeywest = New System.Windows.Forms.LinkLabel()
        Me.llbldaytonabeach = New System.Windows.Forms.LinkLabel()
        Me.llbltampa = New System.Windows.Forms.LinkLabel()
        Me.llbljacksonville = New System.Windows.Forms.LinkLabel()
        Me.llbltallahassee = New System.Windows.Forms.LinkLabel()
        Me.llblwilmington = New System.Windows.Forms.LinkLabel()
        Me.llblbridgeport = New System.Windows.Forms.LinkLabel()
        Me.llblhartford = New System.Windows.Forms.LinkLabel()
        Me.llblpueblo = New System.Windows.Forms.LinkLabel()
        Me.llblgrandjunction = New System.Windows.Forms.LinkLabel()
        Me.llbleagle = New System.Windows.Forms.LinkLabel()
        Me.llblcoloradosprings = New System.Windows.Forms.LinkLabel()
        Me.llblboulder = New System.Windows.Forms.LinkLabel()
        Me.llblalamosa = New System.Windows.Forms.LinkLabel()
        Me.llblsantamaria = New System.Windows.Forms.LinkLabel()
        Me.llblsandiego = New System.Windows.Forms.LinkLabel()
        Me.llbllosangeles = New System.Windows.Forms.LinkLabel()
        Me.llbllongbeach = New System.Windows.Forms.LinkLabel()
        Me.llbldaggett = New System.Windows.Forms.LinkLabel()
        Me.llblbakersfield = New System.Windows.Forms.LinkLabel()
        Me.llblfresno = New System.Windows.Forms.LinkLabel()
        Me.llblsanfrancisco = New System.Windows.Forms.LinkLabel()
        Me.llblarcata = New System.Windows.Forms.LinkLabel()
        Me.llblsacramento = New System.Windows.Forms.LinkLabel()
        Me.llblfortsmith = New System.Windows.Forms.LinkLabel()
        Me.llbllittlerock = New System.Windows.Forms.LinkLabel()
        Me.llblprescott = New System.Windows.Forms.LinkLabel()
        Me.llblphoenix = New System.Windows.Forms.LinkLabel()
        Me.llblflagstaff = New System.Windows.Forms.LinkLabel()
        Me.llblyakutat = New System.Windows.Forms.LinkLabel()
        Me.llbltalkeetna = New System.Windows.Forms.LinkLabel()
        Me.llblnome = New System.Windows.Forms.LinkLabel()
        Me.llblmcgrath = New System.Windows.Forms.LinkLabel()
        Me.llblkotzebue = New System.Windows.Forms.LinkLabel()
        Me.llblkingsalmon = New System.Windows.Forms.LinkLabel()
        Me.llblgulkana = New System.Windows.Forms.LinkLabel()
        Me.llblfairbanks = New System.Windows.Forms.LinkLabel()
        Me.llblbigdelta = New System.Windows.Forms.LinkLabel()
        Me.llblbettles = New System.Windows.Forms.LinkLabel()
        Me.llblbethel = New System.Windows.Forms.LinkLabel()
        Me.llblbarrow = New System.Windows.Forms.LinkLabel()
        Me.llblannette = New System.Windows.Forms.LinkLabel()
        Me.llblstpaul = New System.Windows.Forms.LinkLabel()
        Me.llblcoldbay = New System.Windows.Forms.LinkLabel()
        Me.llblkodiak = New System.Windows.Forms.LinkLabel()
        Me.llblanchorage = New System.Windows.Forms.LinkLabel()
        Me.llblmobile = New System.Windows.Forms.LinkLabel()
        Me.llblmontgomery = New System.Windows.Forms.LinkLabel()
        Me.llblbirmingham = New System.Windows.Forms.LinkLabel()
        Me.llblhuntsville = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcity = New System.Windows.Forms.Label()
        Me.llblcedarcity = New System.Windows.Forms.LinkLabel()
        Me.llblsaltlakecity = New System.Windows.Forms.LinkLabel()
        Me.cbostate = New System.Windows.Forms.ComboBox()
        Me.llblelpaso = New System.Windows.Forms.LinkLabel()
        Me.llblmidland = New System.Windows.Forms.LinkLabel()
        Me.llbllubbock = New System.Windows.Forms.LinkLabel()
        Me.llblamarillo = New System.Windows.Forms.LinkLabel()
        Me.llbllufkin = New System.Windows.Forms.LinkLabel()
        Me.llblportarthur = New System.Windows.Forms.LinkLabel()
        Me.llblhouston = New System.Windows.Forms.LinkLabel()
        Me.llblvictoria = New System.Windows.Forms.LinkLabel()
        Me.llblcorpuschristi = New System.Windows.Forms.LinkLabel()
        Me.llblbrownsville = New System.Windows.Forms.LinkLabel()
        Me.llblsanantonio = New System.Windows.Forms.LinkLabel()
        Me.llblaustin = New System.Windows.Forms.LinkLabel()
        Me.llblwaco = New System.Windows.Forms.LinkLabel()
        Me.llblfortworth = New System.Windows.Forms.LinkLabel()
        Me.llblwichitafalls = New System.Windows.Forms.LinkLabel()
        Me.llblabilene = New System.Windows.Forms.LinkLabel()
        Me.llblsanangelo = New System.Windows.Forms.LinkLabel()
        Me.cboprojectlocation = New System.Windows.Forms.ComboBox()
        Me.imgtexasmap = New System.Windows.Forms.PictureBox()
        Me.fraunits = New System.Windows.Forms.GroupBox()
        Me.cbochlorideunits = New System.Windows.Forms.ComboBox()
        Me.lblchlorideunits = New System.Windows.Forms.Label()
        Me.optenglish = New System.Windows.Forms.RadioButton()
        Me.optmetric = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudtempduration = New System.Windows.Forms.NumericUpDown()
        Me.nudlifecycletime = New System.Windows.Forms.NumericUpDown()
        Me.lbllifecycleduration = New System.Windows.Forms.Label()
        Me.lblanalysisduration = New System.Windows.Forms.Label()
        Me.cboreliability = New System.Windows.Forms.ComboBox()
        Me.lblreliability = New System.Windows.Forms.Label()
        Me.fradate = New System.Windows.Forms.GroupBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lblplacementtime = New System.Windows.Forms.Label()
        Me.cboplacementtime = New System.Windows.Forms.ComboBox()
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fraprojectlocation.SuspendLayout()
        CType(Me.imgtexasmap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraunits.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudtempduration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudlifecycletime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fradate.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraprojectlocation
        '
        Me.fraprojectlocation.BackColor = System.Drawing.Color.Transparent
        Me.fraprojectlocation.Controls.Add(Me.llblburlingtonia)
        Me.fraprojectlocation.Controls.Add(Me.llblcedarrapids)
        Me.fraprojectlocation.Controls.Add(Me.llbldavenport)
        Me.fraprojectlocation.Controls.Add(Me.llblames)
        Me.fraprojectlocation.Controls.Add(Me.llblrocksprings)
        Me.fraprojectlocation.Controls.Add(Me.llblsheridan)
        Me.fraprojectlocation.Controls.Add(Me.llblcheyenne)
        Me.fraprojectlocation.Controls.Add(Me.llblcasper)
        Me.fraprojectlocation.Controls.Add(Me.llbllander)
        Me.fraprojectlocation.Controls.Add(Me.llblgreenbay)
        Me.fraprojectlocation.Controls.Add(Me.llbleauclaire)
        Me.fraprojectlocation.Controls.Add(Me.llbllacrosse)
        Me.fraprojectlocation.Controls.Add(Me.llblmilwaukee)
        Me.fraprojectlocation.Controls.Add(Me.llblmadison)
        Me.fraprojectlocation.Controls.Add(Me.llblhuntington)
        Me.fraprojectlocation.Controls.Add(Me.llblelkins)
        Me.fraprojectlocation.Controls.Add(Me.llblcharlestonwv)
        Me.fraprojectlocation.Controls.Add(Me.llblspokane)
        Me.fraprojectlocation.Controls.Add(Me.llblyakima)
        Me.fraprojectlocation.Controls.Add(Me.llblquillayute)
        Me.fraprojectlocation.Controls.Add(Me.llblolympia)
        Me.fraprojectlocation.Controls.Add(Me.llblseattle)
        Me.fraprojectlocation.Controls.Add(Me.llblsterling)
        Me.fraprojectlocation.Controls.Add(Me.llblnorfolkva)
        Me.fraprojectlocation.Controls.Add(Me.llblrichmond)
        Me.fraprojectlocation.Controls.Add(Me.llbllynchburg)
        Me.fraprojectlocation.Controls.Add(Me.llblroanoke)
        Me.fraprojectlocation.Controls.Add(Me.llblburlington)
        Me.fraprojectlocation.Controls.Add(Me.llblbristol)
        Me.fraprojectlocation.Controls.Add(Me.llblchattanooga)
        Me.fraprojectlocation.Controls.Add(Me.llblknoxville)
        Me.fraprojectlocation.Controls.Add(Me.llblnashville)
        Me.fraprojectlocation.Controls.Add(Me.llblmemphis)
        Me.fraprojectlocation.Controls.Add(Me.llblrapidcity)
        Me.fraprojectlocation.Controls.Add(Me.llblpierre)
        Me.fraprojectlocation.Controls.Add(Me.llblhuron)
        Me.fraprojectlocation.Controls.Add(Me.llblsiouxfalls)
        Me.fraprojectlocation.Controls.Add(Me.llblgreenville)
        Me.fraprojectlocation.Controls.Add(Me.llblcolumbiasc)
        Me.fraprojectlocation.Controls.Add(Me.llblcharleston)
        Me.fraprojectlocation.Controls.Add(Me.llblprovidence)
        Me.fraprojectlocation.Controls.Add(Me.llblsanjuan)
        Me.fraprojectlocation.Controls.Add(Me.llblwilkesbarre)
        Me.fraprojectlocation.Controls.Add(Me.llblwilliamsport)
        Me.fraprojectlocation.Controls.Add(Me.llblallentown)
        Me.fraprojectlocation.Controls.Add(Me.llblharrisburg)
        Me.fraprojectlocation.Controls.Add(Me.llblphiladelphia)
        Me.fraprojectlocation.Controls.Add(Me.llblpittsburgh)
        Me.fraprojectlocation.Controls.Add(Me.llblbradford)
        Me.fraprojectlocation.Controls.Add(Me.llblerie)
        Me.fraprojectlocation.Controls.Add(Me.llblnorthbend)
        Me.fraprojectlocation.Controls.Add(Me.llblpendleton)
        Me.fraprojectlocation.Controls.Add(Me.llblburns)
        Me.fraprojectlocation.Controls.Add(Me.llblredmond)
        Me.fraprojectlocation.Controls.Add(Me.llblmedford)
        Me.fraprojectlocation.Controls.Add(Me.llbleugene)
        Me.fraprojectlocation.Controls.Add(Me.llblsalem)
        Me.fraprojectlocation.Controls.Add(Me.llblportlandor)
        Me.fraprojectlocation.Controls.Add(Me.llblastoria)
        Me.fraprojectlocation.Controls.Add(Me.llbltulsa)
        Me.fraprojectlocation.Controls.Add(Me.llbloklahomacity)
        Me.fraprojectlocation.Controls.Add(Me.llblyoungstown)
        Me.fraprojectlocation.Controls.Add(Me.llblakron)
        Me.fraprojectlocation.Controls.Add(Me.llblcleveland)
        Me.fraprojectlocation.Controls.Add(Me.llbltoledo)
        Me.fraprojectlocation.Controls.Add(Me.llbldayton)
        Me.fraprojectlocation.Controls.Add(Me.llblcolumbusoh)
        Me.fraprojectlocation.Controls.Add(Me.llblmansfield)
        Me.fraprojectlocation.Controls.Add(Me.llblbuffalo)
        Me.fraprojectlocation.Controls.Add(Me.llblrochesterny)
        Me.fraprojectlocation.Controls.Add(Me.llblmassena)
        Me.fraprojectlocation.Controls.Add(Me.llblsyracuse)
        Me.fraprojectlocation.Controls.Add(Me.llblalbany)
        Me.fraprojectlocation.Controls.Add(Me.llblbinghamton)
        Me.fraprojectlocation.Controls.Add(Me.llblnewyorkcity)
        Me.fraprojectlocation.Controls.Add(Me.llbltucumcari)
        Me.fraprojectlocation.Controls.Add(Me.llblalbuquerque)
        Me.fraprojectlocation.Controls.Add(Me.llblatlanticcity)
        Me.fraprojectlocation.Controls.Add(Me.llblnewark)
        Me.fraprojectlocation.Controls.Add(Me.llblely)
        Me.fraprojectlocation.Controls.Add(Me.llbltonopah)
        Me.fraprojectlocation.Controls.Add(Me.llblreno)
        Me.fraprojectlocation.Controls.Add(Me.llblwinnemucca)
        Me.fraprojectlocation.Controls.Add(Me.llblelko)
        Me.fraprojectlocation.Controls.Add(Me.llbllasvegas)
        Me.fraprojectlocation.Controls.Add(Me.llblguam)
        Me.fraprojectlocation.Controls.Add(Me.llbltucson)
        Me.fraprojectlocation.Controls.Add(Me.llblminot)
        Me.fraprojectlocation.Controls.Add(Me.llblfargo)
        Me.fraprojectlocation.Controls.Add(Me.llblbismarck)
        Me.fraprojectlocation.Controls.Add(Me.llblcapehatteras)
        Me.fraprojectlocation.Controls.Add(Me.llblwilmingtonnc)
        Me.fraprojectlocation.Controls.Add(Me.llblraleigh)
        Me.fraprojectlocation.Controls.Add(Me.llblgreensboro)
        Me.fraprojectlocation.Controls.Add(Me.llblcharlotte)
        Me.fraprojectlocation.Controls.Add(Me.llblasheville)
        Me.fraprojectlocation.Controls.Add(Me.llblconcord)
        Me.fraprojectlocation.Controls.Add(Me.llblscottsbluff)
        Me.fraprojectlocation.Controls.Add(Me.llblnorthplatte)
        Me.fraprojectlocation.Controls.Add(Me.llblnorfolk)
        Me.fraprojectlocation.Controls.Add(Me.llblomaha)
        Me.fraprojectlocation.Controls.Add(Me.llblgrandisland)
        Me.fraprojectlocation.Controls.Add(Me.llblmissoula)
        Me.fraprojectlocation.Controls.Add(Me.llblglasgow)
        Me.fraprojectlocation.Controls.Add(Me.llblkalispell)
        Me.fraprojectlocation.Controls.Add(Me.llblcutbank)
        Me.fraprojectlocation.Controls.Add(Me.llblgreatfalls)
        Me.fraprojectlocation.Controls.Add(Me.llblhelena)
        Me.fraprojectlocation.Controls.Add(Me.llblmilescity)
        Me.fraprojectlocation.Controls.Add(Me.llbllewistown)
        Me.fraprojectlocation.Controls.Add(Me.llblbillings)
        Me.fraprojectlocation.Controls.Add(Me.llblstlouis)
        Me.fraprojectlocation.Controls.Add(Me.llblspringfieldmo)
        Me.fraprojectlocation.Controls.Add(Me.llblkansascity)
        Me.fraprojectlocation.Controls.Add(Me.llblcolumbia)
        Me.fraprojectlocation.Controls.Add(Me.llblmeridian)
        Me.fraprojectlocation.Controls.Add(Me.llblJackson)
        Me.fraprojectlocation.Controls.Add(Me.llblintlfalls)
        Me.fraprojectlocation.Controls.Add(Me.llblsaintcloud)
        Me.fraprojectlocation.Controls.Add(Me.llblrochester)
        Me.fraprojectlocation.Controls.Add(Me.llblminneapolis)
        Me.fraprojectlocation.Controls.Add(Me.llblduluth)
        Me.fraprojectlocation.Controls.Add(Me.llblflint)
        Me.fraprojectlocation.Controls.Add(Me.llblsaultstemarie)
        Me.fraprojectlocation.Controls.Add(Me.llbldetroit)
        Me.fraprojectlocation.Controls.Add(Me.llblmuskegon)
        Me.fraprojectlocation.Controls.Add(Me.llbllansing)
        Me.fraprojectlocation.Controls.Add(Me.llblgrandrapids)
        Me.fraprojectlocation.Controls.Add(Me.llblhoughton)
        Me.fraprojectlocation.Controls.Add(Me.llbltraversecity)
        Me.fraprojectlocation.Controls.Add(Me.llblalpena)
        Me.fraprojectlocation.Controls.Add(Me.llblboston)
        Me.fraprojectlocation.Controls.Add(Me.llblworcester)
        Me.fraprojectlocation.Controls.Add(Me.llblbaltimore)
        Me.fraprojectlocation.Controls.Add(Me.llblportland)
        Me.fraprojectlocation.Controls.Add(Me.llblcaribou)
        Me.fraprojectlocation.Controls.Add(Me.llblneworleans)
        Me.fraprojectlocation.Controls.Add(Me.llblbatonrouge)
        Me.fraprojectlocation.Controls.Add(Me.llbllakecharles)
        Me.fraprojectlocation.Controls.Add(Me.llblshreveport)
        Me.fraprojectlocation.Controls.Add(Me.llbllouisville)
        Me.fraprojectlocation.Controls.Add(Me.llblcovington)
        Me.fraprojectlocation.Controls.Add(Me.llbllexington)
        Me.fraprojectlocation.Controls.Add(Me.llblwichita)
        Me.fraprojectlocation.Controls.Add(Me.llbltopeka)
        Me.fraprojectlocation.Controls.Add(Me.llblgoodland)
        Me.fraprojectlocation.Controls.Add(Me.llbldodgecity)
        Me.fraprojectlocation.Controls.Add(Me.llblsiouxcity)
        Me.fraprojectlocation.Controls.Add(Me.llblmasoncity)
        Me.fraprojectlocation.Controls.Add(Me.llbldesmoines)
        Me.fraprojectlocation.Controls.Add(Me.llblwaterloo)
        Me.fraprojectlocation.Controls.Add(Me.llblsouthbend)
        Me.fraprojectlocation.Controls.Add(Me.llblindianapolis)
        Me.fraprojectlocation.Controls.Add(Me.llblfortwayne)
        Me.fraprojectlocation.Controls.Add(Me.llblevansville)
        Me.fraprojectlocation.Controls.Add(Me.llblrockford)
        Me.fraprojectlocation.Controls.Add(Me.llblspringfield)
        Me.fraprojectlocation.Controls.Add(Me.llblpeoria)
        Me.fraprojectlocation.Controls.Add(Me.llblmoline)
        Me.fraprojectlocation.Controls.Add(Me.llblchicago)
        Me.fraprojectlocation.Controls.Add(Me.llblpocatello)
        Me.fraprojectlocation.Controls.Add(Me.llblboise)
        Me.fraprojectlocation.Controls.Add(Me.llblkahului)
        Me.fraprojectlocation.Controls.Add(Me.llbllihue)
        Me.fraprojectlocation.Controls.Add(Me.llblhonolulu)
        Me.fraprojectlocation.Controls.Add(Me.llblhilo)
        Me.fraprojectlocation.Controls.Add(Me.llblsavannah)
        Me.fraprojectlocation.Controls.Add(Me.llblmacon)
        Me.fraprojectlocation.Controls.Add(Me.llblcolumbus)
        Me.fraprojectlocation.Controls.Add(Me.llblaugusta)
        Me.fraprojectlocation.Controls.Add(Me.llblatlanta)
        Me.fraprojectlocation.Controls.Add(Me.llblathens)
        Me.fraprojectlocation.Controls.Add(Me.llblwestpalmbeach)
        Me.fraprojectlocation.Controls.Add(Me.llblmiami)
        Me.fraprojectlocation.Controls.Add(Me.llblkeywest)
        Me.fraprojectlocation.Controls.Add(Me.llbldaytonabeach)
        Me.fraprojectlocation.Controls.Add(Me.llbltampa)
        Me.fraprojectlocation.Controls.Add(Me.llbljacksonville)
        Me.fraprojectlocation.Controls.Add(Me.llbltallahassee)
        Me.fraprojectlocation.Controls.Add(Me.llblwilmington)
        Me.fraprojectlocation.Controls.Add(Me.llblbridgeport)
        Me.fraprojectlocation.Controls.Add(Me.llblhartford)
        Me.fraprojectlocation.Controls.Add(Me.llblpueblo)
        Me.fraprojectlocation.Controls.Add(Me.llblgrandjunction)
        Me.fraprojectlocation.Controls.Add(Me.llbleagle)
        Me.fraprojectlocation.Controls.Add(Me.llblcoloradosprings)
        Me.fraprojectlocation.Controls.Add(Me.llblboulder)
        Me.fraprojectlocation.Controls.Add(Me.llblalamosa)
        Me.fraprojectlocation.Controls.Add(Me.llblsantamaria)
        Me.fraprojectlocation.Controls.Add(Me.llblsandiego)
        Me.fraprojectlocation.Controls.Add(Me.llbllosangeles)
        Me.fraprojectlocation.Controls.Add(Me.llbllongbeach)
        Me.fraprojectlocation.Controls.Add(Me.llbldaggett)
        Me.fraprojectlocation.Controls.Add(Me.llblbakersfield)
        Me.fraprojectlocation.Controls.Add(Me.llblfresno)
        Me.fraprojectlocation.Controls.Add(Me.llblsanfrancisco)
        Me.fraprojectlocation.Controls.Add(Me.llblarcata)
        Me.fraprojectlocation.Controls.Add(Me.llblsacramento)
        Me.fraprojectlocation.Controls.Add(Me.llblfortsmith)
        Me.fraprojectlocation.Controls.Add(Me.llbllittlerock)
        Me.fraprojectlocation.Controls.Add(Me.llblprescott)
        Me.fraprojectlocation.Controls.Add(Me.llblphoenix)
        Me.fraprojectlocation.Controls.Add(Me.llblflagstaff)
        Me.fraprojectlocation.Controls.Add(Me.llblyakutat)
        Me.fraprojectlocation.Controls.Add(Me.llbltalkeetna)
        Me.fraprojectlocation.Controls.Add(Me.llblnome)
        Me.fraprojectlocation.Controls.Add(Me.llblmcgrath)
        Me.fraprojectlocation.Controls.Add(Me.llblkotzebue)
        Me.fraprojectlocation.Controls.Add(Me.llblkingsalmon)
        Me.fraprojectlocation.Controls.Add(Me.llblgulkana)
        Me.fraprojectlocation.Controls.Add(Me.llblfairbanks)
        Me.fraprojectlocation.Controls.Add(Me.llblbigdelta)
        Me.fraprojectlocation.Controls.Add(Me.llblbettles)
        Me.fraprojectlocation.Controls.Add(Me.llblbethel)
        Me.fraprojectlocation.Controls.Add(Me.llblbarrow)
        Me.fraprojectlocation.Controls.Add(Me.llblannette)
        Me.fraprojectlocation.Controls.Add(Me.llblstpaul)
        Me.fraprojectlocation.Controls.Add(Me.llblcoldbay)
        Me.fraprojectlocation.Controls.Add(Me.llblkodiak)
        Me.fraprojectlocation.Controls.Add(Me.llblanchorage)
        Me.fraprojectlocation.Controls.Add(Me.llblmobile)
        Me.fraprojectlocation.Controls.Add(Me.llblmontgomery)
        Me.fraprojectlocation.Controls.Add(Me.llblbirmingham)
        Me.fraprojectlocation.Controls.Add(Me.llblhuntsville)
        Me.fraprojectlocation.Controls.Add(Me.Label3)
        Me.fraprojectlocation.Controls.Add(Me.lblcity)
        Me.fraprojectlocation.Controls.Add(Me.llblcedarcity)
        Me.fraprojectlocation.Controls.Add(Me.llblsaltlakecity)
        Me.fraprojectlocation.Controls.Add(Me.cbostate)
        Me.fraprojectlocation.Controls.Add(Me.llblelpaso)
        Me.fraprojectlocation.Controls.Add(Me.llblmidland)
        Me.fraprojectlocation.Controls.Add(Me.llbllubbock)
        Me.fraprojectlocation.Controls.Add(Me.llblamarillo)
        Me.fraprojectlocation.Controls.Add(Me.llbllufkin)
        Me.fraprojectlocation.Controls.Add(Me.llblportarthur)
        Me.fraprojectlocation.Controls.Add(Me.llblhouston)
        Me.fraprojectlocation.Controls.Add(Me.llblvictoria)
        Me.fraprojectlocation.Controls.Add(Me.llblcorpuschristi)
        Me.fraprojectlocation.Controls.Add(Me.llblbrownsville)
        Me.fraprojectlocation.Controls.Add(Me.llblsanantonio)
        Me.fraprojectlocation.Controls.Add(Me.llblaustin)
        Me.fraprojectlocation.Controls.Add(Me.llblwaco)
        Me.fraprojectlocation.Controls.Add(Me.llblfortworth)
        Me.fraprojectlocation.Controls.Add(Me.llblwichitafalls)
        Me.fraprojectlocation.Controls.Add(Me.llblabilene)
        Me.fraprojectlocation.Controls.Add(Me.llblsanangelo)
        Me.fraprojectlocation.Controls.Add(Me.cboprojectlocation)
        Me.fraprojectlocation.Controls.Add(Me.imgtexasmap)
        Me.fraprojectlocation.Location = New System.Drawing.Point(461, 12)
        Me.fraprojectlocation.Name = "fraprojectlocation"
        Me.fraprojectlocation.Size = New System.Drawing.Size(806, 713)
        Me.fraprojectlocation.TabIndex = 3
        Me.fraprojectlocation.TabStop = False
        Me.fraprojectlocation.Text = "Project Location"
        '
        'llblburlingtonia
        '
        Me.llblburlingtonia.AutoSize = True
        Me.llblburlingtonia.Location = New System.Drawing.Point(547, 497)
        Me.llblburlingtonia.Name = "llblburlingtonia"
        Me.llblburlingtonia.Size = New System.Drawing.Size(81, 20)
        Me.llblburlingtonia.TabIndex = 246
        Me.llblburlingtonia.TabStop = True
        Me.llblburlingtonia.Text = "Burlington"
        '
        'llblcedarrapids
        '
        Me.llblcedarrapids.AutoSize = True
        Me.llblcedarrapids.Location = New System.Drawing.Point(544, 336)
        Me.llblcedarrapids.Name = "llblcedarrapids"
        Me.llblcedarrapids.Size = New System.Drawing.Size(106, 20)
        Me.llblcedarrapids.TabIndex = 245
        Me.llblcedarrapids.TabStop = True
        Me.llblcedarrapids.Text = "Cedar Rapids"
        '
        'llbldavenport
        '
        Me.llbldavenport.AutoSize = True
        Me.llbldavenport.Location = New System.Drawing.Point(616, 380)
        Me.llbldavenport.Name = "llbldavenport"
        Me.llbldavenport.Size = New System.Drawing.Size(83, 20)
        Me.llbldavenport.TabIndex = 244
        Me.llbldavenport.TabStop = True
        Me.llbldavenport.Text = "Davenport"
        '
        'llblames
        '
        Me.llblames.AutoSize = True
        Me.llblames.Location = New System.Drawing.Point(405, 314)
        Me.llblames.Name = "llblames"
        Me.llblames.Size = New System.Drawing.Size(50, 20)
        Me.llblames.TabIndex = 243
        Me.llblames.TabStop = True
        Me.llblames.Text = "Ames"
        '
        'llblrocksprings
        '
        Me.llblrocksprings.AutoSize = True
        Me.llblrocksprings.Location = New System.Drawing.Point(192, 536)
        Me.llblrocksprings.Name = "llblrocksprings"
        Me.llblrocksprings.Size = New System.Drawing.Size(104, 20)
        Me.llblrocksprings.TabIndex = 242
        Me.llblrocksprings.TabStop = True
        Me.llblrocksprings.Text = "Rock Springs"
        '
        'llblsheridan
        '
        Me.llblsheridan.AutoSize = True
        Me.llblsheridan.Location = New System.Drawing.Point(448, 142)
        Me.llblsheridan.Name = "llblsheridan"
        Me.llblsheridan.Size = New System.Drawing.Size(73, 20)
        Me.llblsheridan.TabIndex = 241
        Me.llblsheridan.TabStop = True
        Me.llblsheridan.Text = "Sheridan"
        '
        'llblcheyenne
        '
        Me.llblcheyenne.AutoSize = True
        Me.llblcheyenne.Location = New System.Drawing.Point(555, 517)
        Me.llblcheyenne.Name = "llblcheyenne"
        Me.llblcheyenne.Size = New System.Drawing.Size(81, 20)
        Me.llblcheyenne.TabIndex = 240
        Me.llblcheyenne.TabStop = True
        Me.llblcheyenne.Text = "Cheyenne"
        '
        'llblcasper
        '
        Me.llblcasper.AutoSize = True
        Me.llblcasper.Location = New System.Drawing.Point(501, 314)
        Me.llblcasper.Name = "llblcasper"
        Me.llblcasper.Size = New System.Drawing.Size(60, 20)
        Me.llblcasper.TabIndex = 239
        Me.llblcasper.TabStop = True
        Me.llblcasper.Text = "Casper"
        '
        'llbllander
        '
        Me.llbllander.AutoSize = True
        Me.llbllander.Location = New System.Drawing.Point(277, 324)
        Me.llbllander.Name = "llbllander"
        Me.llbllander.Size = New System.Drawing.Size(59, 20)
        Me.llbllander.TabIndex = 238
        Me.llbllander.TabStop = True
        Me.llbllander.Text = "Lander"
        '
        'llblgreenbay
        '
        Me.llblgreenbay.AutoSize = True
        Me.llblgreenbay.Location = New System.Drawing.Point(491, 384)
        Me.llblgreenbay.Name = "llblgreenbay"
        Me.llblgreenbay.Size = New System.Drawing.Size(85, 20)
        Me.llblgreenbay.TabIndex = 237
        Me.llblgreenbay.TabStop = True
        Me.llblgreenbay.Text = "Green Bay"
        '
        'llbleauclaire
        '
        Me.llbleauclaire.AutoSize = True
        Me.llbleauclaire.Location = New System.Drawing.Point(256, 314)
        Me.llbleauclaire.Name = "llbleauclaire"
        Me.llbleauclaire.Size = New System.Drawing.Size(82, 20)
        Me.llbleauclaire.TabIndex = 236
        Me.llbleauclaire.TabStop = True
        Me.llbleauclaire.Text = "Eau Claire"
        '
        'llbllacrosse
        '
        Me.llbllacrosse.AutoSize = True
        Me.llbllacrosse.Location = New System.Drawing.Point(288, 436)
        Me.llbllacrosse.Name = "llbllacrosse"
        Me.llbllacrosse.Size = New System.Drawing.Size(81, 20)
        Me.llbllacrosse.TabIndex = 235
        Me.llbllacrosse.TabStop = True
        Me.llbllacrosse.Text = "La Crosse"
        '
        'llblmilwaukee
        '
        Me.llblmilwaukee.AutoSize = True
        Me.llblmilwaukee.Location = New System.Drawing.Point(501, 598)
        Me.llblmilwaukee.Name = "llblmilwaukee"
        Me.llblmilwaukee.Size = New System.Drawing.Size(83, 20)
        Me.llblmilwaukee.TabIndex = 234
        Me.llblmilwaukee.TabStop = True
        Me.llblmilwaukee.Text = "Milwaukee"
        '
        'llblmadison
        '
        Me.llblmadison.AutoSize = True
        Me.llblmadison.Location = New System.Drawing.Point(341, 577)
        Me.llblmadison.Name = "llblmadison"
        Me.llblmadison.Size = New System.Drawing.Size(69, 20)
        Me.llblmadison.TabIndex = 233
        Me.llblmadison.TabStop = True
        Me.llblmadison.Text = "Madison"
        '
        'llblhuntington
        '
        Me.llblhuntington.AutoSize = True
        Me.llblhuntington.Location = New System.Drawing.Point(75, 456)
        Me.llblhuntington.Name = "llblhuntington"
        Me.llblhuntington.Size = New System.Drawing.Size(88, 20)
        Me.llblhuntington.TabIndex = 232
        Me.llblhuntington.TabStop = True
        Me.llblhuntington.Text = "Huntington"
        '
        'llblelkins
        '
        Me.llblelkins.AutoSize = True
        Me.llblelkins.Location = New System.Drawing.Point(437, 355)
        Me.llblelkins.Name = "llblelkins"
        Me.llblelkins.Size = New System.Drawing.Size(51, 20)
        Me.llblelkins.TabIndex = 231
        Me.llblelkins.TabStop = True
        Me.llblelkins.Text = "Elkins"
        '
        'llblcharlestonwv
        '
        Me.llblcharlestonwv.AutoSize = True
        Me.llblcharlestonwv.Location = New System.Drawing.Point(203, 425)
        Me.llblcharlestonwv.Name = "llblcharlestonwv"
        Me.llblcharlestonwv.Size = New System.Drawing.Size(86, 20)
        Me.llblcharlestonwv.TabIndex = 230
        Me.llblcharlestonwv.TabStop = True
        Me.llblcharlestonwv.Text = "Charleston"
        '
        'llblspokane
        '
        Me.llblspokane.AutoSize = True
        Me.llblspokane.Location = New System.Drawing.Point(608, 263)
        Me.llblspokane.Name = "llblspokane"
        Me.llblspokane.Size = New System.Drawing.Size(73, 20)
        Me.llblspokane.TabIndex = 229
        Me.llblspokane.TabStop = True
        Me.llblspokane.Text = "Spokane"
        '
        'llblyakima
        '
        Me.llblyakima.AutoSize = True
        Me.llblyakima.Location = New System.Drawing.Point(437, 405)
        Me.llblyakima.Name = "llblyakima"
        Me.llblyakima.Size = New System.Drawing.Size(62, 20)
        Me.llblyakima.TabIndex = 228
        Me.llblyakima.TabStop = True
        Me.llblyakima.Text = "Yakima"
        '
        'llblquillayute
        '
        Me.llblquillayute.AutoSize = True
        Me.llblquillayute.Location = New System.Drawing.Point(85, 263)
        Me.llblquillayute.Name = "llblquillayute"
        Me.llblquillayute.Size = New System.Drawing.Size(78, 20)
        Me.llblquillayute.TabIndex = 227
        Me.llblquillayute.TabStop = True
        Me.llblquillayute.Text = "Quillayute"
        '
        'llblolympia
        '
        Me.llblolympia.AutoSize = True
        Me.llblolympia.Location = New System.Drawing.Point(192, 376)
        Me.llblolympia.Name = "llblolympia"
        Me.llblolympia.Size = New System.Drawing.Size(65, 20)
        Me.llblolympia.TabIndex = 226
        Me.llblolympia.TabStop = True
        Me.llblolympia.Text = "Olympia"
        '
        'llblseattle
        '
        Me.llblseattle.AutoSize = True
        Me.llblseattle.Location = New System.Drawing.Point(277, 263)
        Me.llblseattle.Name = "llblseattle"
        Me.llblseattle.Size = New System.Drawing.Size(60, 20)
        Me.llblseattle.TabIndex = 225
        Me.llblseattle.TabStop = True
        Me.llblseattle.Text = "Seattle"
        '
        'llblsterling
        '
        Me.llblsterling.AutoSize = True
        Me.llblsterling.Location = New System.Drawing.Point(523, 232)
        Me.llblsterling.Name = "llblsterling"
        Me.llblsterling.Size = New System.Drawing.Size(63, 20)
        Me.llblsterling.TabIndex = 224
        Me.llblsterling.TabStop = True
        Me.llblsterling.Text = "Sterling"
        '
        'llblnorfolkva
        '
        Me.llblnorfolkva.AutoSize = True
        Me.llblnorfolkva.Location = New System.Drawing.Point(640, 466)
        Me.llblnorfolkva.Name = "llblnorfolkva"
        Me.llblnorfolkva.Size = New System.Drawing.Size(59, 20)
        Me.llblnorfolkva.TabIndex = 223
        Me.llblnorfolkva.TabStop = True
        Me.llblnorfolkva.Text = "Norfolk"
        '
        'llblrichmond
        '
        Me.llblrichmond.AutoSize = True
        Me.llblrichmond.Location = New System.Drawing.Point(523, 415)
        Me.llblrichmond.Name = "llblrichmond"
        Me.llblrichmond.Size = New System.Drawing.Size(81, 20)
        Me.llblrichmond.TabIndex = 222
        Me.llblrichmond.TabStop = True
        Me.llblrichmond.Text = "Richmond"
        '
        'llbllynchburg
        '
        Me.llbllynchburg.AutoSize = True
        Me.llbllynchburg.Location = New System.Drawing.Point(416, 365)
        Me.llbllynchburg.Name = "llbllynchburg"
        Me.llbllynchburg.Size = New System.Drawing.Size(83, 20)
        Me.llbllynchburg.TabIndex = 221
        Me.llbllynchburg.TabStop = True
        Me.llbllynchburg.Text = "Lynchburg"
        '
        'llblroanoke
        '
        Me.llblroanoke.AutoSize = True
        Me.llblroanoke.Location = New System.Drawing.Point(288, 425)
        Me.llblroanoke.Name = "llblroanoke"
        Me.llblroanoke.Size = New System.Drawing.Size(74, 20)
        Me.llblroanoke.TabIndex = 220
        Me.llblroanoke.TabStop = True
        Me.llblroanoke.Text = "Roanoke"
        '
        'llblburlington
        '
        Me.llblburlington.AutoSize = True
        Me.llblburlington.Location = New System.Drawing.Point(267, 172)
        Me.llblburlington.Name = "llblburlington"
        Me.llblburlington.Size = New System.Drawing.Size(81, 20)
        Me.llblburlington.TabIndex = 219
        Me.llblburlington.TabStop = True
        Me.llblburlington.Text = "Burlington"
        '
        'llblbristol
        '
        Me.llblbristol.AutoSize = True
        Me.llblbristol.Location = New System.Drawing.Point(651, 263)
        Me.llblbristol.Name = "llblbristol"
        Me.llblbristol.Size = New System.Drawing.Size(53, 20)
        Me.llblbristol.TabIndex = 218
        Me.llblbristol.TabStop = True
        Me.llblbristol.Text = "Bristol"
        '
        'llblchattanooga
        '
        Me.llblchattanooga.AutoSize = True
        Me.llblchattanooga.Location = New System.Drawing.Point(363, 405)
        Me.llblchattanooga.Name = "llblchattanooga"
        Me.llblchattanooga.Size = New System.Drawing.Size(102, 20)
        Me.llblchattanooga.TabIndex = 217
        Me.llblchattanooga.TabStop = True
        Me.llblchattanooga.Text = "Chattanooga"
        '
        'llblknoxville
        '
        Me.llblknoxville.AutoSize = True
        Me.llblknoxville.Location = New System.Drawing.Point(459, 304)
        Me.llblknoxville.Name = "llblknoxville"
        Me.llblknoxville.Size = New System.Drawing.Size(69, 20)
        Me.llblknoxville.TabIndex = 216
        Me.llblknoxville.TabStop = True
        Me.llblknoxville.Text = "Knoxville"
        '
        'llblnashville
        '
        Me.llblnashville.AutoSize = True
        Me.llblnashville.Location = New System.Drawing.Point(203, 284)
        Me.llblnashville.Name = "llblnashville"
        Me.llblnashville.Size = New System.Drawing.Size(71, 20)
        Me.llblnashville.TabIndex = 215
        Me.llblnashville.TabStop = True
        Me.llblnashville.Text = "Nashville"
        '
        'llblmemphis
        '
        Me.llblmemphis.AutoSize = True
        Me.llblmemphis.Location = New System.Drawing.Point(64, 405)
        Me.llblmemphis.Name = "llblmemphis"
        Me.llblmemphis.Size = New System.Drawing.Size(73, 20)
        Me.llblmemphis.TabIndex = 214
        Me.llblmemphis.TabStop = True
        Me.llblmemphis.Text = "Memphis"
        '
        'llblrapidcity
        '
        Me.llblrapidcity.AutoSize = True
        Me.llblrapidcity.Location = New System.Drawing.Point(128, 324)
        Me.llblrapidcity.Name = "llblrapidcity"
        Me.llblrapidcity.Size = New System.Drawing.Size(81, 20)
        Me.llblrapidcity.TabIndex = 213
        Me.llblrapidcity.TabStop = True
        Me.llblrapidcity.Text = "Rapid City"
        '
        'llblpierre
        '
        Me.llblpierre.AutoSize = True
        Me.llblpierre.Location = New System.Drawing.Point(309, 284)
        Me.llblpierre.Name = "llblpierre"
        Me.llblpierre.Size = New System.Drawing.Size(50, 20)
        Me.llblpierre.TabIndex = 212
        Me.llblpierre.TabStop = True
        Me.llblpierre.Text = "Pierre"
        '
        'llblhuron
        '
        Me.llblhuron.AutoSize = True
        Me.llblhuron.Location = New System.Drawing.Point(533, 294)
        Me.llblhuron.Name = "llblhuron"
        Me.llblhuron.Size = New System.Drawing.Size(53, 20)
        Me.llblhuron.TabIndex = 211
        Me.llblhuron.TabStop = True
        Me.llblhuron.Text = "Huron"
        '
        'llblsiouxfalls
        '
        Me.llblsiouxfalls.AutoSize = True
        Me.llblsiouxfalls.Location = New System.Drawing.Point(576, 395)
        Me.llblsiouxfalls.Name = "llblsiouxfalls"
        Me.llblsiouxfalls.Size = New System.Drawing.Size(85, 20)
        Me.llblsiouxfalls.TabIndex = 210
        Me.llblsiouxfalls.TabStop = True
        Me.llblsiouxfalls.Text = "Sioux Falls"
        '
        'llblgreenville
        '
        Me.llblgreenville.AutoSize = True
        Me.llblgreenville.Location = New System.Drawing.Point(171, 121)
        Me.llblgreenville.Name = "llblgreenville"
        Me.llblgreenville.Size = New System.Drawing.Size(79, 20)
        Me.llblgreenville.TabIndex = 209
        Me.llblgreenville.TabStop = True
        Me.llblgreenville.Text = "Greenville"
        '
        'llblcolumbiasc
        '
        Me.llblcolumbiasc.AutoSize = True
        Me.llblcolumbiasc.Location = New System.Drawing.Point(373, 253)
        Me.llblcolumbiasc.Name = "llblcolumbiasc"
        Me.llblcolumbiasc.Size = New System.Drawing.Size(75, 20)
        Me.llblcolumbiasc.TabIndex = 208
        Me.llblcolumbiasc.TabStop = True
        Me.llblcolumbiasc.Text = "Columbia"
        '
        'llblcharleston
        '
        Me.llblcharleston.AutoSize = True
        Me.llblcharleston.Location = New System.Drawing.Point(480, 425)
        Me.llblcharleston.Name = "llblcharleston"
        Me.llblcharleston.Size = New System.Drawing.Size(86, 20)
        Me.llblcharleston.TabIndex = 207
        Me.llblcharleston.TabStop = True
        Me.llblcharleston.Text = "Charleston"
        '
        'llblprovidence
        '
        Me.llblprovidence.AutoSize = True
        Me.llblprovidence.Location = New System.Drawing.Point(331, 183)
        Me.llblprovidence.Name = "llblprovidence"
        Me.llblprovidence.Size = New System.Drawing.Size(87, 20)
        Me.llblprovidence.TabIndex = 206
        Me.llblprovidence.TabStop = True
        Me.llblprovidence.Text = "Providence"
        '
        'llblsanjuan
        '
        Me.llblsanjuan.AutoSize = True
        Me.llblsanjuan.Location = New System.Drawing.Point(544, 243)
        Me.llblsanjuan.Name = "llblsanjuan"
        Me.llblsanjuan.Size = New System.Drawing.Size(77, 20)
        Me.llblsanjuan.TabIndex = 205
        Me.llblsanjuan.TabStop = True
        Me.llblsanjuan.Text = "San Juan"
        '
        'llblwilkesbarre
        '
        Me.llblwilkesbarre.AutoSize = True
        Me.llblwilkesbarre.Location = New System.Drawing.Point(576, 273)
        Me.llblwilkesbarre.Name = "llblwilkesbarre"
        Me.llblwilkesbarre.Size = New System.Drawing.Size(99, 20)
        Me.llblwilkesbarre.TabIndex = 204
        Me.llblwilkesbarre.TabStop = True
        Me.llblwilkesbarre.Text = "Wilkes-Barre"
        '
        'llblwilliamsport
        '
        Me.llblwilliamsport.AutoSize = True
        Me.llblwilliamsport.Location = New System.Drawing.Point(373, 314)
        Me.llblwilliamsport.Name = "llblwilliamsport"
        Me.llblwilliamsport.Size = New System.Drawing.Size(94, 20)
        Me.llblwilliamsport.TabIndex = 203
        Me.llblwilliamsport.TabStop = True
        Me.llblwilliamsport.Text = "Williamsport"
        '
        'llblallentown
        '
        Me.llblallentown.AutoSize = True
        Me.llblallentown.Location = New System.Drawing.Point(608, 425)
        Me.llblallentown.Name = "llblallentown"
        Me.llblallentown.Size = New System.Drawing.Size(78, 20)
        Me.llblallentown.TabIndex = 202
        Me.llblallentown.TabStop = True
        Me.llblallentown.Text = "Allentown"
        '
        'llblharrisburg
        '
        Me.llblharrisburg.AutoSize = True
        Me.llblharrisburg.Location = New System.Drawing.Point(427, 476)
        Me.llblharrisburg.Name = "llblharrisburg"
        Me.llblharrisburg.Size = New System.Drawing.Size(83, 20)
        Me.llblharrisburg.TabIndex = 201
        Me.llblharrisburg.TabStop = True
        Me.llblharrisburg.Text = "Harrisburg"
        '
        'llblphiladelphia
        '
        Me.llblphiladelphia.AutoSize = True
        Me.llblphiladelphia.Location = New System.Drawing.Point(672, 536)
        Me.llblphiladelphia.Name = "llblphiladelphia"
        Me.llblphiladelphia.Size = New System.Drawing.Size(94, 20)
        Me.llblphiladelphia.TabIndex = 200
        Me.llblphiladelphia.TabStop = True
        Me.llblphiladelphia.Text = "Philadelphia"
        '
        'llblpittsburgh
        '
        Me.llblpittsburgh.AutoSize = True
        Me.llblpittsburgh.Location = New System.Drawing.Point(128, 415)
        Me.llblpittsburgh.Name = "llblpittsburgh"
        Me.llblpittsburgh.Size = New System.Drawing.Size(81, 20)
        Me.llblpittsburgh.TabIndex = 199
        Me.llblpittsburgh.TabStop = True
        Me.llblpittsburgh.Text = "Pittsburgh"
        '
        'llblbradford
        '
        Me.llblbradford.AutoSize = True
        Me.llblbradford.Location = New System.Drawing.Point(235, 224)
        Me.llblbradford.Name = "llblbradford"
        Me.llblbradford.Size = New System.Drawing.Size(71, 20)
        Me.llblbradford.TabIndex = 198
        Me.llblbradford.TabStop = True
        Me.llblbradford.Text = "Bradford"
        '
        'llblerie
        '
        Me.llblerie.AutoSize = True
        Me.llblerie.Location = New System.Drawing.Point(96, 203)
        Me.llblerie.Name = "llblerie"
        Me.llblerie.Size = New System.Drawing.Size(37, 20)
        Me.llblerie.TabIndex = 197
        Me.llblerie.TabStop = True
        Me.llblerie.Text = "Erie"
        '
        'llblnorthbend
        '
        Me.llblnorthbend.AutoSize = True
        Me.llblnorthbend.Location = New System.Drawing.Point(85, 425)
        Me.llblnorthbend.Name = "llblnorthbend"
        Me.llblnorthbend.Size = New System.Drawing.Size(90, 20)
        Me.llblnorthbend.TabIndex = 196
        Me.llblnorthbend.TabStop = True
        Me.llblnorthbend.Text = "North Bend"
        '
        'llblpendleton
        '
        Me.llblpendleton.AutoSize = True
        Me.llblpendleton.Location = New System.Drawing.Point(512, 193)
        Me.llblpendleton.Name = "llblpendleton"
        Me.llblpendleton.Size = New System.Drawing.Size(81, 20)
        Me.llblpendleton.TabIndex = 195
        Me.llblpendleton.TabStop = True
        Me.llblpendleton.Text = "Pendleton"
        '
        'llblburns
        '
        Me.llblburns.AutoSize = True
        Me.llblburns.Location = New System.Drawing.Point(501, 446)
        Me.llblburns.Name = "llblburns"
        Me.llblburns.Size = New System.Drawing.Size(51, 20)
        Me.llblburns.TabIndex = 194
        Me.llblburns.TabStop = True
        Me.llblburns.Text = "Burns"
        '
        'llblredmond
        '
        Me.llblredmond.AutoSize = True
        Me.llblredmond.Location = New System.Drawing.Point(341, 304)
        Me.llblredmond.Name = "llblredmond"
        Me.llblredmond.Size = New System.Drawing.Size(79, 20)
        Me.llblredmond.TabIndex = 193
        Me.llblredmond.TabStop = True
        Me.llblredmond.Text = "Redmond"
        '
        'llblmedford
        '
        Me.llblmedford.AutoSize = True
        Me.llblmedford.Location = New System.Drawing.Point(256, 536)
        Me.llblmedford.Name = "llblmedford"
        Me.llblmedford.Size = New System.Drawing.Size(68, 20)
        Me.llblmedford.TabIndex = 192
        Me.llblmedford.TabStop = True
        Me.llblmedford.Text = "Medford"
        '
        'llbleugene
        '
        Me.llbleugene.AutoSize = True
        Me.llbleugene.Location = New System.Drawing.Point(181, 355)
        Me.llbleugene.Name = "llbleugene"
        Me.llbleugene.Size = New System.Drawing.Size(65, 20)
        Me.llbleugene.TabIndex = 191
        Me.llbleugene.TabStop = True
        Me.llbleugene.Text = "Eugene"
        '
        'llblsalem
        '
        Me.llblsalem.AutoSize = True
        Me.llblsalem.Location = New System.Drawing.Point(203, 243)
        Me.llblsalem.Name = "llblsalem"
        Me.llblsalem.Size = New System.Drawing.Size(54, 20)
        Me.llblsalem.TabIndex = 190
        Me.llblsalem.TabStop = True
        Me.llblsalem.Text = "Salem"
        '
        'llblportlandor
        '
        Me.llblportlandor.AutoSize = True
        Me.llblportlandor.Location = New System.Drawing.Point(117, 172)
        Me.llblportlandor.Name = "llblportlandor"
        Me.llblportlandor.Size = New System.Drawing.Size(68, 20)
        Me.llblportlandor.TabIndex = 189
        Me.llblportlandor.TabStop = True
        Me.llblportlandor.Text = "Portland"
        '
        'llblastoria
        '
        Me.llblastoria.AutoSize = True
        Me.llblastoria.Location = New System.Drawing.Point(32, 142)
        Me.llblastoria.Name = "llblastoria"
        Me.llblastoria.Size = New System.Drawing.Size(59, 20)
        Me.llblastoria.TabIndex = 188
        Me.llblastoria.TabStop = True
        Me.llblastoria.Text = "Astoria"
        '
        'llbltulsa
        '
        Me.llbltulsa.AutoSize = True
        Me.llbltulsa.Location = New System.Drawing.Point(619, 263)
        Me.llbltulsa.Name = "llbltulsa"
        Me.llbltulsa.Size = New System.Drawing.Size(47, 20)
        Me.llbltulsa.TabIndex = 187
        Me.llbltulsa.TabStop = True
        Me.llbltulsa.Text = "Tulsa"
        '
        'llbloklahomacity
        '
        Me.llbloklahomacity.AutoSize = True
        Me.llbloklahomacity.Location = New System.Drawing.Point(405, 324)
        Me.llbloklahomacity.Name = "llbloklahomacity"
        Me.llbloklahomacity.Size = New System.Drawing.Size(111, 20)
        Me.llbloklahomacity.TabIndex = 186
        Me.llbloklahomacity.TabStop = True
        Me.llbloklahomacity.Text = "Oklahoma City"
        '
        'llblyoungstown
        '
        Me.llblyoungstown.AutoSize = True
        Me.llblyoungstown.Location = New System.Drawing.Point(576, 203)
        Me.llblyoungstown.Name = "llblyoungstown"
        Me.llblyoungstown.Size = New System.Drawing.Size(98, 20)
        Me.llblyoungstown.TabIndex = 185
        Me.llblyoungstown.TabStop = True
        Me.llblyoungstown.Text = "Youngstown"
        '
        'llblakron
        '
        Me.llblakron.AllowDrop = True
        Me.llblakron.AutoSize = True
        Me.llblakron.Location = New System.Drawing.Point(469, 183)
        Me.llblakron.Name = "llblakron"
        Me.llblakron.Size = New System.Drawing.Size(51, 20)
        Me.llblakron.TabIndex = 184
        Me.llblakron.TabStop = True
        Me.llblakron.Text = "Akron"
        '
        'llblcleveland
        '
        Me.llblcleveland.AutoSize = True
        Me.llblcleveland.Location = New System.Drawing.Point(533, 132)
        Me.llblcleveland.Name = "llblcleveland"
        Me.llblcleveland.Size = New System.Drawing.Size(78, 20)
        Me.llblcleveland.TabIndex = 183
        Me.llblcleveland.TabStop = True
        Me.llblcleveland.Text = "Cleveland"
        '
        'llbltoledo
        '
        Me.llbltoledo.AutoSize = True
        Me.llbltoledo.Location = New System.Drawing.Point(235, 121)
        Me.llbltoledo.Name = "llbltoledo"
        Me.llbltoledo.Size = New System.Drawing.Size(57, 20)
        Me.llbltoledo.TabIndex = 182
        Me.llbltoledo.TabStop = True
        Me.llbltoledo.Text = "Toledo"
        '
        'llbldayton
        '
        Me.llbldayton.AutoSize = True
        Me.llbldayton.Location = New System.Drawing.Point(171, 425)
        Me.llbldayton.Name = "llbldayton"
        Me.llbldayton.Size = New System.Drawing.Size(60, 20)
        Me.llbldayton.TabIndex = 181
        Me.llbldayton.TabStop = True
        Me.llbldayton.Text = "Dayton"
        '
        'llblcolumbusoh
        '
        Me.llblcolumbusoh.AutoSize = True
        Me.llblcolumbusoh.Location = New System.Drawing.Point(320, 376)
        Me.llblcolumbusoh.Name = "llblcolumbusoh"
        Me.llblcolumbusoh.Size = New System.Drawing.Size(80, 20)
        Me.llblcolumbusoh.TabIndex = 180
        Me.llblcolumbusoh.TabStop = True
        Me.llblcolumbusoh.Text = "Columbus"
        '
        'llblmansfield
        '
        Me.llblmansfield.AutoSize = True
        Me.llblmansfield.Location = New System.Drawing.Point(352, 273)
        Me.llblmansfield.Name = "llblmansfield"
        Me.llblmansfield.Size = New System.Drawing.Size(72, 20)
        Me.llblmansfield.TabIndex = 179
        Me.llblmansfield.TabStop = True
        Me.llblmansfield.Text = "Mansield"
        '
        'llblbuffalo
        '
        Me.llblbuffalo.AutoSize = True
        Me.llblbuffalo.Location = New System.Drawing.Point(139, 365)
        Me.llblbuffalo.Name = "llblbuffalo"
        Me.llblbuffalo.Size = New System.Drawing.Size(60, 20)
        Me.llblbuffalo.TabIndex = 178
        Me.llblbuffalo.TabStop = True
        Me.llblbuffalo.Text = "Buffalo"
        '
        'llblrochesterny
        '
        Me.llblrochesterny.AutoSize = True
        Me.llblrochesterny.Location = New System.Drawing.Point(224, 335)
        Me.llblrochesterny.Name = "llblrochesterny"
        Me.llblrochesterny.Size = New System.Drawing.Size(83, 20)
        Me.llblrochesterny.TabIndex = 177
        Me.llblrochesterny.TabStop = True
        Me.llblrochesterny.Text = "Rochester"
        '
        'llblmassena
        '
        Me.llblmassena.AutoSize = True
        Me.llblmassena.Location = New System.Drawing.Point(469, 152)
        Me.llblmassena.Name = "llblmassena"
        Me.llblmassena.Size = New System.Drawing.Size(74, 20)
        Me.llblmassena.TabIndex = 176
        Me.llblmassena.TabStop = True
        Me.llblmassena.Text = "Massena"
        '
        'llblsyracuse
        '
        Me.llblsyracuse.AutoSize = True
        Me.llblsyracuse.Location = New System.Drawing.Point(363, 324)
        Me.llblsyracuse.Name = "llblsyracuse"
        Me.llblsyracuse.Size = New System.Drawing.Size(75, 20)
        Me.llblsyracuse.TabIndex = 175
        Me.llblsyracuse.TabStop = True
        Me.llblsyracuse.Text = "Syracuse"
        '
        'llblalbany
        '
        Me.llblalbany.AutoSize = True
        Me.llblalbany.Location = New System.Drawing.Point(544, 324)
        Me.llblalbany.Name = "llblalbany"
        Me.llblalbany.Size = New System.Drawing.Size(57, 20)
        Me.llblalbany.TabIndex = 174
        Me.llblalbany.TabStop = True
        Me.llblalbany.Text = "Albany"
        '
        'llblbinghamton
        '
        Me.llblbinghamton.AutoSize = True
        Me.llblbinghamton.Location = New System.Drawing.Point(299, 415)
        Me.llblbinghamton.Name = "llblbinghamton"
        Me.llblbinghamton.Size = New System.Drawing.Size(95, 20)
        Me.llblbinghamton.TabIndex = 173
        Me.llblbinghamton.TabStop = True
        Me.llblbinghamton.Text = "Binghamton"
        '
        'llblnewyorkcity
        '
        Me.llblnewyorkcity.AutoSize = True
        Me.llblnewyorkcity.Location = New System.Drawing.Point(437, 557)
        Me.llblnewyorkcity.Name = "llblnewyorkcity"
        Me.llblnewyorkcity.Size = New System.Drawing.Size(107, 20)
        Me.llblnewyorkcity.TabIndex = 172
        Me.llblnewyorkcity.TabStop = True
        Me.llblnewyorkcity.Text = "New York City"
        '
        'llbltucumcari
        '
        Me.llbltucumcari.AutoSize = True
        Me.llbltucumcari.Location = New System.Drawing.Point(533, 253)
        Me.llbltucumcari.Name = "llbltucumcari"
        Me.llbltucumcari.Size = New System.Drawing.Size(82, 20)
        Me.llbltucumcari.TabIndex = 171
        Me.llbltucumcari.TabStop = True
        Me.llbltucumcari.Text = "Tucumcari"
        '
        'llblalbuquerque
        '
        Me.llblalbuquerque.AutoSize = True
        Me.llblalbuquerque.Location = New System.Drawing.Point(213, 263)
        Me.llblalbuquerque.Name = "llblalbuquerque"
        Me.llblalbuquerque.Size = New System.Drawing.Size(100, 20)
        Me.llblalbuquerque.TabIndex = 170
        Me.llblalbuquerque.TabStop = True
        Me.llblalbuquerque.Text = "Albuquerque"
        '
        'llblatlanticcity
        '
        Me.llblatlanticcity.AutoSize = True
        Me.llblatlanticcity.Location = New System.Drawing.Point(427, 536)
        Me.llblatlanticcity.Name = "llblatlanticcity"
        Me.llblatlanticcity.Size = New System.Drawing.Size(92, 20)
        Me.llblatlanticcity.TabIndex = 169
        Me.llblatlanticcity.TabStop = True
        Me.llblatlanticcity.Text = "Atlantic City"
        '
        'llblnewark
        '
        Me.llblnewark.AutoSize = True
        Me.llblnewark.Location = New System.Drawing.Point(427, 172)
        Me.llblnewark.Name = "llblnewark"
        Me.llblnewark.Size = New System.Drawing.Size(62, 20)
        Me.llblnewark.TabIndex = 168
        Me.llblnewark.TabStop = True
        Me.llblnewark.Text = "Newark"
        '
        'llblely
        '
        Me.llblely.AutoSize = True
        Me.llblely.Location = New System.Drawing.Point(544, 273)
        Me.llblely.Name = "llblely"
        Me.llblely.Size = New System.Drawing.Size(30, 20)
        Me.llblely.TabIndex = 167
        Me.llblely.TabStop = True
        Me.llblely.Text = "Ely"
        '
        'llbltonopah
        '
        Me.llbltonopah.AutoSize = True
        Me.llbltonopah.Location = New System.Drawing.Point(373, 384)
        Me.llbltonopah.Name = "llbltonopah"
        Me.llbltonopah.Size = New System.Drawing.Size(72, 20)
        Me.llbltonopah.TabIndex = 166
        Me.llbltonopah.TabStop = True
        Me.llbltonopah.Text = "Tonopah"
        '
        'llblreno
        '
        Me.llblreno.AutoSize = True
        Me.llblreno.Location = New System.Drawing.Point(235, 273)
        Me.llblreno.Name = "llblreno"
        Me.llblreno.Size = New System.Drawing.Size(48, 20)
        Me.llblreno.TabIndex = 165
        Me.llblreno.TabStop = True
        Me.llblreno.Text = "Reno"
        '
        'llblwinnemucca
        '
        Me.llblwinnemucca.AutoSize = True
        Me.llblwinnemucca.Location = New System.Drawing.Point(256, 101)
        Me.llblwinnemucca.Name = "llblwinnemucca"
        Me.llblwinnemucca.Size = New System.Drawing.Size(101, 20)
        Me.llblwinnemucca.TabIndex = 164
        Me.llblwinnemucca.TabStop = True
        Me.llblwinnemucca.Text = "Winnemucca"
        '
        'llblelko
        '
        Me.llblelko.AutoSize = True
        Me.llblelko.Location = New System.Drawing.Point(501, 132)
        Me.llblelko.Name = "llblelko"
        Me.llblelko.Size = New System.Drawing.Size(40, 20)
        Me.llblelko.TabIndex = 163
        Me.llblelko.TabStop = True
        Me.llblelko.Text = "Elko"
        '
        'llbllasvegas
        '
        Me.llbllasvegas.AutoSize = True
        Me.llbllasvegas.Location = New System.Drawing.Point(480, 487)
        Me.llbllasvegas.Name = "llbllasvegas"
        Me.llbllasvegas.Size = New System.Drawing.Size(85, 20)
        Me.llbllasvegas.TabIndex = 162
        Me.llbllasvegas.TabStop = True
        Me.llbllasvegas.Text = "Las Vegas"
        '
        'llblguam
        '
        Me.llblguam.AutoSize = True
        Me.llblguam.Location = New System.Drawing.Point(352, 335)
        Me.llblguam.Name = "llblguam"
        Me.llblguam.Size = New System.Drawing.Size(53, 20)
        Me.llblguam.TabIndex = 161
        Me.llblguam.TabStop = True
        Me.llblguam.Text = "Guam"
        '
        'llbltucson
        '
        Me.llbltucson.AutoSize = True
        Me.llbltucson.Location = New System.Drawing.Point(480, 517)
        Me.llbltucson.Name = "llbltucson"
        Me.llbltucson.Size = New System.Drawing.Size(61, 20)
        Me.llbltucson.TabIndex = 46
        Me.llbltucson.TabStop = True
        Me.llbltucson.Text = "Tucson"
        '
        'llblminot
        '
        Me.llblminot.AutoSize = True
        Me.llblminot.Location = New System.Drawing.Point(235, 213)
        Me.llblminot.Name = "llblminot"
        Me.llblminot.Size = New System.Drawing.Size(48, 20)
        Me.llblminot.TabIndex = 160
        Me.llblminot.TabStop = True
        Me.llblminot.Text = "Minot"
        '
        'llblfargo
        '
        Me.llblfargo.AutoSize = True
        Me.llblfargo.Location = New System.Drawing.Point(608, 415)
        Me.llblfargo.Name = "llblfargo"
        Me.llblfargo.Size = New System.Drawing.Size(51, 20)
        Me.llblfargo.TabIndex = 159
        Me.llblfargo.TabStop = True
        Me.llblfargo.Text = "Fargo"
        '
        'llblbismarck
        '
        Me.llblbismarck.AutoSize = True
        Me.llblbismarck.Location = New System.Drawing.Point(256, 395)
        Me.llblbismarck.Name = "llblbismarck"
        Me.llblbismarck.Size = New System.Drawing.Size(74, 20)
        Me.llblbismarck.TabIndex = 158
        Me.llblbismarck.TabStop = True
        Me.llblbismarck.Text = "Bismarck"
        '
        'llblcapehatteras
        '
        Me.llblcapehatteras.AutoSize = True
        Me.llblcapehatteras.Location = New System.Drawing.Point(608, 294)
        Me.llblcapehatteras.Name = "llblcapehatteras"
        Me.llblcapehatteras.Size = New System.Drawing.Size(113, 20)
        Me.llblcapehatteras.TabIndex = 157
        Me.llblcapehatteras.TabStop = True
        Me.llblcapehatteras.Text = "Cape Hatteras"
        '
        'llblwilmingtonnc
        '
        Me.llblwilmingtonnc.AutoSize = True
        Me.llblwilmingtonnc.Location = New System.Drawing.Point(576, 456)
        Me.llblwilmingtonnc.Name = "llblwilmingtonnc"
        Me.llblwilmingtonnc.Size = New System.Drawing.Size(87, 20)
        Me.llblwilmingtonnc.TabIndex = 156
        Me.llblwilmingtonnc.TabStop = True
        Me.llblwilmingtonnc.Text = "Wilmington"
        '
        'llblraleigh
        '
        Me.llblraleigh.AutoSize = True
        Me.llblraleigh.Location = New System.Drawing.Point(469, 304)
        Me.llblraleigh.Name = "llblraleigh"
        Me.llblraleigh.Size = New System.Drawing.Size(63, 20)
        Me.llblraleigh.TabIndex = 155
        Me.llblraleigh.TabStop = True
        Me.llblraleigh.Text = "Raleigh"
        '
        'llblgreensboro
        '
        Me.llblgreensboro.AutoSize = True
        Me.llblgreensboro.Location = New System.Drawing.Point(299, 243)
        Me.llblgreensboro.Name = "llblgreensboro"
        Me.llblgreensboro.Size = New System.Drawing.Size(94, 20)
        Me.llblgreensboro.TabIndex = 154
        Me.llblgreensboro.TabStop = True
        Me.llblgreensboro.Text = "Greensboro"
        '
        'llblcharlotte
        '
        Me.llblcharlotte.AutoSize = True
        Me.llblcharlotte.Location = New System.Drawing.Point(331, 355)
        Me.llblcharlotte.Name = "llblcharlotte"
        Me.llblcharlotte.Size = New System.Drawing.Size(74, 20)
        Me.llblcharlotte.TabIndex = 153
        Me.llblcharlotte.TabStop = True
        Me.llblcharlotte.Text = "Charlotte"
        '
        'llblasheville
        '
        Me.llblasheville.AutoSize = True
        Me.llblasheville.Location = New System.Drawing.Point(203, 294)
        Me.llblasheville.Name = "llblasheville"
        Me.llblasheville.Size = New System.Drawing.Size(71, 20)
        Me.llblasheville.TabIndex = 152
        Me.llblasheville.TabStop = True
        Me.llblasheville.Text = "Asheville"
        '
        'llblconcord
        '
        Me.llblconcord.AutoSize = True
        Me.llblconcord.Location = New System.Drawing.Point(320, 547)
        Me.llblconcord.Name = "llblconcord"
        Me.llblconcord.Size = New System.Drawing.Size(69, 20)
        Me.llblconcord.TabIndex = 151
        Me.llblconcord.TabStop = True
        Me.llblconcord.Text = "Concord"
        '
        'llblscottsbluff
        '
        Me.llblscottsbluff.AutoSize = True
        Me.llblscottsbluff.Location = New System.Drawing.Point(64, 284)
        Me.llblscottsbluff.Name = "llblscottsbluff"
        Me.llblscottsbluff.Size = New System.Drawing.Size(86, 20)
        Me.llblscottsbluff.TabIndex = 150
        Me.llblscottsbluff.TabStop = True
        Me.llblscottsbluff.Text = "Scottsbluff"
        '
        'llblnorthplatte
        '
        Me.llblnorthplatte.AutoSize = True
        Me.llblnorthplatte.Location = New System.Drawing.Point(235, 355)
        Me.llblnorthplatte.Name = "llblnorthplatte"
        Me.llblnorthplatte.Size = New System.Drawing.Size(93, 20)
        Me.llblnorthplatte.TabIndex = 149
        Me.llblnorthplatte.TabStop = True
        Me.llblnorthplatte.Text = "North Platte"
        '
        'llblnorfolk
        '
        Me.llblnorfolk.AutoSize = True
        Me.llblnorfolk.Location = New System.Drawing.Point(501, 284)
        Me.llblnorfolk.Name = "llblnorfolk"
        Me.llblnorfolk.Size = New System.Drawing.Size(59, 20)
        Me.llblnorfolk.TabIndex = 148
        Me.llblnorfolk.TabStop = True
        Me.llblnorfolk.Text = "Norfolk"
        '
        'llblomaha
        '
        Me.llblomaha.AutoSize = True
        Me.llblomaha.Location = New System.Drawing.Point(629, 384)
        Me.llblomaha.Name = "llblomaha"
        Me.llblomaha.Size = New System.Drawing.Size(61, 20)
        Me.llblomaha.TabIndex = 147
        Me.llblomaha.TabStop = True
        Me.llblomaha.Text = "Omaha"
        '
        'llblgrandisland
        '
        Me.llblgrandisland.AutoSize = True
        Me.llblgrandisland.Location = New System.Drawing.Point(459, 425)
        Me.llblgrandisland.Name = "llblgrandisland"
        Me.llblgrandisland.Size = New System.Drawing.Size(101, 20)
        Me.llblgrandisland.TabIndex = 146
        Me.llblgrandisland.TabStop = True
        Me.llblgrandisland.Text = "Grand Island"
        '
        'llblmissoula
        '
        Me.llblmissoula.AutoSize = True
        Me.llblmissoula.Location = New System.Drawing.Point(117, 314)
        Me.llblmissoula.Name = "llblmissoula"
        Me.llblmissoula.Size = New System.Drawing.Size(71, 20)
        Me.llblmissoula.TabIndex = 145
        Me.llblmissoula.TabStop = True
        Me.llblmissoula.Text = "Missoula"
        '
        'llblglasgow
        '
        Me.llblglasgow.AutoSize = True
        Me.llblglasgow.Location = New System.Drawing.Point(629, 213)
        Me.llblglasgow.Name = "llblglasgow"
        Me.llblglasgow.Size = New System.Drawing.Size(71, 20)
        Me.llblglasgow.TabIndex = 144
        Me.llblglasgow.TabStop = True
        Me.llblglasgow.Text = "Glasgow"
        '
        'llblkalispell
        '
        Me.llblkalispell.AutoSize = True
        Me.llblkalispell.Location = New System.Drawing.Point(128, 243)
        Me.llblkalispell.Name = "llblkalispell"
        Me.llblkalispell.Size = New System.Drawing.Size(66, 20)
        Me.llblkalispell.TabIndex = 143
        Me.llblkalispell.TabStop = True
        Me.llblkalispell.Text = "Kalispell"
        '
        'llblcutbank
        '
        Me.llblcutbank.AutoSize = True
        Me.llblcutbank.Location = New System.Drawing.Point(267, 183)
        Me.llblcutbank.Name = "llblcutbank"
        Me.llblcutbank.Size = New System.Drawing.Size(75, 20)
        Me.llblcutbank.TabIndex = 142
        Me.llblcutbank.TabStop = True
        Me.llblcutbank.Text = "Cut Bank"
        '
        'llblgreatfalls
        '
        Me.llblgreatfalls.AutoSize = True
        Me.llblgreatfalls.Location = New System.Drawing.Point(331, 253)
        Me.llblgreatfalls.Name = "llblgreatfalls"
        Me.llblgreatfalls.Size = New System.Drawing.Size(87, 20)
        Me.llblgreatfalls.TabIndex = 141
        Me.llblgreatfalls.TabStop = True
        Me.llblgreatfalls.Text = "Great Falls"
        '
        'llblhelena
        '
        Me.llblhelena.AutoSize = True
        Me.llblhelena.Location = New System.Drawing.Point(245, 384)
        Me.llblhelena.Name = "llblhelena"
        Me.llblhelena.Size = New System.Drawing.Size(60, 20)
        Me.llblhelena.TabIndex = 140
        Me.llblhelena.TabStop = True
        Me.llblhelena.Text = "Helena"
        '
        'llblmilescity
        '
        Me.llblmilescity.AutoSize = True
        Me.llblmilescity.Location = New System.Drawing.Point(619, 395)
        Me.llblmilescity.Name = "llblmilescity"
        Me.llblmilescity.Size = New System.Drawing.Size(75, 20)
        Me.llblmilescity.TabIndex = 139
        Me.llblmilescity.TabStop = True
        Me.llblmilescity.Text = "Miles City"
        '
        'llbllewistown
        '
        Me.llbllewistown.AutoSize = True
        Me.llbllewistown.Location = New System.Drawing.Point(395, 355)
        Me.llbllewistown.Name = "llbllewistown"
        Me.llbllewistown.Size = New System.Drawing.Size(83, 20)
        Me.llbllewistown.TabIndex = 138
        Me.llbllewistown.TabStop = True
        Me.llbllewistown.Text = "Lewistown"
        '
        'llblbillings
        '
        Me.llblbillings.AutoSize = True
        Me.llblbillings.Location = New System.Drawing.Point(480, 466)
        Me.llblbillings.Name = "llblbillings"
        Me.llblbillings.Size = New System.Drawing.Size(58, 20)
        Me.llblbillings.TabIndex = 137
        Me.llblbillings.TabStop = True
        Me.llblbillings.Text = "Billings"
        '
        'llblstlouis
        '
        Me.llblstlouis.AutoSize = True
        Me.llblstlouis.Location = New System.Drawing.Point(523, 314)
        Me.llblstlouis.Name = "llblstlouis"
        Me.llblstlouis.Size = New System.Drawing.Size(67, 20)
        Me.llblstlouis.TabIndex = 136
        Me.llblstlouis.TabStop = True
        Me.llblstlouis.Text = "St Louis"
        '
        'llblspringfieldmo
        '
        Me.llblspringfieldmo.AutoSize = True
        Me.llblspringfieldmo.Location = New System.Drawing.Point(277, 536)
        Me.llblspringfieldmo.Name = "llblspringfieldmo"
        Me.llblspringfieldmo.Size = New System.Drawing.Size(84, 20)
        Me.llblspringfieldmo.TabIndex = 135
        Me.llblspringfieldmo.TabStop = True
        Me.llblspringfieldmo.Text = "Springfield"
        '
        'llblkansascity
        '
        Me.llblkansascity.AutoSize = True
        Me.llblkansascity.Location = New System.Drawing.Point(171, 203)
        Me.llblkansascity.Name = "llblkansascity"
        Me.llblkansascity.Size = New System.Drawing.Size(92, 20)
        Me.llblkansascity.TabIndex = 134
        Me.llblkansascity.TabStop = True
        Me.llblkansascity.Text = "Kansas City"
        '
        'llblcolumbia
        '
        Me.llblcolumbia.AutoSize = True
        Me.llblcolumbia.Location = New System.Drawing.Point(352, 284)
        Me.llblcolumbia.Name = "llblcolumbia"
        Me.llblcolumbia.Size = New System.Drawing.Size(75, 20)
        Me.llblcolumbia.TabIndex = 133
        Me.llblcolumbia.TabStop = True
        Me.llblcolumbia.Text = "Columbia"
        '
        'llblmeridian
        '
        Me.llblmeridian.AutoSize = True
        Me.llblmeridian.Location = New System.Drawing.Point(555, 376)
        Me.llblmeridian.Name = "llblmeridian"
        Me.llblmeridian.Size = New System.Drawing.Size(69, 20)
        Me.llblmeridian.TabIndex = 132
        Me.llblmeridian.TabStop = True
        Me.llblmeridian.Text = "Meridian"
        '
        'llblJackson
        '
        Me.llblJackson.AutoSize = True
        Me.llblJackson.Location = New System.Drawing.Point(320, 355)
        Me.llblJackson.Name = "llblJackson"
        Me.llblJackson.Size = New System.Drawing.Size(68, 20)
        Me.llblJackson.TabIndex = 131
        Me.llblJackson.TabStop = True
        Me.llblJackson.Text = "Jackson"
        '
        'llblintlfalls
        '
        Me.llblintlfalls.AutoSize = True
        Me.llblintlfalls.Location = New System.Drawing.Point(331, 152)
        Me.llblintlfalls.Name = "llblintlfalls"
        Me.llblintlfalls.Size = New System.Drawing.Size(71, 20)
        Me.llblintlfalls.TabIndex = 130
        Me.llblintlfalls.TabStop = True
        Me.llblintlfalls.Text = "Int'l Falls"
        '
        'llblsaintcloud
        '
        Me.llblsaintcloud.AutoSize = True
        Me.llblsaintcloud.Location = New System.Drawing.Point(235, 415)
        Me.llblsaintcloud.Name = "llblsaintcloud"
        Me.llblsaintcloud.Size = New System.Drawing.Size(91, 20)
        Me.llblsaintcloud.TabIndex = 129
        Me.llblsaintcloud.TabStop = True
        Me.llblsaintcloud.Text = "Saint Cloud"
        '
        'llblrochester
        '
        Me.llblrochester.AutoSize = True
        Me.llblrochester.Location = New System.Drawing.Point(363, 598)
        Me.llblrochester.Name = "llblrochester"
        Me.llblrochester.Size = New System.Drawing.Size(83, 20)
        Me.llblrochester.TabIndex = 128
        Me.llblrochester.TabStop = True
        Me.llblrochester.Text = "Rochester"
        '
        'llblminneapolis
        '
        Me.llblminneapolis.AutoSize = True
        Me.llblminneapolis.Location = New System.Drawing.Point(288, 476)
        Me.llblminneapolis.Name = "llblminneapolis"
        Me.llblminneapolis.Size = New System.Drawing.Size(93, 20)
        Me.llblminneapolis.TabIndex = 127
        Me.llblminneapolis.TabStop = True
        Me.llblminneapolis.Text = "Minneapolis"
        '
        'llblduluth
        '
        Me.llblduluth.AutoSize = True
        Me.llblduluth.Location = New System.Drawing.Point(416, 284)
        Me.llblduluth.Name = "llblduluth"
        Me.llblduluth.Size = New System.Drawing.Size(56, 20)
        Me.llblduluth.TabIndex = 126
        Me.llblduluth.TabStop = True
        Me.llblduluth.Text = "Duluth"
        '
        'llblflint
        '
        Me.llblflint.AutoSize = True
        Me.llblflint.Location = New System.Drawing.Point(587, 466)
        Me.llblflint.Name = "llblflint"
        Me.llblflint.Size = New System.Drawing.Size(39, 20)
        Me.llblflint.TabIndex = 125
        Me.llblflint.TabStop = True
        Me.llblflint.Text = "Flint"
        '
        'llblsaultstemarie
        '
        Me.llblsaultstemarie.AutoSize = True
        Me.llblsaultstemarie.Location = New System.Drawing.Point(533, 142)
        Me.llblsaultstemarie.Name = "llblsaultstemarie"
        Me.llblsaultstemarie.Size = New System.Drawing.Size(118, 20)
        Me.llblsaultstemarie.TabIndex = 124
        Me.llblsaultstemarie.TabStop = True
        Me.llblsaultstemarie.Text = "Sault Ste Marie"
        '
        'llbldetroit
        '
        Me.llbldetroit.AutoSize = True
        Me.llbldetroit.Location = New System.Drawing.Point(565, 588)
        Me.llbldetroit.Name = "llbldetroit"
        Me.llbldetroit.Size = New System.Drawing.Size(57, 20)
        Me.llbldetroit.TabIndex = 123
        Me.llbldetroit.TabStop = True
        Me.llbldetroit.Text = "Detroit"
        '
        'llblmuskegon
        '
        Me.llblmuskegon.AutoSize = True
        Me.llblmuskegon.Location = New System.Drawing.Point(288, 446)
        Me.llblmuskegon.Name = "llblmuskegon"
        Me.llblmuskegon.Size = New System.Drawing.Size(83, 20)
        Me.llblmuskegon.TabIndex = 122
        Me.llblmuskegon.TabStop = True
        Me.llblmuskegon.Text = "Muskegon"
        '
        'llbllansing
        '
        Me.llbllansing.AutoSize = True
        Me.llbllansing.Location = New System.Drawing.Point(469, 536)
        Me.llbllansing.Name = "llbllansing"
        Me.llbllansing.Size = New System.Drawing.Size(65, 20)
        Me.llbllansing.TabIndex = 121
        Me.llbllansing.TabStop = True
        Me.llbllansing.Text = "Lansing"
        '
        'llblgrandrapids
        '
        Me.llblgrandrapids.AutoSize = True
        Me.llblgrandrapids.Location = New System.Drawing.Point(299, 497)
        Me.llblgrandrapids.Name = "llblgrandrapids"
        Me.llblgrandrapids.Size = New System.Drawing.Size(108, 20)
        Me.llblgrandrapids.TabIndex = 120
        Me.llblgrandrapids.TabStop = True
        Me.llblgrandrapids.Text = "Grand Rapids"
        '
        'llblhoughton
        '
        Me.llblhoughton.AutoSize = True
        Me.llblhoughton.Location = New System.Drawing.Point(277, 80)
        Me.llblhoughton.Name = "llblhoughton"
        Me.llblhoughton.Size = New System.Drawing.Size(80, 20)
        Me.llblhoughton.TabIndex = 119
        Me.llblhoughton.TabStop = True
        Me.llblhoughton.Text = "Houghton"
        '
        'llbltraversecity
        '
        Me.llbltraversecity.AutoSize = True
        Me.llbltraversecity.Location = New System.Drawing.Point(448, 345)
        Me.llbltraversecity.Name = "llbltraversecity"
        Me.llbltraversecity.Size = New System.Drawing.Size(100, 20)
        Me.llbltraversecity.TabIndex = 118
        Me.llbltraversecity.TabStop = True
        Me.llbltraversecity.Text = "Traverse City"
        '
        'llblalpena
        '
        Me.llblalpena.AutoSize = True
        Me.llblalpena.Location = New System.Drawing.Point(629, 273)
        Me.llblalpena.Name = "llblalpena"
        Me.llblalpena.Size = New System.Drawing.Size(59, 20)
        Me.llblalpena.TabIndex = 117
        Me.llblalpena.TabStop = True
        Me.llblalpena.Text = "Alpena"
        '
        'llblboston
        '
        Me.llblboston.AutoSize = True
        Me.llblboston.Location = New System.Drawing.Point(416, 243)
        Me.llblboston.Name = "llblboston"
        Me.llblboston.Size = New System.Drawing.Size(60, 20)
        Me.llblboston.TabIndex = 116
        Me.llblboston.TabStop = True
        Me.llblboston.Text = "Boston"
        '
        'llblworcester
        '
        Me.llblworcester.AutoSize = True
        Me.llblworcester.Location = New System.Drawing.Point(245, 294)
        Me.llblworcester.Name = "llblworcester"
        Me.llblworcester.Size = New System.Drawing.Size(82, 20)
        Me.llblworcester.TabIndex = 115
        Me.llblworcester.TabStop = True
        Me.llblworcester.Text = "Worcester"
        '
        'llblbaltimore
        '
        Me.llblbaltimore.AutoSize = True
        Me.llblbaltimore.Location = New System.Drawing.Point(437, 224)
        Me.llblbaltimore.Name = "llblbaltimore"
        Me.llblbaltimore.Size = New System.Drawing.Size(76, 20)
        Me.llblbaltimore.TabIndex = 114
        Me.llblbaltimore.TabStop = True
        Me.llblbaltimore.Text = "Baltimore"
        '
        'llblportland
        '
        Me.llblportland.AutoSize = True
        Me.llblportland.Location = New System.Drawing.Point(139, 528)
        Me.llblportland.Name = "llblportland"
        Me.llblportland.Size = New System.Drawing.Size(68, 20)
        Me.llblportland.TabIndex = 113
        Me.llblportland.TabStop = True
        Me.llblportland.Text = "Portland"
        '
        'llblcaribou
        '
        Me.llblcaribou.AutoSize = True
        Me.llblcaribou.Location = New System.Drawing.Point(437, 111)
        Me.llblcaribou.Name = "llblcaribou"
        Me.llblcaribou.Size = New System.Drawing.Size(64, 20)
        Me.llblcaribou.TabIndex = 112
        Me.llblcaribou.TabStop = True
        Me.llblcaribou.Text = "Caribou"
        '
        'llblneworleans
        '
        Me.llblneworleans.AutoSize = True
        Me.llblneworleans.Location = New System.Drawing.Point(469, 487)
        Me.llblneworleans.Name = "llblneworleans"
        Me.llblneworleans.Size = New System.Drawing.Size(99, 20)
        Me.llblneworleans.TabIndex = 111
        Me.llblneworleans.TabStop = True
        Me.llblneworleans.Text = "New Orleans"
        '
        'llblbatonrouge
        '
        Me.llblbatonrouge.AutoSize = True
        Me.llblbatonrouge.Location = New System.Drawing.Point(405, 365)
        Me.llblbatonrouge.Name = "llblbatonrouge"
        Me.llblbatonrouge.Size = New System.Drawing.Size(104, 20)
        Me.llblbatonrouge.TabIndex = 110
        Me.llblbatonrouge.TabStop = True
        Me.llblbatonrouge.Text = "Baton Rouge"
        '
        'llbllakecharles
        '
        Me.llbllakecharles.AutoSize = True
        Me.llbllakecharles.Location = New System.Drawing.Point(203, 446)
        Me.llbllakecharles.Name = "llbllakecharles"
        Me.llbllakecharles.Size = New System.Drawing.Size(102, 20)
        Me.llbllakecharles.TabIndex = 109
        Me.llbllakecharles.TabStop = True
        Me.llbllakecharles.Text = "Lake Charles"
        '
        'llblshreveport
        '
        Me.llblshreveport.AutoSize = True
        Me.llblshreveport.Location = New System.Drawing.Point(160, 111)
        Me.llblshreveport.Name = "llblshreveport"
        Me.llblshreveport.Size = New System.Drawing.Size(87, 20)
        Me.llblshreveport.TabIndex = 108
        Me.llblshreveport.TabStop = True
        Me.llblshreveport.Text = "Shreveport"
        '
        'llbllouisville
        '
        Me.llbllouisville.AutoSize = True
        Me.llbllouisville.Location = New System.Drawing.Point(395, 304)
        Me.llbllouisville.Name = "llbllouisville"
        Me.llbllouisville.Size = New System.Drawing.Size(72, 20)
        Me.llbllouisville.TabIndex = 107
        Me.llbllouisville.TabStop = True
        Me.llbllouisville.Text = "Louisville"
        '
        'llblcovington
        '
        Me.llblcovington.AutoSize = True
        Me.llblcovington.Location = New System.Drawing.Point(491, 203)
        Me.llblcovington.Name = "llblcovington"
        Me.llblcovington.Size = New System.Drawing.Size(80, 20)
        Me.llblcovington.TabIndex = 106
        Me.llblcovington.TabStop = True
        Me.llblcovington.Text = "Covington"
        '
        'llbllexington
        '
        Me.llbllexington.AutoSize = True
        Me.llbllexington.Location = New System.Drawing.Point(523, 324)
        Me.llbllexington.Name = "llbllexington"
        Me.llbllexington.Size = New System.Drawing.Size(78, 20)
        Me.llbllexington.TabIndex = 105
        Me.llbllexington.TabStop = True
        Me.llbllexington.Text = "Lexington"
        '
        'llblwichita
        '
        Me.llblwichita.AutoSize = True
        Me.llblwichita.Location = New System.Drawing.Point(469, 446)
        Me.llblwichita.Name = "llblwichita"
        Me.llblwichita.Size = New System.Drawing.Size(61, 20)
        Me.llblwichita.TabIndex = 104
        Me.llblwichita.TabStop = True
        Me.llblwichita.Text = "Wichita"
        '
        'llbltopeka
        '
        Me.llbltopeka.AutoSize = True
        Me.llbltopeka.Location = New System.Drawing.Point(619, 294)
        Me.llbltopeka.Name = "llbltopeka"
        Me.llbltopeka.Size = New System.Drawing.Size(62, 20)
        Me.llbltopeka.TabIndex = 103
        Me.llbltopeka.TabStop = True
        Me.llbltopeka.Text = "Topeka"
        '
        'llblgoodland
        '
        Me.llblgoodland.AutoSize = True
        Me.llblgoodland.Location = New System.Drawing.Point(128, 224)
        Me.llblgoodland.Name = "llblgoodland"
        Me.llblgoodland.Size = New System.Drawing.Size(79, 20)
        Me.llblgoodland.TabIndex = 102
        Me.llblgoodland.TabStop = True
        Me.llblgoodland.Text = "Goodland"
        '
        'llbldodgecity
        '
        Me.llbldodgecity.AutoSize = True
        Me.llbldodgecity.Location = New System.Drawing.Point(192, 456)
        Me.llbldodgecity.Name = "llbldodgecity"
        Me.llbldodgecity.Size = New System.Drawing.Size(87, 20)
        Me.llbldodgecity.TabIndex = 101
        Me.llbldodgecity.TabStop = True
        Me.llbldodgecity.Text = "Dodge City"
        '
        'llblsiouxcity
        '
        Me.llblsiouxcity.AutoSize = True
        Me.llblsiouxcity.Location = New System.Drawing.Point(107, 243)
        Me.llblsiouxcity.Name = "llblsiouxcity"
        Me.llblsiouxcity.Size = New System.Drawing.Size(78, 20)
        Me.llblsiouxcity.TabIndex = 100
        Me.llblsiouxcity.TabStop = True
        Me.llblsiouxcity.Text = "Sioux City"
        '
        'llblmasoncity
        '
        Me.llblmasoncity.AutoSize = True
        Me.llblmasoncity.Location = New System.Drawing.Point(395, 183)
        Me.llblmasoncity.Name = "llblmasoncity"
        Me.llblmasoncity.Size = New System.Drawing.Size(87, 20)
        Me.llblmasoncity.TabIndex = 99
        Me.llblmasoncity.TabStop = True
        Me.llblmasoncity.Text = "Mason City"
        '
        'llbldesmoines
        '
        Me.llbldesmoines.AutoSize = True
        Me.llbldesmoines.Location = New System.Drawing.Point(398, 384)
        Me.llbldesmoines.Name = "llbldesmoines"
        Me.llbldesmoines.Size = New System.Drawing.Size(93, 20)
        Me.llbldesmoines.TabIndex = 98
        Me.llbldesmoines.TabStop = True
        Me.llbldesmoines.Text = "Des Moines"
        '
        'llblwaterloo
        '
        Me.llblwaterloo.AutoSize = True
        Me.llblwaterloo.Location = New System.Drawing.Point(501, 284)
        Me.llblwaterloo.Name = "llblwaterloo"
        Me.llblwaterloo.Size = New System.Drawing.Size(73, 20)
        Me.llblwaterloo.TabIndex = 97
        Me.llblwaterloo.TabStop = True
        Me.llblwaterloo.Text = "Waterloo"
        '
        'llblsouthbend
        '
        Me.llblsouthbend.AutoSize = True
        Me.llblsouthbend.Location = New System.Drawing.Point(363, 80)
        Me.llblsouthbend.Name = "llblsouthbend"
        Me.llblsouthbend.Size = New System.Drawing.Size(94, 20)
        Me.llblsouthbend.TabIndex = 96
        Me.llblsouthbend.TabStop = True
        Me.llblsouthbend.Text = "South Bend"
        '
        'llblindianapolis
        '
        Me.llblindianapolis.AutoSize = True
        Me.llblindianapolis.Location = New System.Drawing.Point(416, 314)
        Me.llblindianapolis.Name = "llblindianapolis"
        Me.llblindianapolis.Size = New System.Drawing.Size(94, 20)
        Me.llblindianapolis.TabIndex = 95
        Me.llblindianapolis.TabStop = True
        Me.llblindianapolis.Text = "Indianapolis"
        '
        'llblfortwayne
        '
        Me.llblfortwayne.AutoSize = True
        Me.llblfortwayne.Location = New System.Drawing.Point(555, 111)
        Me.llblfortwayne.Name = "llblfortwayne"
        Me.llblfortwayne.Size = New System.Drawing.Size(91, 20)
        Me.llblfortwayne.TabIndex = 94
        Me.llblfortwayne.TabStop = True
        Me.llblfortwayne.Text = "Fort Wayne"
        '
        'llblevansville
        '
        Me.llblevansville.AutoSize = True
        Me.llblevansville.Location = New System.Drawing.Point(288, 557)
        Me.llblevansville.Name = "llblevansville"
        Me.llblevansville.Size = New System.Drawing.Size(78, 20)
        Me.llblevansville.TabIndex = 93
        Me.llblevansville.TabStop = True
        Me.llblevansville.Text = "Evansville"
        '
        'llblrockford
        '
        Me.llblrockford.AutoSize = True
        Me.llblrockford.Location = New System.Drawing.Point(405, 80)
        Me.llblrockford.Name = "llblrockford"
        Me.llblrockford.Size = New System.Drawing.Size(74, 20)
        Me.llblrockford.TabIndex = 92
        Me.llblrockford.TabStop = True
        Me.llblrockford.Text = "Rockford"
        '
        'llblspringfield
        '
        Me.llblspringfield.AutoSize = True
        Me.llblspringfield.Location = New System.Drawing.Point(363, 335)
        Me.llblspringfield.Name = "llblspringfield"
        Me.llblspringfield.Size = New System.Drawing.Size(84, 20)
        Me.llblspringfield.TabIndex = 91
        Me.llblspringfield.TabStop = True
        Me.llblspringfield.Text = "Springfield"
        '
        'llblpeoria
        '
        Me.llblpeoria.AutoSize = True
        Me.llblpeoria.Location = New System.Drawing.Point(395, 243)
        Me.llblpeoria.Name = "llblpeoria"
        Me.llblpeoria.Size = New System.Drawing.Size(54, 20)
        Me.llblpeoria.TabIndex = 90
        Me.llblpeoria.TabStop = True
        Me.llblpeoria.Text = "Peoria"
        '
        'llblmoline
        '
        Me.llblmoline.AutoSize = True
        Me.llblmoline.Location = New System.Drawing.Point(331, 162)
        Me.llblmoline.Name = "llblmoline"
        Me.llblmoline.Size = New System.Drawing.Size(55, 20)
        Me.llblmoline.TabIndex = 89
        Me.llblmoline.TabStop = True
        Me.llblmoline.Text = "Moline"
        '
        'llblchicago
        '
        Me.llblchicago.AutoSize = True
        Me.llblchicago.Location = New System.Drawing.Point(576, 111)
        Me.llblchicago.Name = "llblchicago"
        Me.llblchicago.Size = New System.Drawing.Size(67, 20)
        Me.llblchicago.TabIndex = 88
        Me.llblchicago.TabStop = True
        Me.llblchicago.Text = "Chicago"
        '
        'llblpocatello
        '
        Me.llblpocatello.AutoSize = True
        Me.llblpocatello.Location = New System.Drawing.Point(491, 536)
        Me.llblpocatello.Name = "llblpocatello"
        Me.llblpocatello.Size = New System.Drawing.Size(74, 20)
        Me.llblpocatello.TabIndex = 87
        Me.llblpocatello.TabStop = True
        Me.llblpocatello.Text = "Pocatello"
        '
        'llblboise
        '
        Me.llblboise.AutoSize = True
        Me.llblboise.Location = New System.Drawing.Point(331, 507)
        Me.llblboise.Name = "llblboise"
        Me.llblboise.Size = New System.Drawing.Size(49, 20)
        Me.llblboise.TabIndex = 86
        Me.llblboise.TabStop = True
        Me.llblboise.Text = "Boise"
        '
        'llblkahului
        '
        Me.llblkahului.AutoSize = True
        Me.llblkahului.Location = New System.Drawing.Point(213, 162)
        Me.llblkahului.Name = "llblkahului"
        Me.llblkahului.Size = New System.Drawing.Size(61, 20)
        Me.llblkahului.TabIndex = 85
        Me.llblkahului.TabStop = True
        Me.llblkahului.Text = "Kahului"
        '
        'llbllihue
        '
        Me.llbllihue.AutoSize = True
        Me.llbllihue.Location = New System.Drawing.Point(352, 213)
        Me.llbllihue.Name = "llbllihue"
        Me.llbllihue.Size = New System.Drawing.Size(48, 20)
        Me.llbllihue.TabIndex = 84
        Me.llbllihue.TabStop = True
        Me.llbllihue.Text = "Lihue"
        '
        'llblhonolulu
        '
        Me.llblhonolulu.AutoSize = True
        Me.llblhonolulu.Location = New System.Drawing.Point(491, 263)
        Me.llblhonolulu.Name = "llblhonolulu"
        Me.llblhonolulu.Size = New System.Drawing.Size(72, 20)
        Me.llblhonolulu.TabIndex = 83
        Me.llblhonolulu.TabStop = True
        Me.llblhonolulu.Text = "Honolulu"
        '
        'llblhilo
        '
        Me.llblhilo.AutoSize = True
        Me.llblhilo.Location = New System.Drawing.Point(683, 405)
        Me.llblhilo.Name = "llblhilo"
        Me.llblhilo.Size = New System.Drawing.Size(36, 20)
        Me.llblhilo.TabIndex = 82
        Me.llblhilo.TabStop = True
        Me.llblhilo.Text = "Hilo"
        '
        'llblsavannah
        '
        Me.llblsavannah.AutoSize = True
        Me.llblsavannah.Location = New System.Drawing.Point(629, 425)
        Me.llblsavannah.Name = "llblsavannah"
        Me.llblsavannah.Size = New System.Drawing.Size(81, 20)
        Me.llblsavannah.TabIndex = 81
        Me.llblsavannah.TabStop = True
        Me.llblsavannah.Text = "Savannah"
        '
        'llblmacon
        '
        Me.llblmacon.AutoSize = True
        Me.llblmacon.Location = New System.Drawing.Point(384, 345)
        Me.llblmacon.Name = "llblmacon"
        Me.llblmacon.Size = New System.Drawing.Size(57, 20)
        Me.llblmacon.TabIndex = 80
        Me.llblmacon.TabStop = True
        Me.llblmacon.Text = "Macon"
        '
        'llblcolumbus
        '
        Me.llblcolumbus.AutoSize = True
        Me.llblcolumbus.Location = New System.Drawing.Point(224, 376)
        Me.llblcolumbus.Name = "llblcolumbus"
        Me.llblcolumbus.Size = New System.Drawing.Size(80, 20)
        Me.llblcolumbus.TabIndex = 79
        Me.llblcolumbus.TabStop = True
        Me.llblcolumbus.Text = "Columbus"
        '
        'llblaugusta
        '
        Me.llblaugusta.AutoSize = True
        Me.llblaugusta.Location = New System.Drawing.Point(544, 243)
        Me.llblaugusta.Name = "llblaugusta"
        Me.llblaugusta.Size = New System.Drawing.Size(69, 20)
        Me.llblaugusta.TabIndex = 78
        Me.llblaugusta.TabStop = True
        Me.llblaugusta.Text = "Augusta"
        '
        'llblatlanta
        '
        Me.llblatlanta.AutoSize = True
        Me.llblatlanta.Location = New System.Drawing.Point(256, 243)
        Me.llblatlanta.Name = "llblatlanta"
        Me.llblatlanta.Size = New System.Drawing.Size(60, 20)
        Me.llblatlanta.TabIndex = 77
        Me.llblatlanta.TabStop = True
        Me.llblatlanta.Text = "Atlanta"
        '
        'llblathens
        '
        Me.llblathens.AutoSize = True
        Me.llblathens.Location = New System.Drawing.Point(363, 152)
        Me.llblathens.Name = "llblathens"
        Me.llblathens.Size = New System.Drawing.Size(60, 20)
        Me.llblathens.TabIndex = 76
        Me.llblathens.TabStop = True
        Me.llblathens.Text = "Athens"
        '
        'llblwestpalmbeach
        '
        Me.llblwestpalmbeach.AutoSize = True
        Me.llblwestpalmbeach.Location = New System.Drawing.Point(608, 395)
        Me.llblwestpalmbeach.Name = "llblwestpalmbeach"
        Me.llblwestpalmbeach.Size = New System.Drawing.Size(135, 20)
        Me.llblwestpalmbeach.TabIndex = 75
        Me.llblwestpalmbeach.TabStop = True
        Me.llblwestpalmbeach.Text = "West Palm Beach"
        '
        'llblmiami
        '
        Me.llblmiami.AutoSize = True
        Me.llblmiami.Location = New System.Drawing.Point(640, 517)
        Me.llblmiami.Name = "llblmiami"
        Me.llblmiami.Size = New System.Drawing.Size(50, 20)
        Me.llblmiami.TabIndex = 74
        Me.llblmiami.TabStop = True
        Me.llblmiami.Text = "Miami"
        '
        'llblkeywest
        '
        Me.llblkeywest.AutoSize = True
        Me.llblkeywest.Location = New System.Drawing.Point(469, 628)
        Me.llblkeywest.Name = "llblkeywest"
        Me.llblkeywest.Size = New System.Drawing.Size(76, 20)
        Me.llblkeywest.TabIndex = 73
        Me.llblkeywest.TabStop = True
        Me.llblkeywest.Text = "Key West"
        '
        'llbldaytonabeach
        '
        Me.llbldaytonabeach.AutoSize = True
        Me.llbldaytonabeach.Location = New System.Drawing.Point(640, 224)
        Me.llbldaytonabeach.Name = "llbldaytonabeach"
        Me.llbldaytonabeach.Size = New System.Drawing.Size(119, 20)
        Me.llbldaytonabeach.TabIndex = 72
        Me.llbldaytonabeach.TabStop = True
        Me.llbldaytonabeach.Text = "Daytona Beach"
        '
        'llbltampa
        '
        Me.llbltampa.AutoSize = True
        Me.llbltampa.Location = New System.Drawing.Point(491, 314)
        Me.llbltampa.Name = "llbltampa"
        Me.llbltampa.Size = New System.Drawing.Size(58, 20)
        Me.llbltampa.TabIndex = 71
        Me.llbltampa.TabStop = True
        Me.llbltampa.Text = "Tampa"
        '
        'llbljacksonville
        '
        Me.llbljacksonville.AutoSize = True
        Me.llbljacksonville.Location = New System.Drawing.Point(597, 91)
        Me.llbljacksonville.Name = "llbljacksonville"
        Me.llbljacksonville.Size = New System.Drawing.Size(93, 20)
        Me.llbljacksonville.TabIndex = 70
        Me.llbljacksonville.TabStop = True
        Me.llbljacksonville.Text = "Jacksonville"
        '
        'llbltallahassee
        '
        Me.llbltallahassee.AutoSize = True
        Me.llbltallahassee.Location = New System.Drawing.Point(331, 61)
        Me.llbltallahassee.Name = "llbltallahassee"
        Me.llbltallahassee.Size = New System.Drawing.Size(94, 20)
        Me.llbltallahassee.TabIndex = 69
        Me.llbltallahassee.TabStop = True
        Me.llbltallahassee.Text = "Tallahassee"
        '
        'llblwilmington
        '
        Me.llblwilmington.AutoSize = True
        Me.llblwilmington.Location = New System.Drawing.Point(437, 80)
        Me.llblwilmington.Name = "llblwilmington"
        Me.llblwilmington.Size = New System.Drawing.Size(87, 20)
        Me.llblwilmington.TabIndex = 68
        Me.llblwilmington.TabStop = True
        Me.llblwilmington.Text = "Wilmington"
        '
        'llblbridgeport
        '
        Me.llblbridgeport.AutoSize = True
        Me.llblbridgeport.Location = New System.Drawing.Point(139, 466)
        Me.llblbridgeport.Name = "llblbridgeport"
        Me.llblbridgeport.Size = New System.Drawing.Size(83, 20)
        Me.llblbridgeport.TabIndex = 67
        Me.llblbridgeport.TabStop = True
        Me.llblbridgeport.Text = "Bridgeport"
        '
        'llblhartford
        '
        Me.llblhartford.AutoSize = True
        Me.llblhartford.Location = New System.Drawing.Point(427, 253)
        Me.llblhartford.Name = "llblhartford"
        Me.llblhartford.Size = New System.Drawing.Size(68, 20)
        Me.llblhartford.TabIndex = 66
        Me.llblhartford.TabStop = True
        Me.llblhartford.Text = "Hartford"
        '
        'llblpueblo
        '
        Me.llblpueblo.AutoSize = True
        Me.llblpueblo.Location = New System.Drawing.Point(523, 446)
        Me.llblpueblo.Name = "llblpueblo"
        Me.llblpueblo.Size = New System.Drawing.Size(58, 20)
        Me.llblpueblo.TabIndex = 65
        Me.llblpueblo.TabStop = True
        Me.llblpueblo.Text = "Pueblo"
        '
        'llblgrandjunction
        '
        Me.llblgrandjunction.AutoSize = True
        Me.llblgrandjunction.Image = CType(resources.GetObject("llblgrandjunction.Image"), System.Drawing.Image)
        Me.llblgrandjunction.Location = New System.Drawing.Point(85, 395)
        Me.llblgrandjunction.Name = "llblgrandjunction"
        Me.llblgrandjunction.Size = New System.Drawing.Size(118, 20)
        Me.llblgrandjunction.TabIndex = 64
        Me.llblgrandjunction.TabStop = True
        Me.llblgrandjunction.Text = "Grand Junction"
        '
        'llbleagle
        '
        Me.llbleagle.AutoSize = True
        Me.llbleagle.Location = New System.Drawing.Point(245, 284)
        Me.llbleagle.Name = "llbleagle"
        Me.llbleagle.Size = New System.Drawing.Size(50, 20)
        Me.llbleagle.TabIndex = 63
        Me.llbleagle.TabStop = True
        Me.llbleagle.Text = "Eagle"
        '
        'llblcoloradosprings
        '
        Me.llblcoloradosprings.AutoSize = True
        Me.llblcoloradosprings.Location = New System.Drawing.Point(480, 376)
        Me.llblcoloradosprings.Name = "llblcoloradosprings"
        Me.llblcoloradosprings.Size = New System.Drawing.Size(131, 20)
        Me.llblcoloradosprings.TabIndex = 62
        Me.llblcoloradosprings.TabStop = True
        Me.llblcoloradosprings.Text = "Colorado Springs"
        '
        'llblboulder
        '
        Me.llblboulder.AutoSize = True
        Me.llblboulder.Location = New System.Drawing.Point(491, 224)
        Me.llblboulder.Name = "llblboulder"
        Me.llblboulder.Size = New System.Drawing.Size(64, 20)
        Me.llblboulder.TabIndex = 61
        Me.llblboulder.TabStop = True
        Me.llblboulder.Text = "Boulder"
        '
        'llblalamosa
        '
        Me.llblalamosa.AutoSize = True
        Me.llblalamosa.Location = New System.Drawing.Point(384, 557)
        Me.llblalamosa.Name = "llblalamosa"
        Me.llblalamosa.Size = New System.Drawing.Size(71, 20)
        Me.llblalamosa.TabIndex = 60
        Me.llblalamosa.TabStop = True
        Me.llblalamosa.Text = "Alamosa"
        '
        'llblsantamaria
        '
        Me.llblsantamaria.AutoSize = True
        Me.llblsantamaria.Location = New System.Drawing.Point(213, 487)
        Me.llblsantamaria.Name = "llblsantamaria"
        Me.llblsantamaria.Size = New System.Drawing.Size(95, 20)
        Me.llblsantamaria.TabIndex = 59
        Me.llblsantamaria.TabStop = True
        Me.llblsantamaria.Text = "Santa Maria"
        '
        'llblsandiego
        '
        Me.llblsandiego.AutoSize = True
        Me.llblsandiego.Location = New System.Drawing.Point(523, 577)
        Me.llblsandiego.Name = "llblsandiego"
        Me.llblsandiego.Size = New System.Drawing.Size(84, 20)
        Me.llblsandiego.TabIndex = 58
        Me.llblsandiego.TabStop = True
        Me.llblsandiego.Text = "San Diego"
        '
        'llbllosangeles
        '
        Me.llbllosangeles.AutoSize = True
        Me.llbllosangeles.Location = New System.Drawing.Point(469, 528)
        Me.llbllosangeles.Name = "llbllosangeles"
        Me.llbllosangeles.Size = New System.Drawing.Size(97, 20)
        Me.llbllosangeles.TabIndex = 57
        Me.llbllosangeles.TabStop = True
        Me.llbllosangeles.Text = "Los Angeles"
        '
        'llbllongbeach
        '
        Me.llbllongbeach.AutoSize = True
        Me.llbllongbeach.Location = New System.Drawing.Point(341, 567)
        Me.llbllongbeach.Name = "llbllongbeach"
        Me.llbllongbeach.Size = New System.Drawing.Size(95, 20)
        Me.llbllongbeach.TabIndex = 56
        Me.llbllongbeach.TabStop = True
        Me.llbllongbeach.Text = "Long Beach"
        '
        'llbldaggett
        '
        Me.llbldaggett.AutoSize = True
        Me.llbldaggett.Location = New System.Drawing.Point(555, 476)
        Me.llbldaggett.Name = "llbldaggett"
        Me.llbldaggett.Size = New System.Drawing.Size(67, 20)
        Me.llbldaggett.TabIndex = 55
        Me.llbldaggett.TabStop = True
        Me.llbldaggett.Text = "Daggett"
        '
        'llblbakersfield
        '
        Me.llblbakersfield.AutoSize = True
        Me.llblbakersfield.Location = New System.Drawing.Point(395, 436)
        Me.llblbakersfield.Name = "llblbakersfield"
        Me.llblbakersfield.Size = New System.Drawing.Size(88, 20)
        Me.llblbakersfield.TabIndex = 54
        Me.llblbakersfield.TabStop = True
        Me.llblbakersfield.Text = "Bakersfield"
        '
        'llblfresno
        '
        Me.llblfresno.AutoSize = True
        Me.llblfresno.Location = New System.Drawing.Point(373, 376)
        Me.llblfresno.Name = "llblfresno"
        Me.llblfresno.Size = New System.Drawing.Size(59, 20)
        Me.llblfresno.TabIndex = 53
        Me.llblfresno.TabStop = True
        Me.llblfresno.Text = "Fresno"
        '
        'llblsanfrancisco
        '
        Me.llblsanfrancisco.AutoSize = True
        Me.llblsanfrancisco.Location = New System.Drawing.Point(107, 335)
        Me.llblsanfrancisco.Name = "llblsanfrancisco"
        Me.llblsanfrancisco.Size = New System.Drawing.Size(111, 20)
        Me.llblsanfrancisco.TabIndex = 52
        Me.llblsanfrancisco.TabStop = True
        Me.llblsanfrancisco.Text = "San Francisco"
        '
        'llblarcata
        '
        Me.llblarcata.AutoSize = True
        Me.llblarcata.Location = New System.Drawing.Point(181, 132)
        Me.llblarcata.Name = "llblarcata"
        Me.llblarcata.Size = New System.Drawing.Size(56, 20)
        Me.llblarcata.TabIndex = 51
        Me.llblarcata.TabStop = True
        Me.llblarcata.Text = "Arcata"
        '
        'llblsacramento
        '
        Me.llblsacramento.AutoSize = True
        Me.llblsacramento.Location = New System.Drawing.Point(224, 203)
        Me.llblsacramento.Name = "llblsacramento"
        Me.llblsacramento.Size = New System.Drawing.Size(96, 20)
        Me.llblsacramento.TabIndex = 50
        Me.llblsacramento.TabStop = True
        Me.llblsacramento.Text = "Sacramento"
        '
        'llblfortsmith
        '
        Me.llblfortsmith.AutoSize = True
        Me.llblfortsmith.Location = New System.Drawing.Point(117, 224)
        Me.llblfortsmith.Name = "llblfortsmith"
        Me.llblfortsmith.Size = New System.Drawing.Size(83, 20)
        Me.llblfortsmith.TabIndex = 49
        Me.llblfortsmith.TabStop = True
        Me.llblfortsmith.Text = "Fort Smith"
        '
        'llbllittlerock
        '
        Me.llbllittlerock.AutoSize = True
        Me.llbllittlerock.Location = New System.Drawing.Point(395, 335)
        Me.llbllittlerock.Name = "llbllittlerock"
        Me.llbllittlerock.Size = New System.Drawing.Size(84, 20)
        Me.llbllittlerock.TabIndex = 48
        Me.llbllittlerock.TabStop = True
        Me.llbllittlerock.Text = "Little Rock"
        '
        'llblprescott
        '
        Me.llblprescott.AutoSize = True
        Me.llblprescott.Location = New System.Drawing.Point(320, 263)
        Me.llblprescott.Name = "llblprescott"
        Me.llblprescott.Size = New System.Drawing.Size(68, 20)
        Me.llblprescott.TabIndex = 47
        Me.llblprescott.TabStop = True
        Me.llblprescott.Text = "Prescott"
        '
        'llblphoenix
        '
        Me.llblphoenix.AutoSize = True
        Me.llblphoenix.Location = New System.Drawing.Point(352, 365)
        Me.llblphoenix.Name = "llblphoenix"
        Me.llblphoenix.Size = New System.Drawing.Size(65, 20)
        Me.llblphoenix.TabIndex = 45
        Me.llblphoenix.TabStop = True
        Me.llblphoenix.Text = "Phoenix"
        '
        'llblflagstaff
        '
        Me.llblflagstaff.AutoSize = True
        Me.llblflagstaff.Location = New System.Drawing.Point(437, 203)
        Me.llblflagstaff.Name = "llblflagstaff"
        Me.llblflagstaff.Size = New System.Drawing.Size(72, 20)
        Me.llblflagstaff.TabIndex = 44
        Me.llblflagstaff.TabStop = True
        Me.llblflagstaff.Text = "Flagstaff"
        '
        'llblyakutat
        '
        Me.llblyakutat.AutoSize = True
        Me.llblyakutat.Location = New System.Drawing.Point(523, 446)
        Me.llblyakutat.Name = "llblyakutat"
        Me.llblyakutat.Size = New System.Drawing.Size(65, 20)
        Me.llblyakutat.TabIndex = 30
        Me.llblyakutat.TabStop = True
        Me.llblyakutat.Text = "Yakutat"
        '
        'llbltalkeetna
        '
        Me.llbltalkeetna.AutoSize = True
        Me.llbltalkeetna.Location = New System.Drawing.Point(299, 345)
        Me.llbltalkeetna.Name = "llbltalkeetna"
        Me.llbltalkeetna.Size = New System.Drawing.Size(79, 20)
        Me.llbltalkeetna.TabIndex = 11
        Me.llbltalkeetna.TabStop = True
        Me.llbltalkeetna.Text = "Talkeetna"
        '
        'llblnome
        '
        Me.llblnome.AutoSize = True
        Me.llblnome.Location = New System.Drawing.Point(224, 224)
        Me.llblnome.Name = "llblnome"
        Me.llblnome.Size = New System.Drawing.Size(51, 20)
        Me.llblnome.TabIndex = 14
        Me.llblnome.TabStop = True
        Me.llblnome.Text = "Nome"
        '
        'llblmcgrath
        '
        Me.llblmcgrath.AutoSize = True
        Me.llblmcgrath.Location = New System.Drawing.Point(277, 273)
        Me.llblmcgrath.Name = "llblmcgrath"
        Me.llblmcgrath.Size = New System.Drawing.Size(71, 20)
        Me.llblmcgrath.TabIndex = 13
        Me.llblmcgrath.TabStop = True
        Me.llblmcgrath.Text = "McGrath"
        '
        'llblkotzebue
        '
        Me.llblkotzebue.AutoSize = True
        Me.llblkotzebue.Location = New System.Drawing.Point(256, 142)
        Me.llblkotzebue.Name = "llblkotzebue"
        Me.llblkotzebue.Size = New System.Drawing.Size(77, 20)
        Me.llblkotzebue.TabIndex = 16
        Me.llblkotzebue.TabStop = True
        Me.llblkotzebue.Text = "Kotzebue"
        '
        'llblkingsalmon
        '
        Me.llblkingsalmon.AutoSize = True
        Me.llblkingsalmon.Location = New System.Drawing.Point(235, 436)
        Me.llblkingsalmon.Name = "llblkingsalmon"
        Me.llblkingsalmon.Size = New System.Drawing.Size(98, 20)
        Me.llblkingsalmon.TabIndex = 9
        Me.llblkingsalmon.TabStop = True
        Me.llblkingsalmon.Text = "King Salmon"
        '
        'llblgulkana
        '
        Me.llblgulkana.AutoSize = True
        Me.llblgulkana.Location = New System.Drawing.Point(523, 365)
        Me.llblgulkana.Name = "llblgulkana"
        Me.llblgulkana.Size = New System.Drawing.Size(69, 20)
        Me.llblgulkana.TabIndex = 38
        Me.llblgulkana.TabStop = True
        Me.llblgulkana.Text = "Gulkana"
        '
        'llblfairbanks
        '
        Me.llblfairbanks.AutoSize = True
        Me.llblfairbanks.Location = New System.Drawing.Point(427, 243)
        Me.llblfairbanks.Name = "llblfairbanks"
        Me.llblfairbanks.Size = New System.Drawing.Size(79, 20)
        Me.llblfairbanks.TabIndex = 24
        Me.llblfairbanks.TabStop = True
        Me.llblfairbanks.Text = "Fairbanks"
        '
        'llblbigdelta
        '
        Me.llblbigdelta.AutoSize = True
        Me.llblbigdelta.Location = New System.Drawing.Point(469, 304)
        Me.llblbigdelta.Name = "llblbigdelta"
        Me.llblbigdelta.Size = New System.Drawing.Size(74, 20)
        Me.llblbigdelta.TabIndex = 32
        Me.llblbigdelta.TabStop = True
        Me.llblbigdelta.Text = "Big Delta"
        '
        'llblbettles
        '
        Me.llblbettles.AutoSize = True
        Me.llblbettles.Location = New System.Drawing.Point(427, 162)
        Me.llblbettles.Name = "llblbettles"
        Me.llblbettles.Size = New System.Drawing.Size(59, 20)
        Me.llblbettles.TabIndex = 20
        Me.llblbettles.TabStop = True
        Me.llblbettles.Text = "Bettles"
        '
        'llblbethel
        '
        Me.llblbethel.AutoSize = True
        Me.llblbethel.Location = New System.Drawing.Point(213, 365)
        Me.llblbethel.Name = "llblbethel"
        Me.llblbethel.Size = New System.Drawing.Size(55, 20)
        Me.llblbethel.TabIndex = 10
        Me.llblbethel.TabStop = True
        Me.llblbethel.Text = "Bethel"
        '
        'llblbarrow
        '
        Me.llblbarrow.AutoSize = True
        Me.llblbarrow.Location = New System.Drawing.Point(384, 72)
        Me.llblbarrow.Name = "llblbarrow"
        Me.llblbarrow.Size = New System.Drawing.Size(59, 20)
        Me.llblbarrow.TabIndex = 18
        Me.llblbarrow.TabStop = True
        Me.llblbarrow.Text = "Barrow"
        '
        'llblannette
        '
        Me.llblannette.AutoSize = True
        Me.llblannette.Location = New System.Drawing.Point(693, 557)
        Me.llblannette.Name = "llblannette"
        Me.llblannette.Size = New System.Drawing.Size(66, 20)
        Me.llblannette.TabIndex = 43
        Me.llblannette.TabStop = True
        Me.llblannette.Text = "Annette"
        '
        'llblstpaul
        '
        Me.llblstpaul.AutoSize = True
        Me.llblstpaul.Location = New System.Drawing.Point(75, 476)
        Me.llblstpaul.Name = "llblstpaul"
        Me.llblstpaul.Size = New System.Drawing.Size(85, 20)
        Me.llblstpaul.TabIndex = 5
        Me.llblstpaul.TabStop = True
        Me.llblstpaul.Text = "St. Paul Is."
        '
        'llblcoldbay
        '
        Me.llblcoldbay.AutoSize = True
        Me.llblcoldbay.Location = New System.Drawing.Point(128, 598)
        Me.llblcoldbay.Name = "llblcoldbay"
        Me.llblcoldbay.Size = New System.Drawing.Size(72, 20)
        Me.llblcoldbay.TabIndex = 6
        Me.llblcoldbay.TabStop = True
        Me.llblcoldbay.Text = "Cold Bay"
        '
        'llblkodiak
        '
        Me.llblkodiak.AutoSize = True
        Me.llblkodiak.Location = New System.Drawing.Point(384, 517)
        Me.llblkodiak.Name = "llblkodiak"
        Me.llblkodiak.Size = New System.Drawing.Size(57, 20)
        Me.llblkodiak.TabIndex = 28
        Me.llblkodiak.TabStop = True
        Me.llblkodiak.Text = "Kodiak"
        '
        'llblanchorage
        '
        Me.llblanchorage.AutoSize = True
        Me.llblanchorage.BackColor = System.Drawing.Color.Transparent
        Me.llblanchorage.Location = New System.Drawing.Point(384, 395)
        Me.llblanchorage.Name = "llblanchorage"
        Me.llblanchorage.Size = New System.Drawing.Size(87, 20)
        Me.llblanchorage.TabIndex = 27
        Me.llblanchorage.TabStop = True
        Me.llblanchorage.Text = "Anchorage"
        '
        'llblmobile
        '
        Me.llblmobile.AutoSize = True
        Me.llblmobile.BackColor = System.Drawing.Color.Transparent
        Me.llblmobile.Location = New System.Drawing.Point(277, 536)
        Me.llblmobile.Name = "llblmobile"
        Me.llblmobile.Size = New System.Drawing.Size(55, 20)
        Me.llblmobile.TabIndex = 7
        Me.llblmobile.TabStop = True
        Me.llblmobile.Text = "Mobile"
        '
        'llblmontgomery
        '
        Me.llblmontgomery.AutoSize = True
        Me.llblmontgomery.BackColor = System.Drawing.Color.Transparent
        Me.llblmontgomery.Location = New System.Drawing.Point(459, 345)
        Me.llblmontgomery.Name = "llblmontgomery"
        Me.llblmontgomery.Size = New System.Drawing.Size(97, 20)
        Me.llblmontgomery.TabIndex = 31
        Me.llblmontgomery.TabStop = True
        Me.llblmontgomery.Text = "Montgomery"
        '
        'llblbirmingham
        '
        Me.llblbirmingham.AutoSize = True
        Me.llblbirmingham.BackColor = System.Drawing.Color.Transparent
        Me.llblbirmingham.Location = New System.Drawing.Point(384, 203)
        Me.llblbirmingham.Name = "llblbirmingham"
        Me.llblbirmingham.Size = New System.Drawing.Size(93, 20)
        Me.llblbirmingham.TabIndex = 23
        Me.llblbirmingham.TabStop = True
        Me.llblbirmingham.Text = "Birmingham"
        '
        'llblhuntsville
        '
        Me.llblhuntsville.AutoSize = True
        Me.llblhuntsville.BackColor = System.Drawing.Color.Transparent
        Me.llblhuntsville.Location = New System.Drawing.Point(416, 72)
        Me.llblhuntsville.Name = "llblhuntsville"
        Me.llblhuntsville.Size = New System.Drawing.Size(77, 20)
        Me.llblhuntsville.TabIndex = 19
        Me.llblhuntsville.TabStop = True
        Me.llblhuntsville.Text = "Huntsville"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(43, 669)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 30)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "State"
        '
        'lblcity
        '
        Me.lblcity.Location = New System.Drawing.Point(320, 669)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Size = New System.Drawing.Size(53, 30)
        Me.lblcity.TabIndex = 2
        Me.lblcity.Text = "City"
        '
        'llblcedarcity
        '
        Me.llblcedarcity.AutoSize = True
        Me.llblcedarcity.BackColor = System.Drawing.Color.Transparent
        Me.llblcedarcity.Location = New System.Drawing.Point(309, 507)
        Me.llblcedarcity.Name = "llblcedarcity"
        Me.llblcedarcity.Size = New System.Drawing.Size(82, 20)
        Me.llblcedarcity.TabIndex = 8
        Me.llblcedarcity.TabStop = True
        Me.llblcedarcity.Text = "Cedar City"
        '
        'llblsaltlakecity
        '
        Me.llblsaltlakecity.AutoSize = True
        Me.llblsaltlakecity.BackColor = System.Drawing.Color.Transparent
        Me.llblsaltlakecity.Location = New System.Drawing.Point(437, 203)
        Me.llblsaltlakecity.Name = "llblsaltlakecity"
        Me.llblsaltlakecity.Size = New System.Drawing.Size(106, 20)
        Me.llblsaltlakecity.TabIndex = 22
        Me.llblsaltlakecity.TabStop = True
        Me.llblsaltlakecity.Text = "Salt Lake City"
        '
        'cbostate
        '
        Me.cbostate.Location = New System.Drawing.Point(117, 669)
        Me.cbostate.Name = "cbostate"
        Me.cbostate.Size = New System.Drawing.Size(128, 28)
        Me.cbostate.TabIndex = 1
        '
        'llblelpaso
        '
        Me.llblelpaso.ActiveLinkColor = System.Drawing.Color.White
        Me.llblelpaso.BackColor = System.Drawing.Color.Transparent
        Me.llblelpaso.Location = New System.Drawing.Point(38, 292)
        Me.llblelpaso.Name = "llblelpaso"
        Me.llblelpaso.Size = New System.Drawing.Size(116, 24)
        Me.llblelpaso.TabIndex = 4
        Me.llblelpaso.TabStop = True
        Me.llblelpaso.Text = "El Paso"
        Me.llblelpaso.Visible = False
        '
        'llblmidland
        '
        Me.llblmidland.ActiveLinkColor = System.Drawing.Color.White
        Me.llblmidland.AutoSize = True
        Me.llblmidland.BackColor = System.Drawing.Color.Transparent
        Me.llblmidland.Location = New System.Drawing.Point(282, 292)
        Me.llblmidland.Name = "llblmidland"
        Me.llblmidland.Size = New System.Drawing.Size(64, 20)
        Me.llblmidland.TabIndex = 12
        Me.llblmidland.TabStop = True
        Me.llblmidland.Text = "Midland"
        Me.llblmidland.Visible = False
        '
        'llbllubbock
        '
        Me.llbllubbock.ActiveLinkColor = System.Drawing.Color.White
        Me.llbllubbock.AutoSize = True
        Me.llbllubbock.BackColor = System.Drawing.Color.Transparent
        Me.llbllubbock.Location = New System.Drawing.Point(294, 199)
        Me.llbllubbock.Name = "llbllubbock"
        Me.llbllubbock.Size = New System.Drawing.Size(70, 20)
        Me.llbllubbock.TabIndex = 15
        Me.llbllubbock.TabStop = True
        Me.llbllubbock.Text = "Lubbock"
        Me.llbllubbock.Visible = False
        '
        'llblamarillo
        '
        Me.llblamarillo.ActiveLinkColor = System.Drawing.Color.White
        Me.llblamarillo.AutoSize = True
        Me.llblamarillo.BackColor = System.Drawing.Color.Transparent
        Me.llblamarillo.Location = New System.Drawing.Point(307, 82)
        Me.llblamarillo.Name = "llblamarillo"
        Me.llblamarillo.Size = New System.Drawing.Size(65, 20)
        Me.llblamarillo.TabIndex = 17
        Me.llblamarillo.TabStop = True
        Me.llblamarillo.Text = "Amarillo"
        Me.llblamarillo.Visible = False
        '
        'llbllufkin
        '
        Me.llbllufkin.ActiveLinkColor = System.Drawing.Color.White
        Me.llbllufkin.AutoSize = True
        Me.llbllufkin.BackColor = System.Drawing.Color.Transparent
        Me.llbllufkin.Location = New System.Drawing.Point(691, 281)
        Me.llbllufkin.Name = "llbllufkin"
        Me.llbllufkin.Size = New System.Drawing.Size(52, 20)
        Me.llbllufkin.TabIndex = 35
        Me.llbllufkin.TabStop = True
        Me.llbllufkin.Text = "Lufkin"
        Me.llbllufkin.Visible = False
        '
        'llblportarthur
        '
        Me.llblportarthur.ActiveLinkColor = System.Drawing.Color.White
        Me.llblportarthur.BackColor = System.Drawing.Color.Transparent
        Me.llblportarthur.Location = New System.Drawing.Point(730, 351)
        Me.llblportarthur.Name = "llblportarthur"
        Me.llblportarthur.Size = New System.Drawing.Size(64, 47)
        Me.llblportarthur.TabIndex = 36
        Me.llblportarthur.TabStop = True
        Me.llblportarthur.Text = "Port Arthur"
        Me.llblportarthur.Visible = False
        '
        'llblhouston
        '
        Me.llblhouston.ActiveLinkColor = System.Drawing.Color.White
        Me.llblhouston.AutoSize = True
        Me.llblhouston.BackColor = System.Drawing.Color.Transparent
        Me.llblhouston.Location = New System.Drawing.Point(666, 433)
        Me.llblhouston.Name = "llblhouston"
        Me.llblhouston.Size = New System.Drawing.Size(70, 20)
        Me.llblhouston.TabIndex = 40
        Me.llblhouston.TabStop = True
        Me.llblhouston.Text = "Houston"
        Me.llblhouston.Visible = False
        '
        'llblvictoria
        '
        Me.llblvictoria.ActiveLinkColor = System.Drawing.Color.White
        Me.llblvictoria.AutoSize = True
        Me.llblvictoria.BackColor = System.Drawing.Color.Transparent
        Me.llblvictoria.Location = New System.Drawing.Point(576, 444)
        Me.llblvictoria.Name = "llblvictoria"
        Me.llblvictoria.Size = New System.Drawing.Size(62, 20)
        Me.llblvictoria.TabIndex = 39
        Me.llblvictoria.TabStop = True
        Me.llblvictoria.Text = "Victoria"
        Me.llblvictoria.Visible = False
        '
        'llblcorpuschristi
        '
        Me.llblcorpuschristi.ActiveLinkColor = System.Drawing.Color.White
        Me.llblcorpuschristi.AutoSize = True
        Me.llblcorpuschristi.BackColor = System.Drawing.Color.Transparent
        Me.llblcorpuschristi.Location = New System.Drawing.Point(589, 538)
        Me.llblcorpuschristi.Name = "llblcorpuschristi"
        Me.llblcorpuschristi.Size = New System.Drawing.Size(108, 20)
        Me.llblcorpuschristi.TabIndex = 41
        Me.llblcorpuschristi.TabStop = True
        Me.llblcorpuschristi.Text = "Corpus Christi"
        Me.llblcorpuschristi.Visible = False
        '
        'llblbrownsville
        '
        Me.llblbrownsville.ActiveLinkColor = System.Drawing.Color.White
        Me.llblbrownsville.AutoSize = True
        Me.llblbrownsville.BackColor = System.Drawing.Color.Transparent
        Me.llblbrownsville.Location = New System.Drawing.Point(550, 620)
        Me.llblbrownsville.Name = "llblbrownsville"
        Me.llblbrownsville.Size = New System.Drawing.Size(87, 20)
        Me.llblbrownsville.TabIndex = 42
        Me.llblbrownsville.TabStop = True
        Me.llblbrownsville.Text = "Brownsville"
        Me.llblbrownsville.Visible = False
        '
        'llblsanantonio
        '
        Me.llblsanantonio.ActiveLinkColor = System.Drawing.Color.White
        Me.llblsanantonio.AutoSize = True
        Me.llblsanantonio.BackColor = System.Drawing.Color.Transparent
        Me.llblsanantonio.Location = New System.Drawing.Point(448, 468)
        Me.llblsanantonio.Name = "llblsanantonio"
        Me.llblsanantonio.Size = New System.Drawing.Size(97, 20)
        Me.llblsanantonio.TabIndex = 29
        Me.llblsanantonio.TabStop = True
        Me.llblsanantonio.Text = "San Antonio"
        Me.llblsanantonio.Visible = False
        '
        'llblaustin
        '
        Me.llblaustin.ActiveLinkColor = System.Drawing.Color.White
        Me.llblaustin.AutoSize = True
        Me.llblaustin.BackColor = System.Drawing.Color.Transparent
        Me.llblaustin.Location = New System.Drawing.Point(563, 374)
        Me.llblaustin.Name = "llblaustin"
        Me.llblaustin.Size = New System.Drawing.Size(54, 20)
        Me.llblaustin.TabIndex = 37
        Me.llblaustin.TabStop = True
        Me.llblaustin.Text = "Austin"
        Me.llblaustin.Visible = False
        '
        'llblwaco
        '
        Me.llblwaco.ActiveLinkColor = System.Drawing.Color.White
        Me.llblwaco.AutoSize = True
        Me.llblwaco.BackColor = System.Drawing.Color.Transparent
        Me.llblwaco.Location = New System.Drawing.Point(589, 304)
        Me.llblwaco.Name = "llblwaco"
        Me.llblwaco.Size = New System.Drawing.Size(50, 20)
        Me.llblwaco.TabIndex = 34
        Me.llblwaco.TabStop = True
        Me.llblwaco.Text = "Waco"
        Me.llblwaco.Visible = False
        '
        'llblfortworth
        '
        Me.llblfortworth.ActiveLinkColor = System.Drawing.Color.White
        Me.llblfortworth.AutoSize = True
        Me.llblfortworth.BackColor = System.Drawing.Color.Transparent
        Me.llblfortworth.Location = New System.Drawing.Point(538, 257)
        Me.llblfortworth.Name = "llblfortworth"
        Me.llblfortworth.Size = New System.Drawing.Size(85, 20)
        Me.llblfortworth.TabIndex = 33
        Me.llblfortworth.TabStop = True
        Me.llblfortworth.Text = "Fort Worth"
        Me.llblfortworth.Visible = False
        '
        'llblwichitafalls
        '
        Me.llblwichitafalls.ActiveLinkColor = System.Drawing.Color.White
        Me.llblwichitafalls.AutoSize = True
        Me.llblwichitafalls.BackColor = System.Drawing.Color.Transparent
        Me.llblwichitafalls.Location = New System.Drawing.Point(461, 187)
        Me.llblwichitafalls.Name = "llblwichitafalls"
        Me.llblwichitafalls.Size = New System.Drawing.Size(98, 20)
        Me.llblwichitafalls.TabIndex = 21
        Me.llblwichitafalls.TabStop = True
        Me.llblwichitafalls.Text = "Wichita Falls"
        Me.llblwichitafalls.Visible = False
        '
        'llblabilene
        '
        Me.llblabilene.ActiveLinkColor = System.Drawing.Color.White
        Me.llblabilene.AutoSize = True
        Me.llblabilene.BackColor = System.Drawing.Color.Transparent
        Me.llblabilene.Location = New System.Drawing.Point(422, 281)
        Me.llblabilene.Name = "llblabilene"
        Me.llblabilene.Size = New System.Drawing.Size(62, 20)
        Me.llblabilene.TabIndex = 25
        Me.llblabilene.TabStop = True
        Me.llblabilene.Text = "Abilene"
        Me.llblabilene.Visible = False
        '
        'llblsanangelo
        '
        Me.llblsanangelo.ActiveLinkColor = System.Drawing.Color.White
        Me.llblsanangelo.AutoSize = True
        Me.llblsanangelo.BackColor = System.Drawing.Color.Transparent
        Me.llblsanangelo.Location = New System.Drawing.Point(397, 339)
        Me.llblsanangelo.Name = "llblsanangelo"
        Me.llblsanangelo.Size = New System.Drawing.Size(92, 20)
        Me.llblsanangelo.TabIndex = 26
        Me.llblsanangelo.TabStop = True
        Me.llblsanangelo.Text = "San Angelo"
        Me.llblsanangelo.Visible = False
        '
        'cboprojectlocation
        '
        Me.cboprojectlocation.Location = New System.Drawing.Point(395, 666)
        Me.cboprojectlocation.Name = "cboprojectlocation"
        Me.cboprojectlocation.Size = New System.Drawing.Size(370, 28)
        Me.cboprojectlocation.Sorted = True
        Me.cboprojectlocation.TabIndex = 3
        '
        'imgtexasmap
        '
        Me.imgtexasmap.BackColor = System.Drawing.Color.White
        Me.imgtexasmap.Image = CType(resources.GetObject("imgtexasmap.Image"), System.Drawing.Image)
        Me.imgtexasmap.Location = New System.Drawing.Point(11, 31)
        Me.imgtexasmap.Name = "imgtexasmap"
        Me.imgtexasmap.Size = New System.Drawing.Size(779, 631)
        Me.imgtexasmap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgtexasmap.TabIndex = 1
        Me.imgtexasmap.TabStop = False
        '
        'fraunits
        '
        Me.fraunits.Controls.Add(Me.cbochlorideunits)
        Me.fraunits.Controls.Add(Me.lblchlorideunits)
        Me.fraunits.Controls.Add(Me.optenglish)
        Me.fraunits.Controls.Add(Me.optmetric)
        Me.fraunits.Location = New System.Drawing.Point(13, 12)
        Me.fraunits.Name = "fraunits"
        Me.fraunits.Size = New System.Drawing.Size(435, 140)
        Me.fraunits.TabIndex = 0
        Me.fraunits.TabStop = False
        Me.fraunits.Text = "Units"
        '
        'cbochlorideunits
        '
        Me.cbochlorideunits.Items.AddRange(New Object() {"Mass/Volume", "Percent of Concrete"})
        Me.cbochlorideunits.Location = New System.Drawing.Point(134, 89)
        Me.cbochlorideunits.Name = "cbochlorideunits"
        Me.cbochlorideunits.Size = New System.Drawing.Size(228, 28)
        Me.cbochlorideunits.TabIndex = 35
        '
        'lblchlorideunits
        '
        Me.lblchlorideunits.AutoSize = True
        Me.lblchlorideunits.Location = New System.Drawing.Point(10, 98)
        Me.lblchlorideunits.Name = "lblchlorideunits"
        Me.lblchlorideunits.Size = New System.Drawing.Size(108, 20)
        Me.lblchlorideunits.TabIndex = 34
        Me.lblchlorideunits.Text = "Chloride Units"
        '
        'optenglish
        '
        Me.optenglish.Location = New System.Drawing.Point(221, 28)
        Me.optenglish.Name = "optenglish"
        Me.optenglish.Size = New System.Drawing.Size(166, 35)
        Me.optenglish.TabIndex = 1
        Me.optenglish.Text = "English"
        '
        'optmetric
        '
        Me.optmetric.Location = New System.Drawing.Point(16, 28)
        Me.optmetric.Name = "optmetric"
        Me.optmetric.Size = New System.Drawing.Size(166, 35)
        Me.optmetric.TabIndex = 0
        Me.optmetric.Text = "Metric"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudtempduration)
        Me.GroupBox1.Controls.Add(Me.nudlifecycletime)
        Me.GroupBox1.Controls.Add(Me.lbllifecycleduration)
        Me.GroupBox1.Controls.Add(Me.lblanalysisduration)
        Me.GroupBox1.Controls.Add(Me.cboreliability)
        Me.GroupBox1.Controls.Add(Me.lblreliability)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 561)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(435, 230)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Analysis Setup"
        '
        'nudtempduration
        '
        Me.nudtempduration.Location = New System.Drawing.Point(309, 35)
        Me.nudtempduration.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudtempduration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudtempduration.Name = "nudtempduration"
        Me.nudtempduration.Size = New System.Drawing.Size(110, 26)
        Me.nudtempduration.TabIndex = 11
        Me.nudtempduration.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'nudlifecycletime
        '
        Me.nudlifecycletime.Location = New System.Drawing.Point(309, 80)
        Me.nudlifecycletime.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudlifecycletime.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudlifecycletime.Name = "nudlifecycletime"
        Me.nudlifecycletime.Size = New System.Drawing.Size(107, 26)
        Me.nudlifecycletime.TabIndex = 8
        Me.nudlifecycletime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lbllifecycleduration
        '
        Me.lbllifecycleduration.AutoSize = True
        Me.lbllifecycleduration.Location = New System.Drawing.Point(11, 80)
        Me.lbllifecycleduration.Name = "lbllifecycleduration"
        Me.lbllifecycleduration.Size = New System.Drawing.Size(260, 20)
        Me.lbllifecycleduration.TabIndex = 7
        Me.lbllifecycleduration.Text = "Life Cycle Analysis Duration (Years)"
        '
        'lblanalysisduration
        '
        Me.lblanalysisduration.AutoSize = True
        Me.lblanalysisduration.Location = New System.Drawing.Point(11, 41)
        Me.lblanalysisduration.Name = "lblanalysisduration"
        Me.lblanalysisduration.Size = New System.Drawing.Size(274, 20)
        Me.lblanalysisduration.TabIndex = 0
        Me.lblanalysisduration.Text = "Temperature Analysis Duration (days)"
        '
        'cboreliability
        '
        Me.cboreliability.Location = New System.Drawing.Point(213, 172)
        Me.cboreliability.Name = "cboreliability"
        Me.cboreliability.Size = New System.Drawing.Size(206, 28)
        Me.cboreliability.TabIndex = 3
        Me.cboreliability.Visible = False
        '
        'lblreliability
        '
        Me.lblreliability.AutoSize = True
        Me.lblreliability.Location = New System.Drawing.Point(11, 183)
        Me.lblreliability.Name = "lblreliability"
        Me.lblreliability.Size = New System.Drawing.Size(75, 20)
        Me.lblreliability.TabIndex = 2
        Me.lblreliability.Text = "Reliability"
        Me.lblreliability.Visible = False
        '
        'fradate
        '
        Me.fradate.Controls.Add(Me.MonthCalendar1)
        Me.fradate.Controls.Add(Me.lbldate)
        Me.fradate.Controls.Add(Me.lblplacementtime)
        Me.fradate.Controls.Add(Me.cboplacementtime)
        Me.fradate.Location = New System.Drawing.Point(13, 164)
        Me.fradate.Name = "fradate"
        Me.fradate.Size = New System.Drawing.Size(435, 386)
        Me.fradate.TabIndex = 1
        Me.fradate.TabStop = False
        Me.fradate.Text = "Project Time and Date"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(77, 140)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowTodayCircle = False
        Me.MonthCalendar1.TabIndex = 3
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Location = New System.Drawing.Point(160, 80)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(123, 20)
        Me.lbldate.TabIndex = 2
        Me.lbldate.Text = "Placement Date"
        '
        'lblplacementtime
        '
        Me.lblplacementtime.AutoSize = True
        Me.lblplacementtime.Location = New System.Drawing.Point(26, 58)
        Me.lblplacementtime.Name = "lblplacementtime"
        Me.lblplacementtime.Size = New System.Drawing.Size(122, 20)
        Me.lblplacementtime.TabIndex = 0
        Me.lblplacementtime.Text = "Placement Time"
        '
        'cboplacementtime
        '
        Me.cboplacementtime.Location = New System.Drawing.Point(192, 47)
        Me.cboplacementtime.Name = "cboplacementtime"
        Me.cboplacementtime.Size = New System.Drawing.Size(218, 28)
        Me.cboplacementtime.TabIndex = 1
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(934, 737)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(180, 58)
        Me.cmdnext.TabIndex = 4
        Me.cmdnext.Text = "Next"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(555, 740)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(64, 26)
        Me.NumericUpDown1.TabIndex = 6
        Me.NumericUpDown1.Visible = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(747, 740)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(64, 26)
        Me.NumericUpDown2.TabIndex = 7
        Me.NumericUpDown2.Value = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NumericUpDown2.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(480, 750)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "width"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(661, 750)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "depth"
        Me.Label2.Visible = False
        '
        'formGeneral
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(1379, 894)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.cmdnext)
        Me.Controls.Add(Me.fradate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.fraunits)
        Me.Controls.Add(Me.fraprojectlocation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formGeneral"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "General Inputs"
        Me.fraprojectlocation.ResumeLayout(False)
        Me.fraprojectlocation.PerformLayout()
        CType(Me.imgtexasmap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraunits.ResumeLayout(False)
        Me.fraunits.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudtempduration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudlifecycletime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fradate.ResumeLayout(False)
        Me.fradate.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
