/*
 * Animates chloride concentration over a square section as a double-buffered Windows Forms
 * control, drawing a colour scale, a colour-coded section with four corner steel circles, and a
 * line chart of one row of the grid. A caller passes data to newAnimation, which stores the unit
 * flags, copies the concentration and element-size arrays through Load_Concentration, picks one
 * time frame into animation_Values through Change_Time, converts the colour ceiling through
 * change_maxConc, then invalidates. Each paint runs DrawProgressBar into the back buffer and
 * copies the buffer to the screen. Load_Concentration must run before Change_Time, which sizes and
 * fills the frame from the loaded arrays.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using BYOBServiceLibrary;

namespace BYOBServiceInputSets
{
    public class RectColumn : UserControl
    {
        public bool PaintBackground = true;
        private const BufferedGraphics NO_MANAGED_BACK_BUFFER = null;
        /// <summary>
        /// Process-wide buffer context from BufferedGraphicsManager.Current; the constructor and
        /// the resize handler allocate ManagedBackBuffer from it.
        /// </summary>
        private BufferedGraphicsContext GraphicManager;
        /// <summary>
        /// Off-screen surface that every paint draws into before OnPaint copies it to the screen.
        /// </summary>
        private BufferedGraphics ManagedBackBuffer;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.DataVisualization.Charting.Chart chtCLconc;
        private double TotalDepth;
        private double TotalWidth;
        /// <summary>
        /// Frame index into the first dimension of Concentration, set by Change_Time.
        /// </summary>
        public int Time;
        /// <summary>
        /// Indexed [time frame, x element, y element]; a 1x1x1 placeholder until Load_Concentration
        /// replaces it.
        /// </summary>
        public double[,,] Concentration = new double[1,1,1];
        private double[,] Depthx = new double[1,1];
        private double[,] Depthy = new double[1,1];
        /// <summary>
        /// One time frame of Concentration, chosen by Change_Time and read by showdeck and
        /// updateCLchartDeck.
        /// </summary>
        private double[,] animation_Values = new double[1,1];
        private String ClType = "";
        /// <summary>
        /// Concentration mapped to the top of the colour scale, stored after unit conversion by
        /// change_maxConc.
        /// </summary>
        public double maxConc;
        /// <summary>
        /// A frame index, not a time; showSteel draws the steel as corroded once Time reaches it.
        /// </summary>
        public double timetoCorrosion;
        /// <summary>
        /// Pixel side length of the mirrored section drawn by showdeck; showSteel places the right
        /// and bottom circles from it, so showdeck must run first.
        /// </summary>
        private int animationHeight = 0;
        /// <summary>
        /// showSteel divides this by TotalDepth and by 1000 before scaling it to pixels.
        /// </summary>
        public double coverDepth;
        public bool metricSelected = true;
        public bool ClpercentSelected = true;

        /// <summary>Creates a new animation frame with the given data</summary>
        public void newAnimation(String cltype, bool metricselected, bool Clpercentselected, double[, ,] Conc,
double[, , ,] depthx, double coverdepth, double totaldepth, double totalwidth, double time, double totaltime, double timetocorrosion, double maxconc)
        {
            ClType = cltype;
            coverDepth = coverdepth;
            metricSelected = metricselected;
            ClpercentSelected = Clpercentselected;
            // Order matters: Change_Time reads the arrays loaded here, and change_maxConc converts
            // with the unit flags just stored.
            Load_Concentration(Conc, depthx, totaldepth, totalwidth);
            Change_Time(time, totaltime, timetocorrosion);
            change_maxConc(maxconc);
            reDraw();
        }

        /// <summary>Use this function to redraw the controls graphics.</summary>
        public void reDraw()
        {
            // Only marks the control for repainting; the drawing itself happens later in OnPaint.
            Invalidate();
        }

        /// <summary>Loads chloride concentration matrix and depth matricies into animation.</summary>
        /// <param name="Conc">3D array of chloride concentrations. Conc = Conc(time index, x-depth index, y-depth index).</param>
        /// <param name="depthx">4D array containing the depths of the elements. depthx = depth(direction index, 0, x-depth index, y-depth index).</param>
        /// <param name="totaldepthx">The total depth in the x-direction.</param>
        /// <param name="totaldepthy">The total depth in the y-direction.</param>

        public void Load_Concentration(double[, ,] Conc, double[, , ,] depthx, double totaldepthx, double totaldepthy)
        {
            // TotalDepth holds the y-direction total and TotalWidth the x-direction total;
            // showdeck scales row positions by the first and column positions by the second.
            TotalDepth = totaldepthy;
            TotalWidth = totaldepthx;
            // The control keeps its own element-by-element copy, so later changes to the caller's
            // array do not show in the animation.
            Concentration = new double[Conc.GetLength(0), Conc.GetLength(1), Conc.GetLength(2)];
            for (var time_length_index = 0; time_length_index < Conc.GetLength(0); time_length_index++)
            {
                for (var x_depth_index = 0; x_depth_index < Conc.GetLength(1); x_depth_index++)
                {
                    for (var y_depth_index = 0; y_depth_index < Conc.GetLength(2); y_depth_index++)
                    {
                        Concentration[time_length_index, x_depth_index, y_depth_index] = Conc[time_length_index, x_depth_index, y_depth_index];
                    }
                }
            }

            // Direction 0 of depthx goes into Depthx and direction 1 into Depthy, both sized from
            // Concentration, so depthx must be at least that large in its last two dimensions or
            // the indexing throws.
            Depthx = new double[Concentration.GetLength(1), Concentration.GetLength(2)];
            for (var column_index = 0; column_index < Concentration.GetLength(2); column_index++)
            {
                for (var row_index = 0; row_index < Concentration.GetLength(1); row_index++)
                {
                    Depthx[row_index, column_index] = depthx[0, 0, row_index, column_index];
                }
            }
            Depthy = new double[Concentration.GetLength(1), Concentration.GetLength(2)];
            for (var column_index = 0; column_index < Concentration.GetLength(2); column_index++)
            {
                for (var row_index = 0; row_index < Concentration.GetLength(1); row_index++)
                {
                    Depthy[row_index, column_index] = depthx[1, 0, row_index, column_index];
                }
            }
        }

        /// <summary>Skips painting the background.</summary>
        /// <param name="e"></param>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            // With the erase skipped, showscale paints the whole buffer white at the start of
            // every frame, so each frame fully overwrites the one before.
            return; //do nothing
        }
        #region CLconc subroutines 

        /// <summary>Chooses which chloride concentrations will be shown in frame.</summary>
        /// <param name="time">the current time increment</param>
        /// <param name="totaltime">the totaltime that has elapsed.</param>
        /// <param name="timetocorrosion">the total time it takes to corrode the reinforcement</param>

        public void Change_Time(double time, double totaltime, double timetocorrosion)
        {
            // A fresh grid on each call, sized to one frame of Concentration.
            animation_Values = new double[Concentration.GetLength(1), Concentration.GetLength(2)]; //update animation values

            // Maps elapsed time onto a frame by proportion, truncating. With 11 frames, time 3 and
            // totaltime 10 give 0.3 * 10 = 3; time equal to totaltime gives the last frame, 10. A
            // totaltime of zero makes the quotient infinite or NaN, which Convert.ToInt32 rejects
            // with an OverflowException.
            Time = Convert.ToInt32(Math.Truncate((time / totaltime) * (Concentration.GetLength(0) - 1)));
            // For the value 9999 the corrosion frame is set to the frame count, one past the last
            // index, so Time stays below it on every frame and showSteel never switches to the
            // corroded colour.
            if (timetocorrosion == 9999)
            {
                timetoCorrosion = Convert.ToInt16(Math.Truncate(Convert.ToDouble(Concentration.GetLength(0)))) ;
            }
            else {

                // Same proportional mapping as Time, so both are frame indexes and showSteel
                // compares them directly.
                timetoCorrosion = Convert.ToInt32(Math.Truncate((timetocorrosion / totaltime) * (Concentration.GetLength(0) - 1)));
            }           
            // Copies frame Time out of Concentration into animation_Values, keeping the same
            // element indexes.
            for (var row_index = 0; row_index < Depthx.GetLength(0); row_index++)
            {
                for (var column_index = 0; column_index < Depthy.GetLength(0); column_index++)
                {
                    animation_Values[column_index, row_index] = Concentration[Time, column_index, row_index];
                }
            }
        }

        public void change_maxConc(double maxconc) 
        {
            // Converts with the current metricSelected and ClpercentSelected, so those flags must
            // be set first, as newAnimation does.
            UnitConversion myConverter = new UnitConversion();
            maxConc = myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, maxconc);
        }
        #endregion
        #region GDI functions to animate
        /// <summary>Draws the chloride content scalebar for the entire rc section.</summary>
        private void showscale(Graphics ControlGraphics)
        {
            // Draws 25 swatches, each 20 by 10 pixels at x 400, stacked upward from y 350 to y
            // 110, and six labels 50 pixels apart reading from maxConc down to zero in fifths.
            double value1;
            double value2;
            double value3;
            SolidBrush color = new SolidBrush(Color.Black);
            Font drawFont = new Font(this.Font, FontStyle.Regular);
            int linespacing = 10;

            // Clears the whole control area, so this must be the first drawing step of each frame.
            ControlGraphics.FillRectangle(Brushes.White, 0, 0, Width, Height);
            for (int colourvalue = 0; colourvalue < 25; colourvalue++)
            {
                // Swatch k stands for k/25 of maxConc. Red falls by 5 per step and blue rises by
                // 5; green rises by 20 until 20k passes 125 (k of 7 or more), then is pinned at
                // 130, giving 255. So k = 0 is grey 125,125,125 and k = 24 is 5,255,245.
                value1 = colourvalue * 5;
                value2 = colourvalue * 20;
                if (value2 > 125)
                {
                    value2 = 130;
                }
                value3 = colourvalue * 5;
                var colour = new SolidBrush(Color.FromArgb(System.Convert.ToInt16(125 - value1), System.Convert.ToInt16(125 + value2), System.Convert.ToInt16(125 + value3)));
                ControlGraphics.FillRectangle(colour, 400, 350 - 10 * colourvalue, 20, 10);
               
            }
            ControlGraphics.DrawString("Conc. (kg/m³)", drawFont, color, 430, 80);
            // The top label carries '>' because showdeck caps its colour channels, so every
            // concentration at or above maxConc gets the top colour.
            ControlGraphics.DrawString(">" + maxConc, drawFont, color, 460, 100);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 20),drawFont, color, 460, 100 + linespacing * 5);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 15), drawFont, color, 460, 100 + linespacing * 10);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 10), drawFont, color, 460, 100 + linespacing * 15);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 5), drawFont, color, 460, 100 + linespacing * 20);
            ControlGraphics.DrawString(" " + (maxConc / 25 * 0), drawFont, color, 460, 100 + linespacing * 25);
        }

        /// <summary>Draws the concrete deck.</summary>
        public void showdeck(Graphics ControlGraphics)
        {
            // Paints one quarter of the section cell by cell from animation_Values, mirrors each
            // cell into the other three quarters, then records the drawn size in animationHeight.
            UnitConversion myConverter = new UnitConversion();
            // Starting colour, taken from element [0,0], used for any cell before a model element
            // matches. Red and blue use conc/max*125, and green uses conc/max*250 capped as on the
            // scale. FromArgb needs 0 to 255, which red meets only for concentrations from zero up
            // to maxConc.
            double Value1 = Math.Min(Convert.ToInt32((myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[0, 0])) / maxConc * 125), 125);
            // Unlike red and blue, green has no Math.Min; the check below pins it to 130 once it
            // passes 125, the same rule the scale uses.
            double Value2 = Convert.ToInt32((myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[0, 0])) / maxConc * 250);
            double Value3 = Math.Min(Convert.ToInt32((myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[0, 0])) / maxConc * 125), 125);
            if (Value2 > 125)
            {
                Value2 = Convert.ToInt32(130);
            }
            // This brush stays current until a model element matches a pixel cell; a cell with no
            // match is painted with whatever colour was set last.
            var colour = new SolidBrush(Color.FromArgb(System.Convert.ToInt16(125 - Value1), System.Convert.ToInt16(125 + Value2), System.Convert.ToInt16(125 + Value3)));
            
            // Model indexes where the element search starts. After a match they hold that
            // element's indexes; the column index goes back to 0 after each pixel cell, while the
            // row index carries over for the rest of the draw.
            Int32 hold_column_loop = 0;
            Int32 hold_row_loop = 0;
            // Running sums of element sizes, giving each element's position from the edge; these
            // are scaled to pixels by dividing by TotalDepth or TotalWidth and multiplying by
            // Height - 40.
            double[] column_cumulative_sum_of_depth = new Double[Concentration.GetLength(2)];
            double[] row_cumulative_sum_of_depth = new Double[Concentration.GetLength(1)];

            // With a single element along the last dimension nothing is drawn, and animationHeight
            // keeps its previous value.
            if (Concentration != null && Concentration.GetLength(2) > 1)
            {
                row_cumulative_sum_of_depth[0] = 0;
                for (var row_index = 1; row_index < Concentration.GetLength(2); row_index++)
                {
                    // Entry 0 is zero; each later entry adds the Depthy size at that index down
                    // the first column.
                    row_cumulative_sum_of_depth[row_index] = row_cumulative_sum_of_depth[row_index - 1] + Depthy[row_index, 0];
                }
                column_cumulative_sum_of_depth[0] = 0;
                for (var column_index = 1; column_index < Concentration.GetLength(2); column_index++)
                {
                    // Same running sum across the first row, using Depthx.
                    column_cumulative_sum_of_depth[column_index] = column_cumulative_sum_of_depth[column_index - 1] + Depthx[0, column_index];
                }
                Int32 rows;
                Int32 columns;
                Int32 row_element_count;
                Int32 column_element_count;
                // Cell size in pixels, square because rows and columns always grow together. It
                // starts at 5 and the do-while adds at least one, so it is at least 6; it then
                // grows until it reaches the pixel length of the gap between running sums 1 and 2.
                // For Height 414 the span is 374 px, and a gap of 0.02 in a TotalDepth of 0.3
                // gives 24.9, so the loop stops at 25.
                columns = 5;
                rows = 5;
                do
                {
                    rows++;
                    columns++;
                } while (columns < (row_cumulative_sum_of_depth[2] - row_cumulative_sum_of_depth[1]) / TotalDepth * (Height - 40));
                // Cells per quarter are half of Height - 40, integer-divided by the cell size.
                // With 374 px and 25-pixel cells this is 187 / 25 = 7, so 14 cells span each side.
                row_element_count = (Height - 40)/2 / rows;
                column_element_count = (Height - 40)/2 / columns;

                for (var row_image_index = 0; row_image_index < row_element_count; row_image_index++)
                {
                    for (var column_image_index = 0; column_image_index < column_element_count; column_image_index++)
                    {
                        for (var row_model_index = hold_row_loop; row_model_index < Concentration.GetLength(1); row_model_index++)
                        {
                            for (var column_model_index = hold_column_loop; column_model_index < Concentration.GetLength(2); column_model_index++)
                            {
                                // An element matches a pixel cell when its scaled start position
                                // on both axes falls inside that cell's pixel range, ends
                                // included; when several match, the last one found sets the
                                // colour.
                                if ((row_cumulative_sum_of_depth[row_model_index] / TotalDepth * (Height - 40) >= row_image_index * rows) && 
                                    (row_cumulative_sum_of_depth[row_model_index] / TotalDepth * (Height - 40) <= (row_image_index + 1) * rows) && 
                                    (column_cumulative_sum_of_depth[column_model_index] / TotalWidth * (Height - 40) >= column_image_index * columns) && 
                                    (column_cumulative_sum_of_depth[column_model_index] / TotalWidth * (Height - 40) <= (column_image_index + 1) * columns))
                                {
                                    // Same mapping as the scale: a ratio r of concentration to
                                    // maxConc gives red 125 - 125r, green 125 + 250r pinned to 255
                                    // once above 125, and blue 125 + 125r. For r = 0.4 this is 75,
                                    // 225, 175, which matches scale swatch 10.
                                    Value1 = Math.Min(((myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[row_model_index, column_model_index])) / maxConc * 125), 125);
                                    Value2 = myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[row_model_index, column_model_index]) / maxConc * 250;
                                    if (Value2 > 125)
                                    {
                                        Value2 = 130;
                                    }
                                    Value3 = Math.Min(myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[row_model_index, column_model_index]) / maxConc * 125, 125);
                                    colour = new SolidBrush(Color.FromArgb(System.Convert.ToInt16(125 - Value1), System.Convert.ToInt16(125 + Value2), System.Convert.ToInt16(125 + Value3)));
                                    hold_column_loop = column_model_index;
                                    hold_row_loop = row_model_index;
                                }
                            }
                        }
                        // The cell is drawn at x offset 10, then mirrored left-right, top-bottom
                        // and both, so the picture is four-way symmetric and only one quarter is
                        // ever computed.
                        ControlGraphics.FillRectangle(colour, 10 + column_image_index * columns, row_image_index * rows, columns, rows);
                        // Resets the column search so the next pixel cell scans the columns from
                        // the start.
                        hold_column_loop = 0;
                        ControlGraphics.FillRectangle(colour, 10 + column_element_count * 2 * columns - column_image_index * columns - columns, row_image_index * rows, columns, rows);
                        ControlGraphics.FillRectangle(colour, 10 + column_image_index * columns, row_element_count * 2 * rows - row_image_index * rows - rows, columns, rows);
                        ControlGraphics.FillRectangle(colour, 10 + column_element_count * 2 * columns - column_image_index * columns - columns, row_element_count * 2 * rows - row_image_index * rows - rows, columns, rows);
                    }
                }
                // Full side length of the mirrored square, e.g. 7 * 2 * 25 = 350 pixels.
                animationHeight = column_element_count * 2 * columns;
            }
        }

        /// <summary>Change the cl conc chart at the bottom right graph to the current time.</summary>
        private void updateCLchartDeck()
        {
            // Rebuilds the chart on every paint: old series are removed and one line series is
            // added, with the y axis capped at maxConc and the legend removed.
            chtCLconc.Series.Clear();
            UnitConversion myConverter = new UnitConversion();   
            String DepthUnitString = "";
            if (metricSelected == true)
            {
                DepthUnitString = "(mm)";
            }
            else
            {
                DepthUnitString = "(in)";
            }

            chtCLconc.ChartAreas[0].AxisX.Title = "Depth "+ DepthUnitString;
            chtCLconc.ChartAreas[0].AxisX.Minimum = 0;
            chtCLconc.ChartAreas[0].AxisY.Title = "Cl Conc. "+ ClType;

            // Runs once, so the chart always shows a single series named "1. ".
            for (int series_index = 0; series_index < 1; series_index++)
            {
                Double depth = 0;
                System.Windows.Forms.DataVisualization.Charting.Series series = chtCLconc.Series.Add(Convert.ToString(series_index + 1) + ". ");
                series.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line;
                chtCLconc.ChartAreas[0].AxisY.Maximum = maxConc;
                chtCLconc.Legends.Clear();
                // One point per element along the first dimension of animation_Values, with values
                // taken from the last row of the grid.
                for (int row_index = 0; row_index < animation_Values.GetLength(0); row_index++)
                {
                    System.Windows.Forms.DataVisualization.Charting.DataPoint dp = new System.Windows.Forms.DataVisualization.Charting.DataPoint();                        
                    Double Value = 0;
                    Value = myConverter.convertFromPercentCl(this.metricSelected, this.ClpercentSelected, animation_Values[Depthy.GetLength(0)-1, row_index]);
                    // The x value is the element's starting depth, because depth advances only
                    // after the point is added, by the Depthx size times 1000 to match the axis
                    // labelled mm. With sizes of 0.005 each, the points sit at 0, 5, 10 and so on.
                    dp.SetValueXY(myConverter.ConvertToEnglish(metricSelected, "lengthmm", depth), Value);
                    series.Points.Add(dp);
                    depth = Depthx[0, row_index] * 1000 + depth;
                }                    
            }
        }

        /// <summary>
        /// Draws four 20-pixel circles inset from the section's corners by the cover, mirrored with
        /// animationHeight like the cells; their colour depends on whether the current frame comes
        /// before timetoCorrosion.
        /// </summary>
        private void showSteel(Graphics ControlGraphics)
        {
            UnitConversion myConverter = new UnitConversion();
            Int32 steelArray_x;
            Int32 steelArray_y;
            Int32 xIndex;
            Int32 yIndex;
            SolidBrush color = new SolidBrush(Color.Black);
            SolidBrush covercolor = new SolidBrush(Color.White);
            SolidBrush corroded = new SolidBrush(Color.OrangeRed);
            steelArray_x = 0;
            steelArray_y = 0;
            // Cover offset in pixels, left at 0 when TotalDepth is not positive. For cover 50,
            // TotalDepth 0.3 and Height 414: 50 / 0.3 / 1000 * 374 = 62.3, which Convert.ToInt16
            // rounds to 62.
            if (TotalDepth > 0)
            {
                steelArray_x = Convert.ToInt16(0 + (coverDepth / TotalDepth / 1000 * (Height - 40)));
                steelArray_y = steelArray_x;
            }
            // One pixel up and left of each circle, so the 22-pixel white circle drawn there
            // leaves a one-pixel white ring around the 20-pixel one.
            xIndex = steelArray_x - 1;
            yIndex = steelArray_y - 1;
                    // Before the corrosion frame the circles are black with a white ring; from
                    // that frame on they are orange-red with no ring.
                    if (Time < timetoCorrosion)
                    {
                        //Top left corner rebar
                        ControlGraphics.FillEllipse(covercolor, 10 + xIndex, yIndex, 22, 22);
                        ControlGraphics.FillEllipse(covercolor, animationHeight + 10 - xIndex - 22, yIndex, 22, 22);
                        ControlGraphics.FillEllipse(covercolor, 10 + xIndex, animationHeight - yIndex - 22, 22, 22);
                        ControlGraphics.FillEllipse(covercolor, animationHeight + 10 - xIndex - 22, animationHeight - yIndex - 22, 22, 22);
                        ControlGraphics.FillEllipse(color, 10 + steelArray_x, steelArray_y, 20, 20);
                        ControlGraphics.FillEllipse(color, animationHeight + 10 - steelArray_x - 20, steelArray_y, 20, 20);
                        ControlGraphics.FillEllipse(color, 10 + steelArray_x, animationHeight - steelArray_y - 20, 20, 20);
                        ControlGraphics.FillEllipse(color, animationHeight + 10 - steelArray_x - 20, animationHeight - steelArray_y - 20, 20, 20);
                    }
                    else
                    {
                        ControlGraphics.FillEllipse(corroded, 10 + steelArray_x, steelArray_y, 20, 20);
                        ControlGraphics.FillEllipse(corroded, animationHeight + 10 - steelArray_x - 20, steelArray_y, 20, 20);
                        ControlGraphics.FillEllipse(corroded, 10 + steelArray_x, animationHeight - steelArray_y - 20, 20, 20);
                        ControlGraphics.FillEllipse(corroded, animationHeight + 10 - steelArray_x - 20, animationHeight - steelArray_y - 20, 20, 20);
                    }
        }
        #endregion GDI function to animate

        /// <summary>Draws the animations onto the control.</summary>
        private void DrawProgressBar(Graphics ControlGraphics)
        {
            // Order matters: showscale clears the buffer first, showdeck then sets
            // animationHeight, and showSteel draws on top using it.
            showscale(ControlGraphics);
            showdeck(ControlGraphics);
            showSteel(ControlGraphics);
            // The chart is a child control, so it is updated here but draws itself rather than
            // into the back buffer.
            updateCLchartDeck();
        }

        #region Memory handling for double buffered control

        /// <summary>
        /// The back buffer is allocated here, at the size InitializeComponent sets, so painting
        /// works before any resize.
        /// </summary>
        public RectColumn()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();

            //Cleanup handler to clean up resources (only executed when the application closes).
            Application.ApplicationExit += new EventHandler(MemoryCleanup);

            //This call tells the control that it will take total control by handling its own graphics (double buffer).
            SetStyle(ControlStyles.DoubleBuffer, true);
            SetStyle(ControlStyles.AllPaintingInWmPaint, true);
            SetStyle(ControlStyles.UserPaint, true);

            //Get the graphics buffer for the control for drawing.
            GraphicManager = BufferedGraphicsManager.Current;
            //We want to reallocate a new graphics buffer only if the size is greater than the current one,
            //so set the maximum buffer same as the control's dimensions (add 1 to make sure it's bigger).
            GraphicManager.MaximumBuffer = new Size(Width + 1, Height + 1);
            //Finally, allocate the buffer.  From this point, resizing the control will not allocate more memory unless its 
            //size is greater than it is now.
            ManagedBackBuffer = GraphicManager.Allocate(CreateGraphics(), ClientRectangle);
        }

        /// <summary>
        /// Remove the graphics buffer when the application is closed.
        /// </summary>
        private void MemoryCleanup(System.Object sender, System.EventArgs e)
        {
            //This step isn't required, just good practice.  Allocated memory will get cleaned up on application close.
            if (ManagedBackBuffer != null)
            {
                ManagedBackBuffer.Dispose();
            }
        }

        protected override void OnPaint(PaintEventArgs pe)
        {
            //This method is called to paint the contents of the control.
            //The drawing goes to the Graphics representation of our memory buffer.

            DrawProgressBar(ManagedBackBuffer.Graphics);

            //Render the contents of our buffered memory to the screen.
            ManagedBackBuffer.Render(pe.Graphics);
        }

        /// <summary>
        /// Free up the memory again if the control has been resized (now smaller).
        /// </summary>
        private void DoubleBufferedControl_Resize(object sender, EventArgs e)
        {
            //This will reallocate a new buffer with the new dimensions, but only
            //allocate more memory if the old one wasn't big enough.
            if (ManagedBackBuffer != null)
            {
                // The old buffer is disposed before the new one is allocated, so only one buffer
                // is held at a time.
                ManagedBackBuffer.Dispose();
            }
            GraphicManager.MaximumBuffer = new Size(Width + 1, Height + 1);
            ManagedBackBuffer = GraphicManager.Allocate(CreateGraphics(), ClientRectangle);

            //Update the screen.
            this.Refresh();
        }

        /// <summary>
        /// Dispose of all used memory and graphics buffers.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion Memory handling for double buffered control

        /// <summary>
        /// The chart sits at x 558, right of the scale labels drawn near x 460; the default height
        /// of 414 leaves 374 pixels (Height - 40) for the section.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea1 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend1 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            this.chtCLconc = new System.Windows.Forms.DataVisualization.Charting.Chart();
            ((System.ComponentModel.ISupportInitialize)(this.chtCLconc)).BeginInit();
            this.SuspendLayout();
            // 
            // chtCLconc
            // 
            chartArea1.Name = "ChartArea1";
            this.chtCLconc.ChartAreas.Add(chartArea1);
            legend1.Name = "Legend1";
            this.chtCLconc.Legends.Add(legend1);
            this.chtCLconc.Location = new System.Drawing.Point(558, 0);
            this.chtCLconc.Name = "chtCLconc";
            series1.ChartArea = "ChartArea1";
            series1.Legend = "Legend1";
            series1.Name = "Series1";
            this.chtCLconc.Series.Add(series1);
            this.chtCLconc.Size = new System.Drawing.Size(477, 340);
            this.chtCLconc.TabIndex = 1;
            this.chtCLconc.Text = "chart1";
            // 
            // RectColumn
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chtCLconc);
            this.Name = "RectColumn";
            this.Size = new System.Drawing.Size(1179, 414);
            ((System.ComponentModel.ISupportInitialize)(this.chtCLconc)).EndInit();
            this.ResumeLayout(false);
        }

    }
}
