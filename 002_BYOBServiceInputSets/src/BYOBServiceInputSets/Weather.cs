using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace BYOBServiceInputSets
{
    public partial class Weather : UserControl
    {
       
        /// <summary>
        /// Raised after a table edit, once the chart and expose have both been updated.
        /// </summary>
        public delegate void ChangedDGridValueHandler();
        [Category("Action"), Description("Fires when the DataGridView control value is changed")]
        public event ChangedDGridValueHandler DGridChanged;

        public BYOBServiceInputsSets.Exposure expose = new BYOBServiceInputsSets.Exposure();
        String temperatureunits = "";
        private bool metric_selected;
        
        public Weather()
        {
            InitializeComponent();
        }
        /*Load_weather takes in the changed points and the original points. It assigns
         * the metric_selected and temperatureunits variables for graphing purposes.  It assigns
         * the exposure conditions to the cl exposure. It then loads the table with the data
         * and its column headers. It then loads the updated and original data into chart.
         */
        public void load_weather(int numtemppointsperyear, String path, Double[][] updateddata, 
            String temperatureUnits, bool metricselected, bool manuallychanged)
        {
            // This must run first, because load_chart reads metric_selected and temperatureunits.
            assign_metric(metricselected, temperatureUnits);
            String[] strings = new String[2];
            strings[0] = "Days";
            strings[1] = temperatureUnits;
            // The table and chart below read expose.originalTemperature and
            // expose.updatedTemperature, so expose must be assigned before them.
            expose.Assign_Exposure(numtemppointsperyear, path, updateddata,manuallychanged);
            manually_Editable_Table1.load_data("Temperature", expose.originalTemperature, expose.updatedTemperature, strings, metricselected,"Temperature",manuallychanged);
            load_chart(expose.originalTemperature, expose.updatedTemperature);
        }
        /*The purpose of this function is to assign these variables for graphing purposes.
         */
        public void assign_metric(bool metricselected, String temperatureUnits)
        {
            metric_selected = metricselected;
            temperatureunits = temperatureUnits;
        }
        /*load chart has two array variables original data and updated data. This containes
         * the data points for 365 days from the original data and also the points that the user
         * manually inputs onto the initial code.  It loads the points onto the chart for graphing
         * in celsius or fahrenheit given the user's temperature preferences.
         */
        private void load_chart(Double[][] originaldata, Double[][] updateddata)
        {
            BYOBServiceLibrary.UnitConversion convert = new BYOBServiceLibrary.UnitConversion();
           
            chart1.Series.Clear();
            chart1.ChartAreas[0].AxisX.Title = "Time (Days)";
            chart1.ChartAreas[0].AxisX.Minimum = 0;
            chart1.ChartAreas[0].AxisX.Maximum = 365;
            chart1.ChartAreas[0].AxisY.Title = "Temperature " + temperatureunits;
            System.Windows.Forms.DataVisualization.Charting.Series series1 = chart1.Series.Add("Default");
            series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline;
            for (int i = 0; i < (originaldata)[0].Length; i++)
            {
                System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                chartpoints.SetValueXY(originaldata[0][i], convert.ConvertToEnglish(metric_selected, "Temperature", originaldata[1][i]));
                series1.Points.Add(chartpoints);
            }
            // A year with fewer than 365 points gets a closing point at day 365 that repeats the
            // first temperature, so the curve returns to its start. With 12 points, a 13th is
            // added at day 365.
            if ((originaldata)[0].Length < 365)
            {
                System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints2 = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                chartpoints2.SetValueXY(365, (convert.ConvertToEnglish(metric_selected, "Temperature", (originaldata)[1][0])));
                series1.Points.Add(chartpoints2);
            }
            System.Windows.Forms.DataVisualization.Charting.Series series2 = chart1.Series.Add("User-Selected");
            series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline;
            for (int i = 0; i < (updateddata)[0].Length; i++)
            {
                System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                chartpoints.SetValueXY((updateddata)[0][i], convert.ConvertToEnglish(metric_selected, "Temperature", (updateddata)[1][i]));
                series2.Points.Add(chartpoints);
            }
            if ((updateddata)[0].Length < 365)
            {
                System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints2 = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                chartpoints2.SetValueXY(365, (convert.ConvertToEnglish(metric_selected, "Temperature", (updateddata)[1][0])));
                series2.Points.Add(chartpoints2);
            }
        }
        /*This function is called whenever there is a change in the dgchanged function in the
         * table.  The function loads the data that has been inputed by the user into the table
         * to the chart for graphing purposes.  It calls OnDGridValueChanged.
         */
        private void manually_Editable_Table1_DGChanged_1()
        {
            // The table's arrays become the new source for the chart and for expose. The event is
            // raised last so that subscribers see the updated exposure.
            load_chart(manually_Editable_Table1.original_table_data, manually_Editable_Table1.data_for_table);
            expose.assign_UpdatedTemp(manually_Editable_Table1.data_for_table);
            expose.manual = manually_Editable_Table1.manuallyselected;
            OnDGridValueChanged();
        }

        protected virtual void OnDGridValueChanged()
        {
            // The event is null when nothing has subscribed.
            if (DGridChanged != null)
                DGridChanged();
        }

        public Bitmap GetChartImage()
        {
            // A Bitmap built from a stream needs that stream open for the Bitmap's lifetime, so ms
            // is not disposed here.
            System.IO.MemoryStream ms = new System.IO.MemoryStream();
            chart1.SaveImage(ms, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp);
            return new Bitmap(ms);
        }
        
    }
}
