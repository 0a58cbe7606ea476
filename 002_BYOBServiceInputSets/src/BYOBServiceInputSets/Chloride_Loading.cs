/*
 * Lets a user edit the chloride exposure and barrier settings held in the shared chloride object
 * chlor, and plots its surface concentration for each year of the analysis period. The host fills
 * the lists first, with load_defaultBarrier_Types, load_defaultClClasses or get_ClOptionsforCity,
 * then calls load_chloride; after that the control's event handlers write each edit into chlor and
 * redraw the chart. Most handlers also raise ClChanged so the host can react. Csmax is kept in
 * chlor as percent chloride and converted to and from the selected display unit at every read and
 * write, using metricselected and percentselected.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using System.IO;
using BYOBServiceLibrary;
using BYOBServiceInputsSets;

namespace BYOBServiceInputSets
{
    public partial class Chloride_Loading : UserControl
    {
        /// <summary>
        /// Number of yearly points drawn by load_chart_chloride, for years 0 to AnalysisPeriod-1;
        /// zero or a negative value draws an empty line.
        /// </summary>
        public int AnalysisPeriod;
        /// <summary>
        /// Live settings edited by this control; the host reads the result from here after
        /// ClChanged fires.
        /// </summary>
        public chloride chlor = new chloride();
        /// <summary>
        /// Kept in the same order as the cwlBarrier items, so a combo index selects its Barrier
        /// directly in switch_Barrier_Type.
        /// </summary>
        public List<Barrier> default_Barrier = new List<Barrier>();
        /// <summary>
        /// Snapshot stored by assign_default_values and restored by load_default_values.
        /// </summary>
        private chloride default_chlor = new chloride();
        /// <summary>
        /// Unit label shown beside CsMax and appended to the chart's Y-axis title.
        /// </summary>
        public string Clunittype = "";

        public double initialCL;

        /// <summary>
        /// These two flags are passed to every UnitConversion call, so they must be set before any
        /// value is shown or read back.
        /// </summary>
        private bool metricselected;
        private bool percentselected;
        /// <summary>
        /// Same order as the cwlChlorideLoadingTypes items; the combo's cboIndex is used directly
        /// as an index into this list.
        /// </summary>
        private List<ClExposureClass> ClList = new List<ClExposureClass>();

        public Chloride_Loading()
        {
            InitializeComponent();
        }


        /// <summary>
        /// Fills the combo with names only; ClList stays as it is, so
        /// cwlChlorideLoadingTypes_CBOChanged does nothing while ClList is empty.
        /// </summary>
        public void load_ChlorideLoadingTypes(string[] chloridenames, int chlorideclass)
        {
            cwlChlorideLoadingTypes.AssignValues(chloridenames, "Chloride Exposure Class", chlorideclass);
        }


        /// <summary>
        /// Unit flags, AnalysisPeriod and initialCL are all set before load_chart_chloride runs so
        /// the chart uses the new values. Setting the checkboxes can fire their CheckedChanged
        /// handlers. Clearing chkmanualbarrier calls switch_Barrier_Type, which indexes
        /// default_Barrier, so barrier types must be loaded first.
        /// </summary>
        public void load_chloride(double initialCl, string csmaxlabel, chloride Cl, int analysisperiod, bool metric_selected, bool weight_selected)
        {
            metricselected = metric_selected;
            percentselected = weight_selected;
            Clunittype = csmaxlabel;
            chlor.Assign_Exposure(Cl);

            var unitconvert = new UnitConversion();
            twlcsmax.AssignValues("CsMax", csmaxlabel, unitconvert.convertFromPercentCl(metric_selected, weight_selected, chlor.ClClass.Csmax));

            cwlChlorideLoadingTypes.Assign_By_Match(chlor.ClClass.chlorideLoadingType);

            nwlb.InitializeControlValues("b", "", chlor.ClClass.B);
            nwlb.assign_Decimal(0.0005, 4);
            AnalysisPeriod = analysisperiod;
            initialCL = initialCl;
            chkmanualbarrier.Checked = chlor.manual_barrier;
            chkmanualcoefficients.Checked = chlor.manual_surface_conc;
            load_chart_chloride();
            cwlBarrier.AssignValue(chlor.BarrierType);
        }


        private void Chloride_Loading_Load(object sender, EventArgs e)
        {
            // Starting values for the barrier inputs; switch_Barrier_Type overwrites them from the
            // selected barrier's defaults.
            iwlDegredation.InitializeControlValues("Degredation Period", "yrs", 10);
            iwlReapplication.InitializeControlValues("Reapplication Period", "yrs", 10);
            iwlWarranty.InitializeControlValues("Warranty Period", "yrs", 20);
        }


        /// <summary>
        /// Rebuilds the whole series on each call. Each point is the surface concentration, in
        /// percent, for year i, converted to the display unit.
        /// </summary>
        public void load_chart_chloride()
        {
            chart1.Series.Clear();
            var graphline = chart1.Series.Add("Default");
            graphline.ChartType = SeriesChartType.Line;
            // Both barrier arguments of calcsurfaceconcentration get this fixed 1, not
            // chlor.BarrierType.
            var barriertype = 1;
            var propend = new CalcNodalValues();
            var unitconvert = new UnitConversion();
            chart1.ChartAreas[0].AxisX.Title = "Time (yrs)";
            chart1.ChartAreas[0].AxisY.Title = "Cl Conc. " + Clunittype;
            for (var i = 0; i < AnalysisPeriod; i++)
            {
                var dataPoint1 = new DataPoint();
                double cs_corrected = 0;
                cs_corrected = propend.calcsurfaceconcentration(i, barriertype, barriertype, initialCL, chlor);
                dataPoint1.SetValueXY(i,
                    new object[] {unitconvert.convertFromPercentCl(
                            metricselected, percentselected, cs_corrected
                        )
                    });
                graphline.Points.Add(dataPoint1);
            }
        }


        /// <summary>
        /// Replaces ClList and the combo items with clClasses. The previous choice ClExposureChosen
        /// is reselected only when ClList already held classes. Otherwise, or when no name matches,
        /// index 0 is selected. If two classes share the name, the last one wins.
        /// </summary>
        public void load_defaultClClasses(List<ClExposureClass> clClasses, string ClExposureChosen)
        {
            var origClasschosen = "";
            if (ClList.Count > 0) {
                origClasschosen = ClExposureChosen;
            }
            var classindex = 0;
            if (ClList != null)
            {
                ClList.Clear();
            }
            var clClassNumber = clClasses.Count();
            var clClassNames = new string[clClassNumber];
            for (var i = 0; i < clClassNumber; i++)
            {
                clClassNames[i] = clClasses[i].chlorideLoadingType;
                ClList.Add(clClasses[i]);
                if (origClasschosen == ClList[i].chlorideLoadingType)
                {
                    classindex = i;
                }
            }
            cwlChlorideLoadingTypes.AssignValues(clClassNames, "Chloride Exposure Class", classindex);
        }


        /// <summary>
        /// The combo names come from barr in the same order as default_Barrier, which keeps the two
        /// aligned by index. The current chlor.BarrierType stays selected.
        /// </summary>
        public void load_defaultBarrier_Types(List<Barrier> barr)
        {
            if (default_Barrier.Count != 0)
            {
                default_Barrier.Clear();
            }
            var barrnum = barr.Count;
            var barrname = new string[barrnum];
            for (var i = 0; i < barrnum; i++)
            {
                barrname[i] = barr[i].Barrier_Type;
            }
            default_Barrier.AddRange(barr);
            cwlBarrier.AssignValues(barrname, "Barrier Type", chlor.BarrierType);
        }


        /// <summary>
        /// Csmax is stored in percent, so only its displayed value is converted again for the new
        /// units. No ClChanged is raised.
        /// </summary>
        public void change_unit_system(bool metric_selected, bool percent_selected, string csmaxlabel)
        {
            percentselected = percent_selected;
            metricselected = metric_selected;
            Clunittype = csmaxlabel;

            twlcsmax.AssignUnitLabel(csmaxlabel);
            var convert = new UnitConversion();
            twlcsmax.AssignValue(convert.convertFromPercentCl(metric_selected, percentselected, chlor.ClClass.Csmax));
            load_chart_chloride();
        }


        /// <summary>
        /// Stores the reset target only; nothing on screen changes until load_default_values is
        /// called.
        /// </summary>
        public void assign_default_values(chloride cl, int analperiod, double inCl)
        {
            default_chlor.Assign_Exposure(cl);
            AnalysisPeriod = analperiod;
            initialCL = inCl;
        }


        /// <summary>
        /// Restores chlor from the snapshot and refreshes CsMax, b and the barrier combo. The
        /// checkboxes and ClChanged are left untouched here.
        /// </summary>
        public void load_default_values()
        {
            chlor.Assign_Exposure(default_chlor);
            twlcsmax.AssignValue(new UnitConversion().convertFromPercentCl(metricselected, percentselected, chlor.ClClass.Csmax));
            nwlb.AssignValue(chlor.ClClass.B);
            cwlBarrier.AssignValue(default_chlor.BarrierType);
            load_chart_chloride();
        }


        /// <summary>
        /// Converts the typed display value back to percent before storing it. No ClChanged is
        /// raised here, unlike the barrier handlers.
        /// </summary>
        private void twlcsmax_TXTChanged()
        {
            var convert = new UnitConversion();
            chlor.ClClass.Csmax = convert.convertToPercentCl(metricselected, percentselected, twlcsmax.Value);
            load_chart_chloride();
        }


        private void nwlb_NUDChanged()
        {
            chlor.ClClass.B = Convert.ToDouble(nwlb.Value);
            load_chart_chloride();
        }


        /// <summary>
        /// For each of degradation, reapplication and warranty, the selected default is written
        /// into chlor.barrier and replaces any manual value. The field is shown only for a
        /// non-sentinel default. For example, degradation 0, reapplication 1000000 and warranty 0
        /// hide all three fields and the manual checkbox.
        /// </summary>
        private void switch_Barrier_Type(int barrier_Type)
        {
            var show_checkbox = false;
            // barrier_Type must be a valid index into default_Barrier, so barrier types must be
            // loaded before this runs.
            if (default_Barrier[barrier_Type].getdegredation() != 0)
            {
                iwlDegredation.Show();
                iwlDegredation.AssignValue(default_Barrier[barrier_Type].getdegredation());
                chlor.barrier.assigndegredation(default_Barrier[barrier_Type].getdegredation());
                show_checkbox = true;
            }
            else
            {
                iwlDegredation.Hide();
                chlor.barrier.assigndegredation(default_Barrier[barrier_Type].getdegredation());
            }

            if (default_Barrier[barrier_Type].getreapplication() != 1000000)
            {
                iwlReapplication.Show();
                show_checkbox = true;
                iwlReapplication.AssignValue(default_Barrier[barrier_Type].getreapplication());
                chlor.barrier.assignreapplication(default_Barrier[barrier_Type].getreapplication());
            }
            else
            {
                iwlReapplication.Hide();
                chlor.barrier.assignreapplication(default_Barrier[barrier_Type].getreapplication());
            }

            if (default_Barrier[barrier_Type].getwarranty() != 0)
            {
                iwlWarranty.Show();
                show_checkbox = true;
                iwlWarranty.AssignValue(default_Barrier[barrier_Type].getwarranty());
                chlor.barrier.assignwarranty(default_Barrier[barrier_Type].getwarranty());
            }
            else
            {
                iwlWarranty.Hide();
                chlor.barrier.assignwarranty(default_Barrier[barrier_Type].getwarranty());
            }

            // The manual-override checkbox appears only when at least one barrier field is
            // visible.
            if (!show_checkbox)
            {
                chkmanualbarrier.Hide();
            }
            else
            {
                chkmanualbarrier.Show();
            }

            load_chart_chloride();
            OnClValueChanged();
        }

        /// <summary>
        /// The three assignments from the inputs are followed by switch_Barrier_Type, which
        /// replaces all three with the defaults of the newly chosen type. Convert.ToInt16 throws
        /// OverflowException for values above 32767.
        /// </summary>
        private void cwlBarrier_CBOChanged()
        {
            chlor.BarrierType = cwlBarrier.cboIndex;
            chlor.barrier.assignBarrierType(cwlBarrier.cboText);

            chlor.barrier.assigndegredation(Convert.ToInt16(iwlDegredation.Value));
            chlor.barrier.assignreapplication(Convert.ToInt16(iwlReapplication.Value));
            chlor.barrier.assignwarranty(Convert.ToInt16(iwlWarranty.Value));

            switch_Barrier_Type(chlor.BarrierType);
        }


        /// <summary>
        /// Checking only enables the fields, and later edits go through their NUDChanged handlers.
        /// Unchecking reapplies the barrier defaults through switch_Barrier_Type, which also
        /// redraws and raises ClChanged.
        /// </summary>
        private void checkBox2_CheckedChanged(object sender, EventArgs e)
        {
            if (chkmanualbarrier.Checked)
            {
                iwlWarranty.Enabled = true;
                iwlDegredation.Enabled = true;
                iwlReapplication.Enabled = true;
            }
            else
            {
                iwlWarranty.Enabled = false;
                iwlDegredation.Enabled = false;
                iwlReapplication.Enabled = false;
                switch_Barrier_Type(chlor.BarrierType);
                OnClValueChanged();
            }
            chlor.manual_barrier = chkmanualbarrier.Checked;
        }

        [Category("Action")]
        [Description("Fires when the DataGridView control value is changed")]
        public event ChangedClValueHandler ClChanged;

        /// <summary>
        /// The null check means raising the event with no subscribers does nothing.
        /// </summary>
        protected virtual void OnClValueChanged()
        {
            if (ClChanged != null)
            {
                ClChanged();
            }
        }

        public delegate void ChangedClValueHandler();


        /// <summary>
        /// Each barrier input handler stores its value in chlor.barrier, then redraws the chart and
        /// notifies the host.
        /// </summary>
        private void iwlWarranty_NUDChanged()
        {
            chlor.barrier.assignwarranty(Convert.ToInt16(iwlWarranty.Value));
            load_chart_chloride();
            OnClValueChanged();
        }


        private void iwlDegredation_NUDChanged()
        {
            chlor.barrier.assigndegredation(Convert.ToInt16(iwlDegredation.Value));
            load_chart_chloride();
            OnClValueChanged();
        }


        private void iwlReapplication_NUDChanged()
        {
            chlor.barrier.assignreapplication(Convert.ToInt16(iwlReapplication.Value));
            load_chart_chloride();
            OnClValueChanged();
        }


        /// <summary>
        /// Unchecking disables CsMax and b but keeps their manual values in chlor. The class
        /// defaults come back only when a new exposure class is chosen in the combo.
        /// </summary>
        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
            if (chkmanualcoefficients.Checked)
            {
                twlcsmax.Enabled = true;
                nwlb.Enabled = true;
            }
            else
            {
                twlcsmax.Enabled = false;
                nwlb.Enabled = false;
                OnClValueChanged();
            }
            chlor.manual_surface_conc = chkmanualcoefficients.Checked;
        }

        public List<ClExposureClass> get_ClOptionsforCity(string location)
        {
            // Expects "State, City" as MemberDescript.projectLocation holds it; text without ", "
            // makes cityState[1] throw before the try block, so the exception reaches the caller.
            TextReader clfile = new StreamReader(Application.StartupPath + @"\Weather Files\chloride service life data.dat");

            // The first two lines of the data file are skipped as headers.
            clfile.ReadLine();
            clfile.ReadLine();
            var clMaxesatLocation = new List<ClExposureClass>();
            string[] delimiters = {","};
            string[] cityStateDelimiter = {", "};

            var cityState = location.Split(cityStateDelimiter, StringSplitOptions.RemoveEmptyEntries);
            var state = cityState[0];
            var city = cityState[1];
            var currentClVals = new string[]
                {"1", "2", "3", "3", "3", "3", "3", "3", "9", "3", "3", "3", "3", "3"};
            try
            {
                // Scans rows until both state (column 0) and city (column 1) match. If none match,
                // ReadLine returns null at end of file, Split throws, and the empty catch returns
                // whatever has been collected, which is then an empty list.
                do
                {
                    currentClVals = clfile.ReadLine().Split(delimiters, StringSplitOptions.RemoveEmptyEntries);
                } while (!(state == currentClVals[0] & city == currentClVals[1]));

                // Coastal locations (column 2 equal to TRUE) get four fixed classes ahead of the
                // three built from the file.
                if (currentClVals[2] == "TRUE")
                {
                    var splashzone = new ClExposureClass(0.8, 100, "Splash Zone");
                    clMaxesatLocation.Add(splashzone);
                    var sprayzone = new ClExposureClass(1, 0.15, "Spray Zone");
                    clMaxesatLocation.Add(sprayzone);
                    var onehalfmilezone = new ClExposureClass(0.6, 0.06, "Within 0.5 Miles of Ocean");
                    clMaxesatLocation.Add(onehalfmilezone);
                    var onemilezone = new ClExposureClass(0.6, 0.03, "Within 1 Mile of Ocean");
                    clMaxesatLocation.Add(onemilezone);
                }
                

                // Columns 4 to 9 form three pairs. In each pair the odd column is passed to the
                // constructor first and the even column second. If a value fails to parse, the
                // catch returns only the classes added so far, for example just the four coastal
                // ones.
                var Parkinggarage = new ClExposureClass(Convert.ToDouble(currentClVals[5]), Convert.ToDouble(currentClVals[4]), "Parking Garage");
                clMaxesatLocation.Add(Parkinggarage);
                var secondaryroad = new ClExposureClass(Convert.ToDouble(currentClVals[7]), Convert.ToDouble(currentClVals[6]), "Urban Road");
                clMaxesatLocation.Add(secondaryroad);
                var primaryroad = new ClExposureClass(Convert.ToDouble(currentClVals[9]), Convert.ToDouble(currentClVals[8]), "Rural Road");
                clMaxesatLocation.Add(primaryroad);



                clfile.Close();
            }
            catch
            {
            }
            return clMaxesatLocation;
        }

        /// <summary>
        /// Ignored while ClList is empty. With manual coefficients checked, the user's Csmax and b
        /// are kept and only the class name changes.
        /// </summary>
        private void cwlChlorideLoadingTypes_CBOChanged()
        {
            if (ClList.Count > 0)
            {
                if (!chkmanualcoefficients.Checked)
                {
                    var convert = new UnitConversion();
                    twlcsmax.AssignValue(
                        convert.convertFromPercentCl(metricselected, percentselected, ClList[cwlChlorideLoadingTypes.cboIndex].Csmax));
                    chlor.ClClass.Csmax = ClList[cwlChlorideLoadingTypes.cboIndex].Csmax;

                    nwlb.AssignValue(ClList[cwlChlorideLoadingTypes.cboIndex].B);
                    chlor.ClClass.B = ClList[cwlChlorideLoadingTypes.cboIndex].B;
                }
                chlor.ClClass.chlorideLoadingType = ClList[cwlChlorideLoadingTypes.cboIndex].chlorideLoadingType;
                load_chart_chloride();
                OnClValueChanged();
            }
        }

        /// <summary>
        /// The memory stream is left open because a Bitmap built from a stream needs that stream
        /// for its whole lifetime.
        /// </summary>
        public Bitmap GetChartImage()
        {
            var stream = new MemoryStream();
            chart1.SaveImage(stream, ChartImageFormat.Bmp);

            return new Bitmap(stream);
        }
    }
}
