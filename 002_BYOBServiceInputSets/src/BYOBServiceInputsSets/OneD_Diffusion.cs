/*
 * Runs an explicit finite-difference model of concentration entering from one surface along the x
 * axis of the deck's mesh over the analysis period. On each step calcDiffusion calls
 * calcTemperature, calcD1d, calca0 and calcConcentration in that order. Each of these reads what
 * the one before it wrote: Tconc, then Diffusion, then a0. calcConcentration advances newConc1d
 * from oldConc1d. Every timestepsforCalculation steps the profile is stored as one row of Conc1d,
 * which is returned.
 */
using System;
using BYOBServiceLibrary;

namespace BYOBServiceInputsSets
{
    public class OneD_Diffusion
    {
        #region Local Properties
        private double[] Diffusion;
        /// <summary>
        /// Results are indexed [stored point, 0, node]; the middle dimension always has length 1.
        /// </summary>
        private double[,,] Conc1d = new double[0, 0, 0]; 

        private double Tconc;
        private double[] oldConc1d = new double[0], newConc1d = new double[0];
        private double[] a0;
        public BridgeDeck deck = new BridgeDeck();
        #endregion

        #region Constructor
        public OneD_Diffusion(BridgeDeck bridgedeck)
        {
            this.deck = bridgedeck;

        }
        #endregion

        #region public API
        public double[,,] calcDiffusion()
        {
            this.InitializeVariables();
            this.initializeConc1d();
            // Total steps are analysisperiod × PointsPerYear × timestepsforCalculation; for
            // example, 50 × 12 × 10 = 6000.
            for (int timestep = 1; timestep <= (deck.description.analysisperiod * (deck.description.PointsPerYear * deck.description.timestepsforCalculation)); timestep++)
            {
                //Tconc: temperature at this time step
                Tconc = calcTemperature(timestep);
                //D1d: diffusion coefficient at each node
                calcD1d(timestep);
                //a0: coeff of diffusion between 2 nodes
                calca0();
                //Conc1d: concentration over time 
                calcConcentration(timestep);
                //store concentration
                if (Math.IEEERemainder(timestep, deck.description.timestepsforCalculation) == 0)
                {

                    // A row is stored only when timestep is a whole multiple of
                    // timestepsforCalculation, at row timestep / timestepsforCalculation. With 10
                    // steps per stored point, steps 10, 20, ... fill rows 1, 2, .... Row 0 is
                    // never written here and stays zero.
                    for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
                    {
                        this.Conc1d[timestep / deck.description.timestepsforCalculation, 0, i] = this.newConc1d[i];
                    }
                }
            }
            return this.Conc1d;
        }
        #endregion

        #region Calculations
        private void InitializeVariables()
        {
            this.Diffusion = new double[deck.description.meshme.NumNodesX];
            // One row per stored point plus row 0: 12 × 50 + 1 = 601 rows, the last filled by step
            // 6000 / 10 = 600.
            this.Conc1d = new double[deck.description.PointsPerYear * deck.description.analysisperiod + 1, 1, deck.description.meshme.NumNodesX];
            this.a0 = new double[deck.description.meshme.NumNodesX];
            this.newConc1d = new double[deck.description.meshme.NumNodesX];
            this.oldConc1d = new double[deck.description.meshme.NumNodesX];
        }

        private void initializeConc1d()
        {
            // Node 0 is left at zero here; calcConcentration writes the surface value into it on
            // each step.
            for (int j = 1; j < deck.description.meshme.NumNodesX; j++)
            {
                this.oldConc1d[j] = deck.Concrete.InitialConc;
                this.newConc1d[j] = deck.Concrete.InitialConc;
            }
        }

        /// <summary>
        /// Interpolates the temperature for step k from updatedTemperature. Row 0 is searched as
        /// ascending day-of-year stamps, and row 1 holds the temperature at each stamp.
        /// </summary>
        private double calcTemperature(int k)
        {
            int FromIndex = 0, ToIndex = 0;
            bool foundQ = false;
            double timeQ, correctedTimeQ, interval, fractBetween;
            int Q = 0, CQ;
            Q = this.deck.Expose.updatedTemperature[0].Length;
            int OrigDOY = this.deck.Proj.Dateselected.DayOfYear;
            // The step becomes days from the start, shifted by the start day of year and wrapped
            // into one year: 300 days from day 100 gives 400 - 365 = 35.
            timeQ = k * 365 / (this.deck.description.PointsPerYear * deck.description.timestepsforCalculation);
            correctedTimeQ = timeQ + OrigDOY 
                - Math.Truncate((timeQ + OrigDOY - 1.0) / 365.0) * 365.0;

            // Past the last stamp the interval wraps to the first stamp of the next year: with a
            // last stamp of 350 and a first of 15, the interval is 365 - 350 + 15 = 30 days.
            if (correctedTimeQ >= this.deck.Expose.updatedTemperature[0][Q - 1])
            {
                FromIndex = Q - 1;
            }
            else
            {
                // Walks forward until the next stamp is at or after the time, leaving FromIndex on
                // the stamp before it.
                do
                {
                    if (correctedTimeQ <= this.deck.Expose.updatedTemperature[0][FromIndex + 1])
                        foundQ = true;
                    else
                        FromIndex++;
                } while (foundQ == false);
            }

            CQ = deck.Expose.updatedTemperature[0].Length;
            if (FromIndex == CQ - 1)
            {
                ToIndex = 0;
                interval = 365.0 - this.deck.Expose.updatedTemperature[0][(FromIndex)] + this.deck.Expose.updatedTemperature[0][(ToIndex)];
            }
            else
            {
                ToIndex = FromIndex + 1;
                interval = this.deck.Expose.updatedTemperature[0][(ToIndex)] - this.deck.Expose.updatedTemperature[0][(FromIndex)];
            }

            fractBetween = (correctedTimeQ - this.deck.Expose.updatedTemperature[0][FromIndex]) / interval;
            // Linear interpolation: temperatures 10 and 20 with fractBetween 0.25 give 10 - (10 -
            // 20) × 0.25 = 12.5.
            return this.deck.Expose.updatedTemperature[1][FromIndex] 
                - (this.deck.Expose.updatedTemperature[1][FromIndex] - this.deck.Expose.updatedTemperature[1][ToIndex])*fractBetween;
        }

