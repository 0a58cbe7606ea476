using System;
using System.Windows;
using System.Windows.Forms;
using System.Drawing;
using BYOBServiceLibrary;

namespace BYOBServiceInputSets
{
    public partial class CircularColumnAnimation : UserControl
    {
        /// <summary>
        /// When false, nothing in this control paints a background; showscale's full white fill
        /// clears each frame instead.
        /// </summary>
        public bool PaintBackground = true;


        /// <summary>
        /// Indexed [time step, second index, depth layer]. It starts as 1x1x1 so that GetLength
        /// calls made before the first load do not fail.
        /// </summary>
        public double[,,] Concentration = new double[1, 1, 1];
        protected double[] Depth = new double[1];
        protected double[] animation_Values = new double[1];
        protected double TotalDepth;
        public int Time;
        public double maxConc;
        public double timetoCorrosion;
        private string ClType = "";

        public bool metricSelected = true;
        public bool ClpercentSelected = true;
        private double x;
        public double coverDepth;

        #region  Double Buffer Control
        //This code can be used to substantially reduce the amount of flicker associated with a control.
        //Only the paint commands are double buffered.  A graphics buffer is created in memory.  All
        //drawing operations are conducted on the graphics buffer.  The completed product is then sent
        //to the local hardware all at once.

        private const BufferedGraphics NO_MANAGED_BACK_BUFFER = null;

        //Managed buffer variables.
        private BufferedGraphicsContext GraphicManager;
        private BufferedGraphics ManagedBackBuffer;

        #endregion  //Double Buffer Control

        #region  Updates
        /// <summary>
        /// The order matters. Change_Time sizes and fills animation_Values from the freshly loaded
        /// Concentration and Depth. change_maxConc reads the unit flags set above. reDraw then
        /// paints the result.
        /// </summary>
        public void newAnimation(string cltype,
                                 bool metricselected,
                                 bool Clpercentselected,
                                 double[,,] Conc,
                                 double[,,,] depth,
                                 double coverdepth,
                                 double totaldepth,
                                 double time,
                                 double totaltime,
                                 double timetocorrosion,
                                 double maxconc)
        {
            ClType = cltype;
            coverDepth = coverdepth;
            metricSelected = metricselected;
            ClpercentSelected = Clpercentselected;
            Load_Concentration(Conc, depth, totaldepth);
            Change_Time(time, totaltime, timetocorrosion);
            change_maxConc(maxconc);
            reDraw();
        }

        public void reDraw()
        {
            Invalidate();
        }
        #endregion

        #region Update Animation Values
        /// <summary>
        /// Copies Conc element by element, so later changes to the caller's array do not reach the
        /// animation. Only the first slice of depth, [0,0,0,*], is kept, and its last dimension
        /// must be at least Conc.GetLength(2) long.
        /// </summary>
        public void Load_Concentration(double[,,] Conc, double[,,,] depth, double totaldepth)
        {
            TotalDepth = totaldepth;
            //Save the concentration so it doesn't have to change size if we're in the  middle of
            //an animation when the function is called.

            //These arrays start with a value of zero to avoid runtime errors so the arrays must
            //be redimensioned here.

            Concentration = new double[(Conc.GetLength(0)), (Conc.GetLength(1)), (Conc.GetLength(2))];
            for (int a = 0; a < Conc.GetLength(0); a++)
            {
                for (int b = 0; b < Conc.GetLength(1); b++)
                {
                    for (int c = 0; c < Conc.GetLength(2); c++)
                    {
                        Concentration[a, b, c] = Conc[a, b, c];
                    }
                }
            }

            Depth = new double[Concentration.GetLength(2)];

            for (int a = 0; a < Concentration.GetLength(2); a++)
            {
                Depth[a] = depth[0, 0, 0, a];
            }
        }
        /// <summary>
        /// Left empty on purpose. With AllPaintingInWmPaint set, an erase here would only flicker
        /// before OnPaint covers it.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            //The background is not painted; OnPaint covers the whole control.
        }

