/*
 * Extends the explicit scheme of OneD_Diffusion to a y-by-x grid with concentration entering from
 * two faces. Row 0 and column 0 are held at the surface value, and the last row and last column
 * exchange nothing outward. On each step calcDiffusion runs calcTemperature, calcD2d, calca0,
 * calca1 and calcConcentration in that order, each reading what the one before it wrote. Every
 * timestepsforCalculation steps the whole grid is stored as one slice of Conc2d, indexed [stored
 * point, y, x].
 */
using System;
using BYOBServiceLibrary;

namespace BYOBServiceInputsSets
{
    public class TwoD_Diffusion
    {
        #region Local Properties
        /// <summary>
        /// Diffusion coefficient per node, indexed [y, x]; calcD2d fills every entry with one
        /// value.
        /// </summary>
        private double[,] Diffusion;
        private double[,,] Conc2d = new double[0, 0, 0];

        private double Tconc;
        private double[,] oldConc2d = new double[0, 0], newConc2d = new double[0, 0];
        /// <summary>
        /// a0[j, i] links node (j, i) to (j, i + 1) along x, and a1[j, i] links (j, i) to (j + 1,
        /// i) along y; each is already scaled by the width of the face between the two nodes.
        /// </summary>
        private double[,] a0;
        private double[,] a1;
        public BridgeDeck deck = new BridgeDeck();
        #endregion

        #region Constructor
        public TwoD_Diffusion(BridgeDeck bridgedeck)
        {
            this.deck = bridgedeck;

        }
        #endregion

        #region public API
        public double[,,] calcDiffusion()
        {
            this.InitializeVariables();
            this.initializeConc2d();
            for (int timestep = 1; timestep <= (deck.description.analysisperiod * (deck.description.PointsPerYear * deck.description.timestepsforCalculation)); timestep++)
            {
                //Tconc: temperature at this time step
                Tconc = calcTemperature(timestep);
                //D2d: diffusion coefficient at each node
                calcD2d(timestep);
                //a0, a1: coeff of diffusion between 2 nodes
                calca0();
                calca1();
                //Conc2d: concentration over time 
                calcConcentration(timestep);
                //store concentration
                if (Math.IEEERemainder(timestep, deck.description.timestepsforCalculation) == 0)
                {
                        // Stored only when timestep is a multiple of timestepsforCalculation, into
                        // slice timestep / timestepsforCalculation; slice 0 is never written here
                        // and stays zero.
                        for (int j = 0; j < deck.description.meshme.NumNodesY; j++)
                        {
                            for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
                            {
                                this.Conc2d[timestep / deck.description.timestepsforCalculation, j, i] = this.newConc2d[j,i];
                            }
                        }
                }
            }
            return this.Conc2d;
        }
        #endregion

