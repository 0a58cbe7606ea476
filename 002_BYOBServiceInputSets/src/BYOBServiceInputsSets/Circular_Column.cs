using System;
using System.Linq;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// Class which calculates chloride migration and D values for circular members.
    /// </summary>
    public class Circular_Column
    {
        /// <summary>
        /// bridgedeck object assigned as deck
        /// </summary>
        public BridgeDeck deck = new BridgeDeck();

        /// <summary>
        /// D values in 1D temp profile
        /// </summary>
        private double[] Diffusion;

        /// <summary>
        /// Profile across length of x for chloride migration calculation coefficient
        /// </summary>
        private double[] a0;

        /// <summary>
        /// Concentration profile across x and t in 1D
        /// </summary>
        private double[,,] Conc1d = new double[0, 0, 0];

        /// <summary>
        /// Temperature at the current time step
        /// </summary>
        private double Tconc;

        /// <summary>
        /// Old concentratio for chlorides that is used in the 2D problem
        /// </summary>
        private double[] oldConc1d = new double[0];

        /// <summary>
        /// New concentration for chloride in the 2D problem
        /// </summary>
        private double[] newConc1d = new double[0];

        /// <summary>
        /// dtheta value used in chloride migration
        /// </summary>
        private double dtheta;

        /// <summary>
        /// Constructor for circular column class
        /// </summary>
        /// <param name="bridgedeck"></param>
        public Circular_Column(BridgeDeck bridgedeck)
        {
            // The deck is held by reference, so results computed here relate to that same deck
            // object.
            deck = bridgedeck;
        }

        /// <summary>
        /// Method to calculate diffusion values using the parameters defined
        /// </summary>
        /// <returns></returns>
        public double[,,] calcdiffusion()
        {
            InitializeVariables();

            initializeConc1d();

            // Inner steps run timestepsforCalculation times per stored point; only every
            // timestepsforCalculation-th step is saved into Conc1d.
            for (int j = 1; j <= deck.description.analysisperiod * deck.description.PointsPerYear * deck.description.timestepsforCalculation; j++)
            {
                Tconc = calcTemperature(j);

                calcD1d(j);

                calca0();

                calcConcentration(j);

                //store animation variables
                if (System.Math.IEEERemainder(j, deck.description.timestepsforCalculation) == 0)
                {
                    for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
                    {
                        // j is a multiple of timestepsforCalculation here, so j /
                        // timestepsforCalculation is the stored time index, running from 1 to the
                        // last slot; slot 0 keeps zeros.
                        Conc1d[j / (deck.description.timestepsforCalculation), 0, i] = newConc1d[i];
                    }
                }
            }
            return Conc1d;
        }

        /// <summary>
        /// Method to initialize the varialbes utilized for this calculation
        /// </summary>
        private void InitializeVariables()
        {
            Diffusion = new double[deck.description.meshme.NumNodesX];
            Conc1d = new double[deck.description.PointsPerYear * deck.description.analysisperiod + 1, 1, deck.description.meshme.NumNodesX];
            a0 = new double[deck.description.meshme.NumNodesX];
            newConc1d = new double[deck.description.meshme.NumNodesX];
            oldConc1d = new double[deck.description.meshme.NumNodesX];
            // The section is treated as a 30-degree sector of the circle, in radians.
            dtheta = 30.0 * System.Math.PI / 180.0;
        }

        /// <summary>
        /// Method to assign the old concentration to equal as intitial concentration
        /// </summary>
        private void initializeConc1d()
        {
            // Starts at 1, so node 0 keeps 0 instead of the initial concentration.
            for (int i = 1; i < deck.description.meshme.NumNodesX; i++)
            {
                oldConc1d[i] = deck.Concrete.InitialConc;
                newConc1d[i] = deck.Concrete.InitialConc;
            }
        }

        /// <summary>
        /// Method which interpolates the temperature at a time step from the temperature profile
        /// </summary>
        /// <param name="k"></param>
        /// <returns></returns>
        private double calcTemperature(int k)
        {
            int index1d = 0;
            bool Temp = false;
            double tconc, value;
            int firstend, secondend;
            double IntelVal, intelfct;
            int firstday = deck.Proj.Dateselected.DayOfYear;
            // Integer division here, so elapsed days are truncated to whole days before being
            // shifted by the start date.
            value = k * 365 / (deck.description.PointsPerYear * deck.description.timestepsforCalculation);
            // Wraps the elapsed days onto a day of the year from 1 to 365, counted from the
            // selected start date's day of year.
            tconc = value + firstday - System.Math.Truncate((value + firstday - 1) / 365) * 365;
            int loopcounter = deck.Expose.updatedTemperature[0].Length;

            // Past the last sample day, the value is interpolated between the last sample and the
            // first sample of the next year.
            if (tconc >= deck.Expose.updatedTemperature[0][loopcounter - 1])
            {
                index1d = loopcounter - 1;
            }
            else
            {
                // Assumes row 0 of updatedTemperature holds day numbers in ascending order;
                // otherwise the scan runs past the end of the array.
                do
                {
                    if (tconc <= deck.Expose.updatedTemperature[0][index1d + 1])
                    {
                        Temp = true;
                    }
                    else
                    {
                        index1d++;
                    }
                } while (Temp == false);
            }

            firstend = index1d;
            if (firstend == loopcounter - 1)
            {
                secondend = 0;
                // The wrap interval spans the year end, for example from day 335 to day 1 is 365 -
                // 335 + 1 = 31 days.
                IntelVal = 365 - deck.Expose.updatedTemperature[0][firstend] + deck.Expose.updatedTemperature[0][secondend];
            }
            else
            {
                secondend = firstend + 1;
                IntelVal = deck.Expose.updatedTemperature[0][secondend] - deck.Expose.updatedTemperature[0][firstend];
            }

            intelfct = (tconc - deck.Expose.updatedTemperature[0][firstend]) / IntelVal;

            // Linear interpolation of the temperature row between the two bracketing sample days.
            return deck.Expose.updatedTemperature[1][firstend] - (deck.Expose.updatedTemperature[1][firstend] - deck.Expose.updatedTemperature[1][secondend]) * intelfct;
        }

        /// <summary>
        /// Method to calculate the value of 1D diffusion
        /// </summary>
        /// <param name="k"></param>
        private void calcD1d(int k)
        {
            double t;
            t = System.Convert.ToDouble(k) * 365 / (deck.description.PointsPerYear * deck.description.timestepsforCalculation);
            CalcNodalValues calcvalue = new CalcNodalValues();
            double Dt;
            // Reference age 28 days and reference temperature 23 °C are fixed here; the mix's
            // TimeRef and TempRef are not used.
            Dt = calcvalue.calcDt(deck.Concrete.D28, deck.Concrete.m, t, 28, 23, Tconc);

            for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
            {
                Diffusion[i] = Dt;
            }
        }

        /// <summary>
        /// Method to calculate a coefficeint which is related to chloride migration at certain points
        /// </summary>
        private void calca0()
        {
            for (int j = 0; j < deck.description.meshme.NumNodesX - 1; j++)
            {
                try
                {
                    var i = deck.description.meshme.dx[0][0][0][j] / Diffusion[j];
                    var r = deck.description.meshme.dx[0][0][0][j + 1] / Diffusion[j + 1];
                }
                catch
                {
                }

                finally
                {
                    double i = 0;
                    double r = 0;

                    // Harmonic-style combination of the two neighbouring node resistances dx/D
                    // gives the conductance between nodes j and j+1.
                    i = deck.description.meshme.dx[0][0][0][j] / Diffusion[j];
                    r = deck.description.meshme.dx[0][0][0][j + 1] / Diffusion[j + 1];
                    if (i == 0 & r == 0)
                    {
                        a0[j] = 0;
                    }
                    else if (i == 0)
                    {
                        a0[j] = 1 / r * dtheta * deck.description.meshme.nodedepth[0][0][0][j];
                    }
                    else if (r == 0)
                    {
                        a0[j] = 1 / i * dtheta * deck.description.meshme.nodedepth[0][0][0][j];
                    }
                    else
                    {
                        a0[j] = 1 / (i + r) * dtheta * deck.description.meshme.nodedepth[0][0][0][j];
                    }
                }
            }
            // The end coefficients are zeroed; node 0 is the centre with no flux across it, and
            // the last node's value is set as the surface concentration.
            a0[a0.GetLength(0) - 1] = 0; //for nbconc
            a0[0] = 0;
        }

        /// <summary>
        /// Method to calculate the concentration of chlorides in the profile which is related to the temperature profile and the surface chloride concentration, and the D and a0 coefficients.
        /// </summary>
        /// <param name="time"></param>
        private void calcConcentration(int time)
        {
            // Length of one inner step in seconds; 365 days split into PointsPerYear *
            // timestepsforCalculation steps.
            double intervaltime = 365 / System.Convert.ToDouble(deck.description.PointsPerYear * deck.description.timestepsforCalculation) * 24 * 60 * 60;
            CalcNodalValues calcsurfaceconcentration = new CalcNodalValues();
            // This call's result is discarded; only the next call sets the surface node.
            calcsurfaceconcentration.calcsurfaceconcentration(time, deck.description.PointsPerYear, deck.description.timestepsforCalculation, 0, deck.chlor);
            newConc1d[a0.GetLength(0) - 1] = calcsurfaceconcentration.calcsurfaceconcentration(time, deck.description.PointsPerYear, deck.description.timestepsforCalculation, 0, deck.chlor);

            // Explicit update of the centre node from its one neighbour.
            newConc1d[0] = oldConc1d[0] + (oldConc1d[1] * a0[0] - oldConc1d[0] * a0[0]) * intervaltime / (deck.description.meshme.deltax[0][0][0][0] * dtheta * deck.description.meshme.deltax[0][0][0][0]);
            for (int j = 1; j < a0.GetLength(0) - 1; j++)
            {
                // Explicit finite-volume update: flux in from j-1 and out to j+1, scaled by this
                // node's sector area.
                newConc1d[j] = oldConc1d[j] + (oldConc1d[j - 1] * a0[j - 1] + oldConc1d[j + 1] * a0[j] - oldConc1d[j] * a0[j - 1] - oldConc1d[j] * a0[j]) * intervaltime / (deck.description.meshme.deltax[0][0][0][j] * dtheta * deck.description.meshme.nodedepth[0][0][0][j]);
                if (j == a0.GetLength(0) - 1)
                {
                    newConc1d[j] = oldConc1d[j] + (oldConc1d[j - 1] * a0[j - 1] + oldConc1d[j + 1] * a0[j] - oldConc1d[j] * a0[j - 1] - oldConc1d[j] * a0[j]) * intervaltime / (deck.description.meshme.deltax[0][0][0][j] * dtheta * deck.description.meshme.nodedepth[0][0][0][j]);
                }
            }
            // Copies the values, so the next step reads only the previous step's profile.
            System.Array.Copy(newConc1d, oldConc1d, newConc1d.Length);
        }

        /// <summary>
        /// Method to assign the concentration values to a 2D array as oppose to 1D, which utilizes the depth of steel and the amount of cover to determine diffusion parameters.
        /// </summary>
        /// <param name="Clprofile"></param>
        /// <param name="cover"></param>
        /// <param name="nodespace"></param>
        /// <param name="nodedepth"></param>
        /// <param name="Clthreshhold"></param>
        /// <returns></returns>
        public double[] concatsteel1D(double[,,] Clprofile, double cover, double nodespace, double[][][][] nodedepth, double Clthreshhold)
        {
            int numdepthnodes = 0;
            int numtimes = 0;
            int pt = 0;
            int mpt = 0;
            numdepthnodes = Clprofile.GetLength(2);
            numtimes = Clprofile.GetLength(0);

            for (int i = 0; i < numdepthnodes - 1; i++)
            {
                // Finds the pair of nodes that bracket the steel depth, measured inward from the
                // outer node by cover in mm times 0.001 to give metres.
                if (nodedepth[0][0][0][numdepthnodes - 1] - cover * .001 >= nodedepth[0][0][0][i] & nodedepth[0][0][0][numdepthnodes - 1] - cover * .001 < nodedepth[0][0][0][i + 1])
                {
                    mpt = i;
                }
            }

            pt = mpt + 1;
            double relation;
            // Fraction of the bracket interval lying between the steel and node pt, used for
            // linear interpolation.
            relation = (cover * .001 - (nodedepth[0][0][0][numdepthnodes - 1] - nodedepth[0][0][0][pt])) / (nodedepth[0][0][0][pt] - nodedepth[0][0][0][mpt]);

            double[] concsteel;
            concsteel = new double[numtimes];

            for (int i = 0; i < numtimes; i++)
            {
                // Interpolated concentration at steel depth for every stored time point.
                concsteel[i] = Clprofile[i, 0, pt] - (Clprofile[i, 0, pt] - Clprofile[i, 0, mpt]) * relation;
            }

            return concsteel;
        }
    }
}