        /// <summary>
        /// time must lie between 0 and totaltime, or Time indexes past the last step. A totaltime
        /// of zero gives a non-finite ratio, and Convert.ToInt16 throws on it.
        /// </summary>
        public void Change_Time(double time, double totaltime, double timetocorrosion)
        {
            //This function updates the animation if the times are changed.
            animation_Values = new double[Concentration.GetLength(2)];

            //Time denotes what year we are in (transformed by the ratio of the total time in the calculation to how
            //many data points we have (substracted by 1)

            Time = Convert.ToInt16(Math.Truncate(time / (totaltime) * (Concentration.GetLength(0) - 1)));

            // 9999 marks a run with no corrosion. The step count is used because it is one past
            // the last valid Time, so the bars never turn red.
            if (timetocorrosion == 9999) timetoCorrosion = Convert.ToInt16(Math.Truncate(Convert.ToDouble(Concentration.GetLength(0))));
            else
                timetoCorrosion = Convert.ToInt16(Math.Truncate(timetocorrosion / (totaltime) * (Concentration.GetLength(0) - 1)));


            //Define the current animation values as the concentrations at the defined time step.
            for (int a = 0; a < Depth.GetLength(0); a++)
            {
                // Reversed: animation_Values[0] holds Concentration's last depth entry.
                animation_Values[a] = Concentration[Time, 0, Depth.GetLength(0) - 1 - a];
            }
        }
        public void change_maxConc(double maxconc)
        {
            //These changes allow for the flyover values to be accurate in terms of cl percentages
            UnitConversion converter = new UnitConversion();
            // Stored already converted. It becomes the chart's Y-axis maximum.
            maxConc = converter.convertFromPercentCl(metricSelected, ClpercentSelected, maxconc);
        }
        #endregion

