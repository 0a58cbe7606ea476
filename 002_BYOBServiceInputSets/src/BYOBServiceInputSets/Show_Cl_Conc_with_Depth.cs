/*
 * Builds chloride concentration-versus-depth profiles for each deck in a BridgeDeckList, then
 * plots or exports the profile at one selected age. updateValues must run first. It fills the
 * index-aligned ConcMe, DepthMe and names collections and sets Totaltime, maxConc and the track
 * bar range. Moving the track bar sets time and redraws through Change_Time and updateCLchartDeck;
 * the export button writes the same profiles to a text file. Both the chart and the export turn
 * the age in years into a stored time row by scaling with Totaltime, and convert values through
 * UnitConversion using metricSelected and ClpercentSelected.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace BYOBServiceInputSets
{
    public partial class Show_Cl_Conc_with_Depth : UserControl
    {
        /// <summary>
        /// Selected age in years, taken from the track bar and scaled against Totaltime to pick a
        /// stored time row.
        /// </summary>
        public double time;
        /// <summary>
        /// Age span in years: the longest deck's row count divided by the last deck's
        /// PointsPerYear. It must be non-zero before plotting or exporting.
        /// </summary>
        public double Totaltime;
        /// <summary>
        /// Passed to Change_Time by the scroll handler; the chart is redrawn only when this differs
        /// from 9999.
        /// </summary>
        public double timetoCorrosion;
        public int MemberType;
        public int Time;
        /// <summary>
        /// Y axis maximum for the chart. updateValues sets it to the raw maximum, and
        /// change_maxConc can replace that with a converted value.
        /// </summary>
        public double maxConc;
        public bool metricSelected = true;
        public bool ClpercentSelected = true;
        double[] animation_Values;
        /// <summary>
        /// One analysis name per deck, index-aligned with ConcMe and DepthMe and used in the series
        /// labels.
        /// </summary>
        string[] names;
        private string ClType = "";
        /// <summary>
        /// One array per deck holding the accumulated depth of every node.
        /// </summary>
        private List<double[]> DepthMe = new List<double[]>();
        /// <summary>
        /// Copies of each deck's concentration array. Time row 0 stays at zero because copying
        /// starts at row 1.
        /// </summary>
        public List<double[,,]> ConcMe = new List<double[,,]>();

        public Show_Cl_Conc_with_Depth()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Rebuilds every profile from deckme. Each deck's concentration slice at middle index 0 is
        /// copied. Node depths are the running sum of the mesh spacings times 1000: each interior
        /// node adds its own spacing, the last node adds twice the last spacing, and node 0 sits at
        /// 0. Example: five nodes with spacings of 0.01 give depths 0, 10, 20, 30, 50. Member types
        /// other than 0, 1 and 2 leave both arrays all zero.
        /// </summary>
        public void updateValues(string cltype, Boolean metricselected, bool Clpercentselected, BYOBServiceInputsSets.BridgeDeckList deckme)
        {
            ConcMe.Clear();
            DepthMe.Clear();
            time = trackBar1.Value;
            // maxaccel tracks the largest time-row count seen so far, and maxconc the largest
            // value over all decks together.
            int maxaccel = 0;
            double maxconc = 0;
            names = new string[deckme.DeckList.Count()];
            // This uses the Totaltime left by the previous call, which is 0 on the first call. The
            // range is set again from the new data after each deck.
            trackBar1.Maximum = Convert.ToInt16(Totaltime);
            for (int i = 0; i < deckme.DeckList.Count(); i++)
            {
                if (maxaccel < deckme.DeckList[i].Concentration.GetLength(0))
                {
                    maxaccel = deckme.DeckList[i].Concentration.GetLength(0);
                }
                // Same shape as the source, so indexes carry over unchanged; only middle index 0
                // is filled.
                double[,,] concme = new double[deckme.DeckList[i].Concentration.GetLength(0), deckme.DeckList[i].Concentration.GetLength(1), deckme.DeckList[i].Concentration.GetLength(2)];
                double[] depthme = new double[deckme.DeckList[i].Concentration.GetLength(2)];
                names[i] = deckme.DeckList[i].Proj.analysisName;
                // The three member-type branches differ only in how depth is rounded. Type 0
                // rounds each scaled interior spacing to Int32, type 1 keeps the scaled double,
                // and type 2 rounds to Int16 into an int sum. All three round the doubled last
                // spacing to Int32.
                if (deckme.DeckList[i].description.memberType == 0)
                {
                    double totaldepth = 0;
                    double deltax = 0;
                    // Depths are recomputed for each time row and reset afterwards, so every row
                    // writes the same values. With fewer than two rows the loop never runs and
                    // depthme stays zero.
                    for (int t = 1; t < deckme.DeckList[i].Concentration.GetLength(0); t++)
                    {
                        for (int w = 1; w < deckme.DeckList[i].Concentration.GetLength(2) - 1; w++)
                        {
                            // The maximum covers the interior nodes and node 0, but not the last
                            // node.
                            if (maxconc < deckme.DeckList[i].Concentration[t, 0, w])
                            {
                                maxconc = deckme.DeckList[i].Concentration[t, 0, w];
                            }
                            totaldepth += deckme.DeckList[i].description.meshme.deltax[0][0][0][w] * 1000 / 1000;
                            deltax += (Convert.ToInt32(deckme.DeckList[i].description.meshme.deltax[0][0][0][w] * 1000));
                            concme[t, 0, w] = deckme.DeckList[i].Concentration[t, 0, w];
                            depthme[w] = deltax;
                        }
                        if (maxconc < deckme.DeckList[i].Concentration[t, 0, 0])
                        {
                            maxconc = deckme.DeckList[i].Concentration[t, 0, 0];
                        }
                        // Places the last node two spacings beyond the last interior node.
                        deltax += (Convert.ToInt32(deckme.DeckList[i].description.meshme.deltax[0][0][0][deckme.DeckList[i].Concentration.GetLength(2) - 1] * 2 * 1000));
                        depthme[deckme.DeckList[i].Concentration.GetLength(2) - 1] = deltax;
                        concme[t, 0, 0] = deckme.DeckList[i].Concentration[t, 0, 0];
                        concme[t, 0, deckme.DeckList[i].Concentration.GetLength(2) - 1] = deckme.DeckList[i].Concentration[t, 0, (deckme.DeckList[i].Concentration.GetLength(2) - 1)];
                        depthme[0] = 0;
                        deltax = 0;
                    }
                }
                else if ((deckme.DeckList[i].description.memberType == 1))
                {
                    double deltax = 0;
                    for (int t = 1; t < deckme.DeckList[i].Concentration.GetLength(0); t++)
                    {
                        for (int w = 1; w < deckme.DeckList[i].Concentration.GetLength(2) - 1; w++)
                        {
                            if (maxconc < deckme.DeckList[i].Concentration[t, 0, w])
                            {
                                maxconc = deckme.DeckList[i].Concentration[t, 0, w];
                            }
                            deltax += (deckme.DeckList[i].description.meshme.deltax[0][0][0][w] * 1000);
                            concme[t, 0, w] = deckme.DeckList[i].Concentration[t, 0, w];
                            depthme[w] = deltax;
                        }
                        if (maxconc < deckme.DeckList[i].Concentration[t, 0, 0])
                        {
                            maxconc = deckme.DeckList[i].Concentration[t, 0, 0];
                        }
                        deltax += (Convert.ToInt32(deckme.DeckList[i].description.meshme.deltax[0][0][0][deckme.DeckList[i].Concentration.GetLength(2) - 1] * 2 * 1000));
                        depthme[deckme.DeckList[i].Concentration.GetLength(2) - 1] = deltax;
                        // Node 0 and the last node are copied after the loop here.
                        concme[t, 0, 0] = deckme.DeckList[i].Concentration[t, 0, 0];
                        concme[t, 0, deckme.DeckList[i].Concentration.GetLength(2) - 1] = deckme.DeckList[i].Concentration[t, 0, (deckme.DeckList[i].Concentration.GetLength(2) - 1)];
                        depthme[0] = 0;
                        deltax = 0;
                    }
                }
                else if ((deckme.DeckList[i].description.memberType == 2))
                {
                    // The accumulator is an int here, so each scaled spacing is added as a whole
                    // number.
                    int deltax = 0;
                    for (int t = 1; t < deckme.DeckList[i].Concentration.GetLength(0); t++)
                    {
                        for (int w = 1; w < deckme.DeckList[i].Concentration.GetLength(2) - 1; w++)
                        {
                            if (maxconc < deckme.DeckList[i].Concentration[t, 0, w])
                            {
                                maxconc = deckme.DeckList[i].Concentration[t, 0, w];
                            }
                            deltax += (Convert.ToInt16(deckme.DeckList[i].description.meshme.deltax[0][0][0][w] * 1000));
                            concme[t, 0, w] = deckme.DeckList[i].Concentration[t, 0, w];
                            depthme[w] = deltax;
                        }
                        if (maxconc < deckme.DeckList[i].Concentration[t, 0, 0])
                        {
                            maxconc = deckme.DeckList[i].Concentration[t, 0, 0];
                        }
                        deltax += (Convert.ToInt32(deckme.DeckList[i].description.meshme.deltax[0][0][0][deckme.DeckList[i].Concentration.GetLength(2) - 1] * 2 * 1000));
                        depthme[deckme.DeckList[i].Concentration.GetLength(2) - 1] = deltax;
                        concme[t, 0, 0] = deckme.DeckList[i].Concentration[t, 0, 0];
                        concme[t, 0, deckme.DeckList[i].Concentration.GetLength(2) - 1] = deckme.DeckList[i].Concentration[t, 0, (deckme.DeckList[i].Concentration.GetLength(2) - 1)];
                        depthme[0] = 0;
                        deltax = 0;
                    }
                }
                // Lists grow in the same order as names, which keeps index b aligned across all
                // three collections.
                DepthMe.Add(depthme);
                ConcMe.Add(concme);
                // Recomputed after each deck, so the final label, Totaltime and track bar maximum
                // use the longest row count and the last deck's PointsPerYear. Example: 500 rows
                // at 5 points per year give 100 years and a track bar maximum of 100.
                lbltotaltime.Text = ((maxaccel) / deckme.DeckList[i].description.PointsPerYear).ToString();
                Totaltime = (maxaccel) / deckme.DeckList[i].description.PointsPerYear;
                trackBar1.Maximum = Convert.ToInt32(Totaltime);
                maxConc = maxconc;
            }
        }
        /// <summary>
        /// Sets maxConc to maxconc converted with the current unit flags. Call it after
        /// updateValues, which overwrites maxConc with the raw value.
        /// </summary>
        public void change_maxConc(double maxconc)
        {
            BYOBServiceLibrary.UnitConversion convert = new BYOBServiceLibrary.UnitConversion();
            maxConc = (convert.convertFromPercentCl(metricSelected, ClpercentSelected, maxconc));
        }

        /// <summary>
        /// Draws one line series per deck at the selected age. The row index is
        /// time*(rows-1)/Totaltime, rounded by Convert.ToInt32 to even on .5. With 101 rows,
        /// Totaltime 100 and age 25 this gives row 25; a 51-row deck gives 12.5, which rounds to
        /// 12. Age 0 selects row 0, which is all zeros. A Totaltime of 0 makes the index infinite
        /// or NaN, and Convert.ToInt32 throws.
        /// </summary>
        public void updateCLchartDeck()
        {
            chtdepth.Series.Clear();
            BYOBServiceLibrary.UnitConversion convert = new BYOBServiceLibrary.UnitConversion();
            String lengthtype = "";
            if (metricSelected)
            {
                lengthtype = "(mm)";
            }
            else
            {
                lengthtype = "(in)";
            }
            chtdepth.ChartAreas[0].AxisX.Title = ("Depth " + lengthtype);
            chtdepth.ChartAreas[0].AxisX.Minimum = 0;
            chtdepth.ChartAreas[0].AxisY.Title = ("Cl Conc. " + ClType);
            for (int b = 0; b < (ConcMe.Count()); b++)
            {
                double depth = 0;
                // The 1-based prefix keeps series names distinct even when two decks share an
                // analysis name.
                System.Windows.Forms.DataVisualization.Charting.Series series1 = chtdepth.Series.Add((Convert.ToString(b + 1) + ". " + names[b]));
                series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
                // Set inside the loop, but the value is the same for every deck.
                chtdepth.ChartAreas[0].AxisY.Maximum = maxConc;
                for (int h = 0; h < (ConcMe[b].GetLength(2)); h++)
                {
                    depth = DepthMe[b][h];
                    System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                    double yaxis = 0;
                    yaxis = convert.convertFromPercentCl(metricSelected, ClpercentSelected, ConcMe[b][Convert.ToInt32(time * (ConcMe[b].GetLength(0) - 1) / Totaltime), 0, h]);
                    // Depth goes through the lengthmm case of ConvertToEnglish; concentration goes
                    // through convertFromPercentCl with the same flags.
                    chartpoints.SetValueXY(convert.ConvertToEnglish(metricSelected, "lengthmm", depth), yaxis);
                    series1.Points.Add(chartpoints);
                }
            }
        }

        /// <summary>
        /// Keeps the selected age and its label in step with the track bar before redrawing.
        /// </summary>
        private void trackBar1_Scroll(object sender, EventArgs e)
        {
            time = trackBar1.Value;
            lblageselected.Text = trackBar1.Value.ToString();
            Change_Time(time, Totaltime, timetoCorrosion);
        }

        /// <summary>
        /// Only timetocorrosion is tested; updateCLchartDeck reads the time and Totaltime fields
        /// rather than these parameters.
        /// </summary>
        public void Change_Time(double time, double totaltime, double timetocorrosion)
        {
            if (timetocorrosion != 9999)
            {
                updateCLchartDeck();
            }
        }

        /// <summary>
        /// Writes each deck's profile at the selected age as text. The file has one header line,
        /// then for each deck a Years line, a column header and one depth, concentration line per
        /// node, using the chart's row index and conversions. An empty FileName, as after a
        /// cancelled dialog, skips writing. Exceptions while writing are shown in a message box.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            BYOBServiceLibrary.UnitConversion convert = new BYOBServiceLibrary.UnitConversion();
            String lengthtype = "";
            if (metricSelected)
            {
                lengthtype = "(mm)";
            }
            else
            {
                lengthtype = "(in)";
            }
            SaveFileDialog dialog = new SaveFileDialog();
            dialog.ShowDialog();
            // Reused as the text of each line written.
            string path = "BYOB Service Calculated Data File";
            if (!string.IsNullOrEmpty(dialog.FileName))
            {
                try
                {
                    using (System.IO.StreamWriter file = new System.IO.StreamWriter(dialog.FileName))
                    {
                        file.WriteLine(path);
                        for (int b = 0; b < (ConcMe.Count()); b++)
                        {
                            path = "Years " + Convert.ToString(time);
                            file.WriteLine(path);
                            path = "Depth " + lengthtype + ", Cl Conc. " + ClType;
                            file.WriteLine(path);
                            double depth = 0;
                            for (int h = 0; h < (ConcMe[b].GetLength(2)); h++)
                            {
                                System.Windows.Forms.DataVisualization.Charting.DataPoint chartpoints = new System.Windows.Forms.DataVisualization.Charting.DataPoint();
                                double yaxis = 0;
                                depth = DepthMe[b][h];
                                yaxis = convert.convertFromPercentCl(metricSelected, ClpercentSelected, ConcMe[b][Convert.ToInt32(time * (ConcMe[b].GetLength(0) - 1) / Totaltime), 0, h]);
                                path = Convert.ToString(convert.ConvertToEnglish(metricSelected, "lengthmm", depth)) + ", " + Convert.ToString(yaxis);
                                file.WriteLine(path);
                            }
                        }
                    }
                }
                catch (Exception error)
                {
                    MessageBox.Show("You have a problem with saving." + error.GetBaseException().ToString());
                }
            }
        }
    }
}