        /// <summary>
        /// One coefficient is written to every node. It is computed from the concrete's D28 and m,
        /// from timeYr (k × 365 / steps per year, so step 120 at 120 steps a year gives 365) and
        /// from Tconc, which calcTemperature must have set first.
        /// </summary>
        private void calcD1d(int k)
        {
            double timeYr = Convert.ToDouble(k) * 365.0/(deck.description.PointsPerYear * deck.description.timestepsforCalculation);
            CalcNodalValues cnv = new CalcNodalValues();
            //diffusion coeff at this hour
            double D = cnv.calcDt(deck.Concrete.D28, deck.Concrete.m, timeYr, 28, 23, Tconc);

            for (int j = 0; j < deck.description.meshme.NumNodesX; j++)
            {
                this.Diffusion[j] = D;
            }
        }

        /// <summary>
        /// Each a0[j] adds the two half-cell terms dx / D in series. With dx 0.001 m and D 1e-11 at
        /// both nodes, a0 = 1 / (1e8 + 1e8) = 5e-9. When one term is zero the other is used alone,
        /// and when both are zero there is no exchange.
        /// </summary>
        private void calca0()
        {
            for (int j = 0; j < (deck.description.meshme.NumNodesX - 1); j++)
            {
                double temp1 = 0.0, temp2 = 0.0;

                try
                {
                    temp1 = deck.description.meshme.dx[0][0][0][j] / this.Diffusion[j];
                    temp2 = deck.description.meshme.dx[0][0][0][j + 1] / this.Diffusion[j + 1];
                }
                catch
                {
                }
                finally
                {
                    if (temp1 == 0.0 && temp2 == 0.0)
                    {
                        a0[j] = 0.0;
                    }
                    else if (temp1 == 0.0)
                    {
                        a0[j] = 1.0 / temp2;
                    }
                    else if (temp2 == 0.0)
                    {
                        a0[j] = 1.0 / temp1;
                    }
                    else
                    {
                        a0[j] = 1.0 / (temp1 + temp2);
                    }
                }
            }
            a0[deck.description.meshme.NumNodesX - 1] = 0.0; //impermeable
        }

        /// <summary>
        /// Forward-Euler update: each interior node changes by the step length times the net
        /// exchange with both neighbours, divided by its cell width deltax. Node 0 takes the
        /// surface concentration from calcsurfaceconcentration. The last node exchanges only with
        /// its left neighbour.
        /// </summary>
        private void calcConcentration(int time)
        {
            // Seconds per step: 365 days over the steps per year, so 120 steps a year give 365 /
            // 120 × 86400 = 262,800 s.
            double timeConversiontoSEC = 365.0 / Convert.ToDouble(this.deck.description.PointsPerYear * this.deck.description.timestepsforCalculation) * 24.0 * 60.0 * 60.0;

            CalcNodalValues cnv = new CalcNodalValues();
            this.newConc1d[0] = cnv.calcsurfaceconcentration(time, deck.description.PointsPerYear, deck.description.timestepsforCalculation, 0.0, deck.chlor);

            for (int i = 1; i < (this.deck.description.meshme.NumNodesX - 1); i++)
            {
                this.newConc1d[i] = this.oldConc1d[i] + timeConversiontoSEC
                    * (this.oldConc1d[i - 1] * this.a0[i - 1] + this.oldConc1d[i + 1] * this.a0[i]
                    - this.oldConc1d[i] * this.a0[i - 1] - this.oldConc1d[i] * this.a0[i]) / deck.description.meshme.deltax[0][0][0][i];
            }
            this.newConc1d[deck.description.meshme.NumNodesX - 1] = this.oldConc1d[deck.description.meshme.NumNodesX - 1] + timeConversiontoSEC
                    * (this.oldConc1d[deck.description.meshme.NumNodesX - 2] * a0[deck.description.meshme.NumNodesX - 2] - this.oldConc1d[deck.description.meshme.NumNodesX - 1] * a0[deck.description.meshme.NumNodesX - 2]) / deck.description.meshme.deltax[0][0][0][deck.description.meshme.NumNodesX - 1];

            // Copies the new profile into the old buffer, so the next step reads only values from
            // this step.
            Array.Copy(this.newConc1d, this.oldConc1d, this.newConc1d.Length);
        }
        #endregion
    }
}