        #region "Show Scale"
        /// <summary>
        /// Clears the whole back buffer to white, so it must be drawn first in DrawProgressBar.
        /// </summary>
        private void showscale(Graphics ControlGraphics)
        {
            //This first for loop sets the colors for the scale on the right side of the
            //animations below.
            double coloringR;
            double coloringG;
            double coloringB;

            ControlGraphics.FillRectangle(Brushes.White, 0, 0, this.Width, this.Height);

            const int textSpacing = 10;
            for (int a = 0; a < 25; a++)
            {
                coloringR = a * 5;
                coloringG = (a * 20);
                // The cap of 130 makes the green component exactly 255. Any larger value would
                // make Color.FromArgb throw.
                if (coloringG > 125) coloringG = 130;
                coloringB = (a * 5);

                SolidBrush rectangleBrush = new SolidBrush(Color.FromArgb(
                Convert.ToInt16(125 - coloringR), Convert.ToInt16(125 + coloringG), Convert.ToInt16(125 + coloringB)));

                // 25 swatches of 10 px, stacked upward from y = 350. Swatch 0 is grey
                // (125,125,125) and swatch 24 is (5,255,245).
                ControlGraphics.FillRectangle(rectangleBrush, 400, 350 - (textSpacing * a), 20, 10);
            }

            //This for loop finally writes the text next to the scale so it is understandable.
            var Inc = 10;
            Font drawFont = new Font(Font, FontStyle.Regular);
            SolidBrush drawbrush = new SolidBrush(Color.Black);

            ControlGraphics.DrawString("Conc. (kg/m³)", drawFont, drawbrush, 430, (80));

            // The top label carries ">" because concentrations at or above this value reach the
            // end of the colour range.
            ControlGraphics.DrawString(">" + maxConc, drawFont, drawbrush, 460, (100));

            ControlGraphics.DrawString(" " + (maxConc / 25 * 20), drawFont, drawbrush, 460, 100 + (Inc) * 5);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 15), drawFont, drawbrush, 460, 100 + (Inc) * 10);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 10), drawFont, drawbrush, 460, 100 + (Inc) * 15);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 5), drawFont, drawbrush, 460, 100 + (Inc) * 20);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 0), drawFont, drawbrush, 460, 100 + (Inc) * 25);
        }
        #endregion

        #region "Show Deck"
        public virtual void showdeck(Graphics ControlGraphics)
        {
            //Here, we only need the units for conversions rather than names or values.
            UnitConversion converter = new UnitConversion();

            // Depth[1] is read below, so at least two depth layers are required. The initial 1x1x1
            // arrays skip drawing.
            if ((Concentration != null) && (Concentration.GetLength(2) > 1))
            {
                double coloringR = 0;
                x = 0;
                double incrementer = 0;
                double coloringG;
                double coloringB;

                double depthRatio = Depth[1] * (Height - 40) / TotalDepth;

                //First set of colors to draw our circles with
                coloringR = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[0]) * (125) / maxConc;
                // At a concentration equal to maxConc the ring colour is (0,255,250),
                // matching the top of the scale.
                coloringG = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[0]) * (250) / maxConc;

                //Blue uses half the colored value - this expression means we're choosing
                //a little bit higher green and blue at low concentrations - bigger colored highlight around steel bar.
                coloringB = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[0]) * (250) / maxConc * (125) / (250);
                if (coloringG > 125) coloringG = 130;
                if (coloringR > 125) coloringR = 125;
                if (coloringB > 125) coloringB = 125;

                SolidBrush circlebrush = new SolidBrush(Color.FromArgb(
                Convert.ToInt16(125 - coloringR),
                Convert.ToInt16(125 + coloringG),
                Convert.ToInt16(125 + coloringB)));
                // Rings are 3 px wide (jj) and drawn from the outside in. Each smaller disc covers
                // the centre of the previous one, leaving a 3 px band. With Height 414 the
                // drawable height is 374, giving 124 bands of which the first 62 are drawn.
                for (int jj = 3, ii = 0; ii < (((Height - 40) / jj) / 2); ii += 1)
                {
                    x = 0;
                    // x is the depth at the start of each layer. TotalDepth maps to half the
                    // drawable height, i.e. the radius.
                    for (int depthlayer = 0; depthlayer < Concentration.GetLength(2); depthlayer++)
                    {
                        // A ring takes the colour of the layer whose start depth falls inside its
                        // 3 px band. With no such layer, it keeps the previous ring's brush.
                        if ((x / TotalDepth) / 2 * (Height - 40) > (ii) * jj &
                        (x / TotalDepth) * (Height - 40) / 2 < (ii + 1) * jj)
                        {
                            coloringR = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[depthlayer]) * (125) / maxConc;
                            coloringG = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[depthlayer]) * (250) / maxConc;

                            if (coloringG > 125) coloringG = 130;
                            coloringB = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[depthlayer]) * (250) / maxConc * (125) / (250);
                            if (coloringR > 125) coloringR = 125;
                            if (coloringB > 125) coloringB = 125;
                            circlebrush = new SolidBrush(Color.FromArgb(
                            (Convert.ToInt16(125 - coloringR)),
                            (Convert.ToInt16(125 + coloringG)),
                            (Convert.ToInt16(125 + coloringB))));
                        }
                        x = x + Depth[depthlayer];
                    }
                    if (ii < (((Height - 40) / jj) - 2))
                    {
                        // Ring ii is inset ii*3 px on every side, 10 px from the left edge. For ii
                        // = 0 the diameter is 124 * 3 = 372 px.
                        ControlGraphics.FillEllipse(circlebrush, (10 + ii * (jj)), (ii * (jj)),
                        Convert.ToInt16((Height - 40) / jj) * (jj) - (ii) * (jj) * 2, Convert.ToInt16((Height - 40) / jj) * (jj) - (ii) * (jj) * 2);
                    }
                }
                x = x + Convert.ToInt16(incrementer);
            }
        }
        #endregion

        #region "Update Chart"
        /// <summary>
        /// Runs on every paint. Clearing the series and legends first keeps points from piling up
        /// across frames.
        /// </summary>
        private void updateCLchartDeck()
        {
            chtCLconc.Series.Clear();
            //This charts the Cl vs. Depth at the current time step.
            UnitConversion converter = new UnitConversion();

            //We'll display the unit with the axis title
            string unitLength = "";
            if (metricSelected)
                unitLength = "(mm)";
            else
                unitLength = "(in)";

            chtCLconc.ChartAreas[0].AxisX.Title = "Depth " + unitLength;
            chtCLconc.ChartAreas[0].AxisX.Minimum = 0;
            chtCLconc.ChartAreas[0].AxisY.Title = "Cl Conc. " + ClType;

            //Create a series in the chart called "Time Increment X"
            for (int id = 0; id < 1; id++)
            {
                double depthhere = 0;
                System.Windows.Forms.DataVisualization.Charting.Series CLchartlevelDeck = chtCLconc.Series.Add(Convert.ToString(id + 1) + ". ");
                //Define a linear type graph.
                CLchartlevelDeck.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
                //Declare the Y axis as the to the maximum concentration defined for the animation
                chtCLconc.ChartAreas[0].AxisY.Maximum = maxConc;
                chtCLconc.Legends.Clear();

                //We have a zero byte array when the structure is first initiated.  The -1 allows us to avoid a run-time error.
                for (int depthlevel = 0; depthlevel < animation_Values.GetLength(0) - 1; depthlevel++)
                {
                    // Depth values are scaled by 1000 before the "lengthmm" conversion, so the X
                    // axis is built in millimetres.
                    System.Windows.Forms.DataVisualization.Charting.DataPoint cldata = new System.Windows.Forms.DataVisualization.Charting.DataPoint();

                    //convert from percent if necessary
                    double clValueTotal = converter.convertFromPercentCl(metricSelected, ClpercentSelected, animation_Values[depthlevel]);

                    //Chart the Cl Concentration
                    cldata.SetValueXY(converter.ConvertToEnglish(metricSelected, "lengthmm", depthhere), clValueTotal);
                    CLchartlevelDeck.Points.Add(cldata);

                    //Increment the depth
                    depthhere = Depth[depthlevel] * 1000 + depthhere;
                }
            }
        }
        #endregion

        #region "Show Steel"

        /// <summary>
        /// Four bars sit at the top, left, bottom and right of the section, inset from the edge by
        /// the cover.
        /// </summary>
        protected virtual void showSteel(Graphics ControlGraphics)
        {
            int coloring2 = 0;
            int coloring = 0;
            SolidBrush coloreclips = new SolidBrush(Color.Black);
            SolidBrush coloreclips2 = new SolidBrush(Color.White);
            SolidBrush coloreclipsActiveCorrode = new SolidBrush(Color.OrangeRed);

            if (TotalDepth > 0)
                coloring = Convert.ToInt16(0 * 5 + (coverDepth) / TotalDepth / 1000 * (Height - 40) / 2);
            coloring2 = coloring - 1;

            //The white background radius is slightly larger than the steel bars to give them an outline.
            if (Time < timetoCorrosion)
            {
                // These white 22 px discs are offset one pixel out from the 20 px black bars,
                // leaving a one-pixel outline.
                ControlGraphics.FillEllipse(coloreclips2, (Convert.ToInt16((Height - 40) / 2) + 10) - (11), (coloring2), 22, 22);
                ControlGraphics.FillEllipse(coloreclips2, (10 + coloring2), Convert.ToInt16((Height - 40) / 2) - (11), 22, 22);
                ControlGraphics.FillEllipse(coloreclips2, ((Convert.ToInt16((Height - 40) / 2)) - (11) + 10), (Convert.ToInt16(Height - 40) - coloring2 - 22), 22, 22);
                ControlGraphics.FillEllipse(coloreclips2, (10 + Convert.ToInt16(Height - 40) - coloring2 - 22), Convert.ToInt16((Height - 40) / 2 - 11), 22, 22);


                ControlGraphics.FillEllipse(coloreclips, (Convert.ToInt16((Height - 40) / 2) + 10) - (10), (coloring), 20, 20);
                ControlGraphics.FillEllipse(coloreclips, (10 + coloring), Convert.ToInt16((Height - 40) / 2) - (10), 20, 20);
                ControlGraphics.FillEllipse(coloreclips, ((Convert.ToInt16((Height - 40) / 2)) - (10) + 10), (Convert.ToInt16(Height - 40) - coloring - 20), 20, 20);
                ControlGraphics.FillEllipse(coloreclips, (10 + Convert.ToInt16(Height - 40) - coloring - 20), Convert.ToInt16((Height - 40) / 2 - 10), 20, 20);
            }
            else
            {
                // Once Time reaches timetoCorrosion, the bars are drawn orange-red without the
                // white outline.
                ControlGraphics.FillEllipse(coloreclipsActiveCorrode, (Convert.ToInt16((Height - 40) / 2) + 10) - (10), (coloring), 20, 20);
                ControlGraphics.FillEllipse(coloreclipsActiveCorrode, (10 + coloring), Convert.ToInt16((Height - 40) / 2) - (10), 20, 20);
                ControlGraphics.FillEllipse(coloreclipsActiveCorrode, ((Convert.ToInt16((Height - 40) / 2)) - (10) + 10), (Convert.ToInt16(Height - 40) - coloring - 20), 20, 20);
                ControlGraphics.FillEllipse(coloreclipsActiveCorrode, (10 + Convert.ToInt16(Height - 40) - coloring - 20), Convert.ToInt16((Height - 40) / 2 - 10), 20, 20);
            }
        }
        
        //This function pulls together images of the structure in question depending on which are shown.
        private void DrawProgressBar(System.Drawing.Graphics ControlGraphics)
        {
            // Later calls paint over earlier ones: the white fill and scale first, then the rings,
            // then the bars on top.
            showscale(ControlGraphics);
            showdeck(ControlGraphics);
            showSteel(ControlGraphics);
            updateCLchartDeck();
        }
        #endregion

        #region  OnPaint
        //Although the progress bar is very simple, this as an ease of use to initialize and trigger paint events.
        protected override void OnPaint(PaintEventArgs pe)
        {
            // The buffer is allocated to the client rectangle in the constructor and in the resize
            // handler. It must exist before the first paint.
            DrawProgressBar(ManagedBackBuffer.Graphics);
            ManagedBackBuffer.Render(pe.Graphics);
        }
        #endregion  //OnPaint

        #region Double BufferControl
        public CircularColumnAnimation()
        {
            //required for window construction
            InitializeComponent();

            // The back buffer is released at application exit, not in Dispose.
            Application.ApplicationExit += new EventHandler(MemoryCleanup);

            //This code sets the styles so the control knows to use this code as opposed to the systems paint
            //services.
            //AllPaintingInWMPaint - form won't erase the background
            //UserPaint - the control paints itself.  Note we are painting in "OnPaint"
            this.SetStyle(ControlStyles.DoubleBuffer, true);
            this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
            // UserPaint together with AllPaintingInWmPaint routes all drawing through OnPaint.
            this.SetStyle(ControlStyles.UserPaint, true);

            //Get a grapics context for the application
            GraphicManager = BufferedGraphicsManager.Current;

            //Specifiy how big you would like your buffer context
            //Load the size of the client rectangle into the max buffer sizes
            //This solves thread issue for small window sizes
            GraphicManager.MaximumBuffer = new System.Drawing.Size(this.Width + 1,
            this.Height + 1);

            //Allocate Buffer
            ManagedBackBuffer = GraphicManager.Allocate(this.CreateGraphics(), this.ClientRectangle);
        }
        private void MemoryCleanup(object sender, EventArgs e)
        {
            //free up resources before we terminate;
            if (ManagedBackBuffer != null)
            {
                ManagedBackBuffer.Dispose();
            }
        }
        /// <summary>
        /// The old buffer is disposed before a new one is allocated at the new size. Refresh then
        /// repaints at once.
        /// </summary>
        private void DoubleBufferedControl_Resize(object sender, EventArgs e)
        {
            //As good practice, always dispose your managed buffer once you're done with it.
            if (ManagedBackBuffer != null)
            {
                ManagedBackBuffer.Dispose();
            }

            //Reassign the buffer to the current graphics context
            GraphicManager.MaximumBuffer = new System.Drawing.Size(this.Width + 1, this.Height + 1);
            ManagedBackBuffer = GraphicManager.Allocate(this.CreateGraphics(), this.ClientRectangle);

            //Refresh the control to update the bitmap in the new size.
            Refresh();
        }
        #endregion //Double Buffered Control
    }
}