        #region Calculations
        private void InitializeVariables()
        {
            this.Diffusion = new double[deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
            // PointsPerYear × analysisperiod + 1 slices: 12 × 50 + 1 = 601, with the last step
            // 6000 / 10 = 600 filling the final slice.
            this.Conc2d = new double[deck.description.PointsPerYear * deck.description.analysisperiod + 1, deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
            this.a0 = new double[deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
            this.a1 = new double[deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
            this.newConc2d = new double[deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
            this.oldConc2d = new double[deck.description.meshme.NumNodesY, deck.description.meshme.NumNodesX];
        }

        private void initializeConc2d()
        {

            // Column 0 starts at zero here. Both row 0 and column 0 are overwritten with the
            // surface value in calcConcentration on each step.
            for (int j = 0; j < deck.description.meshme.NumNodesY; j++)
            {
                for (int i = 1; i < deck.description.meshme.NumNodesX; i++)
                {
                    this.oldConc2d[j,i] = deck.Concrete.InitialConc;
                    this.newConc2d[j,i] = deck.Concrete.InitialConc;
                }
            }
        }

        /// <summary>
        /// Uses the same interpolation as OneD_Diffusion: the wrapped day of year is bracketed by
        /// the stamps in row 0 of updatedTemperature, and row 1 is interpolated linearly between
        /// them, wrapping from the last stamp to the first across the year end.
        /// </summary>
        private double calcTemperature(int k)
        {
            int FromIndex = 0, ToIndex = 0;
            bool foundQ = false;
            double timeQ, correctedTimeQ, interval, fractBetween;
            int Q = 0, CQ;
            Q = this.deck.Expose.updatedTemperature[0].Length;
            int OrigDOY = this.deck.Proj.Dateselected.DayOfYear;
            timeQ = k * 365 / (this.deck.description.PointsPerYear * deck.description.timestepsforCalculation);
            correctedTimeQ = timeQ + OrigDOY 
                - Math.Truncate((timeQ + OrigDOY - 1.0) / 365.0) * 365.0;

            if (correctedTimeQ >= this.deck.Expose.updatedTemperature[0][Q - 1])
            {
                FromIndex = Q - 1;
            }
            else
            {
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
            return this.deck.Expose.updatedTemperature[1][FromIndex] 
                - (this.deck.Expose.updatedTemperature[1][FromIndex] - this.deck.Expose.updatedTemperature[1][ToIndex])*fractBetween;
        }

        private void calcD2d(int k)
        {
            double timeYr = Convert.ToDouble(k) * 365.0 / deck.description.PointsPerYear / deck.description.timestepsforCalculation;
            CalcNodalValues cnv = new CalcNodalValues();
            //diffusion coeff at this hour
            double D = cnv.calcDt(deck.Concrete.D28, deck.Concrete.m, timeYr, 28, 23, Tconc);
            
            // Every node gets the same coefficient, computed once from D28, m, the elapsed time
            // and Tconc, which must already be set for this step.
            for (int j = 0; j < deck.description.meshme.NumNodesY; j++)
            {
                for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
                {
                    this.Diffusion[j,i] = D;
                }
            }
        }

        /// <summary>
        /// Each a0 is the series combination 1 / (dx_i / D + dx_{i+1} / D), multiplied by the
        /// cell's y width. At 2 mm spacing with D 1e-11 an interior value is 1 / (1e8 + 1e8) ×
        /// 0.002 = 1e-11. On row 0, where the y width is 0.001, it halves to 5e-12.
        /// </summary>
        private void calca0()
        {
            for (int j = 0; j < deck.description.meshme.NumNodesY; j++)
            {
                for (int i = 0; i < (deck.description.meshme.NumNodesX - 1); i++)
                {
                    try
                    {
                        double temp1 = deck.description.meshme.dx[0][0][j][i] / this.Diffusion[j, i];
                        double temp2 = deck.description.meshme.dx[0][0][j][i + 1] / this.Diffusion[j, i + 1];
                        if (temp1 == 0.0 && temp2 == 0.0)
                        {
                            a0[j, i] = 0.0;
                        }
                        else if (temp1 == 0.0)
                        {
                            // The indices on deltax[1] are [j][i], matching the other mesh arrays.
                            a0[j, i] = 1.0 / (temp2) * deck.description.meshme.deltax[1][0][j][i];
                        }
                        else if (temp2 == 0.0)
                        {
                            a0[j, i] = 1.0 / (temp1) * deck.description.meshme.deltax[1][0][j][i];
                        }
                        else
                        {
                            a0[j, i] = 1.0 / (temp1 + temp2) * deck.description.meshme.deltax[1][0][j][i];
                        }
                    }
                    catch
                    {
                        double temp1 = deck.description.meshme.dx[0][0][j][i] / this.Diffusion[j, i];
                        double temp2 = deck.description.meshme.dx[0][0][j][i + 1] / this.Diffusion[j, i + 1];
                        if (temp1 == 0.0 && temp2 == 0.0)
                        {
                            a0[j, i] = 0.0;
                        }
                        else if (temp1 == 0.0)
                        {
                            a0[j, i] = 1.0 / (temp2) * deck.description.meshme.deltax[1][0][j][i];
                        }
                        else if (temp2 == 0.0)
                        {
                            a0[j, i] = 1.0 / (temp1) * deck.description.meshme.deltax[1][0][j][i];
                        }
                        else
                        {
                            a0[j, i] = 1.0 / (temp1 + temp2) * deck.description.meshme.deltax[1][0][j][i];
                        }
                    }
                }
                // calcConcentration subtracts a0[j, last] at the right column, so this zero is
                // what stops any outward exchange there.
                a0[j,deck.description.meshme.NumNodesX - 1] = 0.0; //impermeable
            }
        }

        /// <summary>
        /// Mirrors calca0 along y: it combines dx[1] and Diffusion on rows j and j + 1, then scales
        /// by the cell's x width deltax[0].
        /// </summary>
        private void calca1()
        {
            for (int i = 0; i < (deck.description.meshme.NumNodesX); i++)
            {
                for (int j = 0; j < (deck.description.meshme.NumNodesY - 1); j++)
                {
                    try
                    {
                        double temp1 = deck.description.meshme.dx[1][0][j][i] / this.Diffusion[j, i];
                        double temp2 = deck.description.meshme.dx[1][0][j + 1][i] / this.Diffusion[j + 1, i];
                        if (temp1 == 0.0 && temp2 == 0.0)
                        {
                            a1[j, i] = 0.0;
                        }
                        else if (temp1 == 0.0)
                        {
                            a1[j, i] = 1.0 / (temp2) * deck.description.meshme.deltax[0][0][j][i];
                        }
                        else if (temp2 == 0.0)
                        {
                            a1[j, i] = 1.0 / (temp1) * deck.description.meshme.deltax[0][0][j][i];
                        }
                        else
                        {
                            a1[j, i] = 1.0 / (temp1 + temp2) * deck.description.meshme.deltax[0][0][j][i];
                        }
                    }
                    catch
                    {
                        continue;
                    }
                }
                    // Read by the bottom-row and corner updates, so this zero stops any outward
                    // exchange along y.
                    a1[deck.description.meshme.NumNodesY - 1, i] = 0.0; //impermeable
            }
        }

        /// <summary>
        /// Forward-Euler update from oldConc2d: each node changes by the step length times its net
        /// exchange with up to four neighbours through a0 and a1, divided by its cell area
        /// deltax[0] × deltax[1]. Interior nodes come first, then the right column, the bottom row
        /// and the bottom-right corner, each dropping the neighbours outside the grid.
        /// </summary>
        private void calcConcentration(int time)
        {
            // Seconds per step, as in the one-dimensional solver: 120 steps a year give 262,800 s.
            double timeConversiontoSEC = 365.0 / Convert.ToDouble(this.deck.description.PointsPerYear * this.deck.description.timestepsforCalculation) * 24.0 * 60.0 * 60.0;
            CalcNodalValues cnv = new CalcNodalValues();
            double surface = cnv.calcsurfaceconcentration(time, deck.description.PointsPerYear, deck.description.timestepsforCalculation, 0.0, deck.chlor);
            // These locals hold the last index on each axis, one less than the mesh counts, so 26
            // nodes give 25.
            int NumNodesX = deck.description.meshme.NumNodesX - 1;
            int NumNodesY = deck.description.meshme.NumNodesY - 1;
            // Both exposed faces, column 0 and row 0, take the surface concentration, which
            // includes corner (0, 0).
            for (int j = 0; j < deck.description.meshme.NumNodesY; j++)
            {
                this.newConc2d[j, 0] = surface;
            }
            for (int i = 0; i < deck.description.meshme.NumNodesX; i++)
            {
                this.newConc2d[0, i] = surface;
            }
            for (int j = 1; j < NumNodesY; j++)
            {
                for (int i = 1; i < NumNodesX; i++)
                {
                    // At 2 mm spacing the interior cell area is 0.002 × 0.002 = 4e-6 m². With a0 =
                    // 1e-11, each neighbour's weight is 262,800 × 1e-11 / 4e-6 ≈ 0.66.
                    this.newConc2d[j, i] = this.oldConc2d[j, i] + timeConversiontoSEC
                    * (this.oldConc2d[j, i - 1] * this.a0[j, i - 1] + this.oldConc2d[j, i + 1] * this.a0[j, i]
                    + this.oldConc2d[j - 1, i] * this.a1[j - 1, i] + this.oldConc2d[j + 1, i] * this.a1[j, i]
                    - this.oldConc2d[j, i] * this.a0[j, i - 1] - this.oldConc2d[j, i] * this.a0[j, i]
                    - this.oldConc2d[j, i] * this.a1[j - 1, i] - this.oldConc2d[j, i] * this.a1[j, i])
                        / (deck.description.meshme.deltax[0][0][j][i] * deck.description.meshme.deltax[1][0][j][i]);
                }
                // Right column: there is no node at i + 1, and a0[j, NumNodesX] is zero from
                // calca0, so only the left, upper and lower neighbours exchange.
                this.newConc2d[j, NumNodesX] = this.oldConc2d[j, NumNodesX] + timeConversiontoSEC
                        * (this.oldConc2d[j, NumNodesX - 1] * a0[j, NumNodesX - 1] 
                        + this.oldConc2d[j - 1, NumNodesX] * this.a1[j - 1, NumNodesX]
                        + this.oldConc2d[j + 1, NumNodesX] * this.a1[j, NumNodesX]                
                        - this.oldConc2d[j, NumNodesX] * a0[j, NumNodesX - 1]
                        - this.oldConc2d[j, NumNodesX] * this.a0[j, NumNodesX]
                        - this.oldConc2d[j, NumNodesX] * this.a1[j - 1, NumNodesX] 
                        - this.oldConc2d[j, NumNodesX] * this.a1[j, NumNodesX])
                        / (deck.description.meshme.deltax[0][0][j][NumNodesX] * deck.description.meshme.deltax[1][0][j][NumNodesX]);
            }
            for (int i = 1; i < NumNodesX; i++)
            {
                // Bottom row: there is no node at j + 1, and a1[NumNodesY, i] is zero from calca1.
                this.newConc2d[NumNodesY, i] = this.oldConc2d[NumNodesY, i] + timeConversiontoSEC
                    * (this.oldConc2d[NumNodesY, i - 1] * this.a0[NumNodesY, i - 1] 
                    + this.oldConc2d[NumNodesY, i + 1] * this.a0[NumNodesY, i]
                    + this.oldConc2d[NumNodesY - 1, i] * this.a1[NumNodesY - 1, i]
                    - this.oldConc2d[NumNodesY, i] * this.a0[NumNodesY, i - 1]
                    - this.oldConc2d[NumNodesY, i] * this.a0[NumNodesY, i]
                    - this.oldConc2d[NumNodesY, i] * this.a1[NumNodesY - 1, i]
                    - this.oldConc2d[NumNodesY, i] * this.a1[NumNodesY, i])
                        / (deck.description.meshme.deltax[0][0][NumNodesY][i] * deck.description.meshme.deltax[1][0][NumNodesY][i]);
            }
            // The corner has only left and upper neighbours; both outward coefficients are zero.
            this.newConc2d[NumNodesY, NumNodesX] = this.oldConc2d[NumNodesY, NumNodesX] + timeConversiontoSEC
                    * (this.oldConc2d[NumNodesY, NumNodesX - 1] * a0[NumNodesY, NumNodesX - 1] 
                    + this.oldConc2d[NumNodesY - 1, NumNodesX] * this.a1[NumNodesY - 1, NumNodesX]                
                    - this.oldConc2d[NumNodesY, NumNodesX] * a0[NumNodesY, NumNodesX - 1]
                    - this.oldConc2d[NumNodesY, NumNodesX] * this.a0[NumNodesY, NumNodesX]
                    - this.oldConc2d[NumNodesY, NumNodesX] * this.a1[NumNodesY - 1, NumNodesX]
                    - this.oldConc2d[NumNodesY, NumNodesX] * this.a1[NumNodesY, NumNodesX])
                        / (deck.description.meshme.deltax[0][0][NumNodesY][NumNodesX] * deck.description.meshme.deltax[1][0][NumNodesY][NumNodesX]);

            // Copies the new values into the old array, so updates within the next step read only
            // values from this step.
            Array.Copy(this.newConc2d, this.oldConc2d, this.newConc2d.Length);
        }
        #endregion
    }
}
