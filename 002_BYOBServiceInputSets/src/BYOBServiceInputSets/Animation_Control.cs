/*
 * Shows a concrete age animation for one of three member kinds. updateAnimation sizes the age
 * slider from the total time, hides all three drawings and shows only the one picked by the member
 * type, passing it a dimension summed from depthx. The slider's Scroll handler then sends the
 * chosen age to that same drawing, using the times and member type that updateAnimation stored.
 * updateAnimation must therefore run first; before it, MemberType is 0 and the deck drawing is
 * sent zero times.
 */
namespace BYOBServiceInputSets
{
    public partial class Animation_Control : System.Windows.Forms.UserControl

    {
        /// <summary>
        /// time, Totaltime and timetoCorrosion are kept between calls so the Scroll handler can
        /// resend them to the drawing.
        /// </summary>
        public double time; // this is the current time no the animation
        public double Totaltime; // this is the total time for the animation
        public double timetoCorrosion; // this is the time to corrosion
        public int MemberType;

        public Animation_Control()
        {
            InitializeComponent();
        }

        public void updateAnimation(string cltype, bool metricselected, bool Clpercentselected, int membertype, double[,,] Conc, double[,,,] depthx, double coverdepth, double totaltime,double timetocorrosion,double maxconc)
        {
            lbltotaltime.Text = totaltime.ToString();
            Totaltime = totaltime;
            timetoCorrosion = timetocorrosion;
            // Convert.ToInt16 rounds to the nearest whole year and throws OverflowException above
            // 32767; for example, 75.6 gives a maximum of 76.
            trackBar1.Maximum = System.Convert.ToInt16(Totaltime);
            time = trackBar1.Value;
            lblageselected.Text = trackBar1.Value.ToString();

            // Any membertype other than 0, 1 or 2 leaves all three drawings hidden.
            deck_Drawing1.Hide();
            rectColumn1.Hide();
            circularColumnAnimation1.Hide();

            MemberType = membertype;

            if (membertype == 0)
            {
                // we need the girder spacing
                double girderspacing = 0;
                int numberofels = 0;
                // Skips the first and last elements along the third dimension, so with a length of
                // 5 only depthx[0,0,0,1] to depthx[0,0,0,3] are summed into the spacing.
                for (int i = 1; i < Conc.GetLength(2) - 1; i++)
                {
                    girderspacing = girderspacing + depthx[0, 0, 0, i] * (1000) / 1000;
                    numberofels = numberofels + System.Convert.ToInt16((depthx[0, 0, 0, i] + 0.00051) * 1000);

                } // here we have the spacing of the girders

                deck_Drawing1.Show();
                deck_Drawing1.newAnimation(cltype, metricselected, Clpercentselected, Conc, depthx, coverdepth, girderspacing, time,Totaltime, timetoCorrosion,maxconc);
            }
            else if (membertype == 1)
            {
                // this is for a rectangular column
                double depth = 0;
                // Depth sums every element along the third dimension, and width sums every element
                // along the second from the depthx[1,...] slice; the drawing receives twice each
                // sum.
                for (int i = 0; i < Conc.GetLength(2); i++)
                {
                    depth = depth + depthx[0, 0, 0, i] * (1000) / 1000;
                }
                double width = 0;
                for (int i = 0; i < Conc.GetLength(1); i++)
                {
                    width = width + depthx[1, 0, i, 0] * (1000) / 1000;
                }
                rectColumn1.Show();
                rectColumn1.newAnimation(cltype, metricselected, Clpercentselected, Conc, depthx, coverdepth, depth*2,width*2, time, Totaltime, timetoCorrosion,maxconc);

            } else if (membertype == 2)
            {
                // this is for a circular column
                // work out the radius
                double rad = 0;
                int numberofels = 0;
                // As for the deck, the first and last elements are left out of the radius sum.
                for (int i = 1; i < Conc.GetLength(2) - 1; i++)
                {
                    rad = rad + depthx[0, 0, 0, i] * (1000) / 1000;
                    numberofels = numberofels + System.Convert.ToInt16((depthx[0, 0, 0, i] + 0.00051) * 1000);

                } // here we have the radius



                circularColumnAnimation1.Show();
                circularColumnAnimation1.newAnimation(cltype, metricselected, Clpercentselected, Conc, depthx, coverdepth, rad, time, Totaltime, timetoCorrosion, maxconc);


            }

        } 




        private void trackBar1_Scroll(object sender, System.EventArgs e)
        {
            time = trackBar1.Value;
            lblageselected.Text = trackBar1.Value.ToString();
            // Only the drawing that matches the member type stored by updateAnimation is given the
            // new age and redrawn.
            if (MemberType == 0)
            {
                deck_Drawing1.Change_Time(time, Totaltime, timetoCorrosion);
                deck_Drawing1.PaintBackground = false;
                deck_Drawing1.reDraw();
            }

            else if (MemberType == 1)
            {
                rectColumn1.Change_Time(time, Totaltime, timetoCorrosion);
                rectColumn1.PaintBackground = false;
                rectColumn1.reDraw();
            }

            if (MemberType == 2)
            {
                circularColumnAnimation1.Change_Time(time, Totaltime, timetoCorrosion);
                circularColumnAnimation1.PaintBackground = false;
                circularColumnAnimation1.reDraw();
            }

        }

        /// <summary>
        /// Changes only the slider range and the stored total; the total time label and the shown
        /// drawing stay as they were.
        /// </summary>
        public void updateYears(double totaltime)
        {
            Totaltime = totaltime;
            trackBar1.Maximum = System.Convert.ToInt16(Totaltime);
        }

    }
}
