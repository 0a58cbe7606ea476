/*
 * Reads the concentration at the steel depth out of a stored concentration history and finds when
 * it first exceeds a threshold. concatsteel1D and concatsteel2D interpolate the profiles from the
 * diffusion solvers at the cover depth for every stored row. calctimetostartofcorrosion turns the
 * first row above the threshold into years. The nodedepth passed in must come from the mesh the
 * profiles were computed on.
 */
using System;

namespace BYOBServiceInputsSets
{
    public class steelConc
    {
        #region Constructor
        public steelConc() { }
#endregion

        #region Calculations
        public double[] concatsteel1D(double[,,] Clprofile, double cover, double nodespace, double[][][][] nodedepth, double Clthreshhold)
        {
            //determine the depth(in terms of nodes) associated with the steel cover.
            int NumNodesX = 0, NumNodesY = 0, nodeFromSurface = 0;

            NumNodesX = Clprofile.GetLength(2);
            // Dimension 0 of the profile is the stored row, so NumNodesY here counts rows and the
            // result has one value per row.
            NumNodesY = Clprofile.GetLength(0);
            double interpolate;
            double[] qq;
            // The cover is scaled by 0.001 into the metres of nodedepth. 25 mm at 2 mm spacing
            // falls between 0.024 and 0.026 m, so nodeFromSurface is 12. If no interval matches,
            // it stays 0.
            for (int i = 0; i < (NumNodesX - 1); i++)
            {
                if (cover * 0.001 >= nodedepth[0][0][0][i]
                    & cover * 0.001 < nodedepth[0][0][0][i + 1])
                {
                    nodeFromSurface = i;
                }
            }

            int plusOneDistanceNode = nodeFromSurface + 1;
            // Linear weight between the two nodes; in the example above it is (0.025 - 0.024) /
            // 0.002 = 0.5.
            interpolate = (cover * 0.001 - nodedepth[0][0][0][nodeFromSurface])
                  / (nodedepth[0][0][0][plusOneDistanceNode]
                  - nodedepth[0][0][0][nodeFromSurface]);
            qq = new double[NumNodesY];
            for (int j = 0; j < NumNodesY; j++)
            {
                qq[j] = Clprofile[j, 0, nodeFromSurface] -
                    (Clprofile[j, 0, nodeFromSurface] - Clprofile[j, 0, plusOneDistanceNode]) * interpolate;
            }
            return qq;
        }

        /// <summary>
        /// The same cover is used on both axes, so the point lies cover deep from both exposed
        /// faces; the profile is indexed [stored row, y node, x node].
        /// </summary>
        public double[] concatsteel2D(double[,,] Clprofile, double cover, double nodespace, double[][][][] nodedepth, 
            double Clthreshhold)
        {
            //determine the depth(in terms of nodes) associated with the steel cover.
            int NumNodesX = 0, NumNodesY = 0, 
                nodeFromSurfaceCol = 0, nodeFromSurfaceRow = 0, NumNodesZ = 0;
            double interpolateCol = 0.0, interpolateRow = 0.0, Roweq = 0;
            NumNodesX = Clprofile.GetLength(2);
            NumNodesY = Clprofile.GetLength(1);
            NumNodesZ = Clprofile.GetLength(0);
            for (int i = 0; i < (NumNodesX - 1); i++)
            {
                if (cover * 0.001 >= nodedepth[0][0][0][i]
                    & cover * 0.001 < nodedepth[0][0][0][i + 1])
                {
                    nodeFromSurfaceCol = i;
                }
            }
            int plusOneDistanceNodeCol = nodeFromSurfaceCol + 1;

            for (int i = 0; i < (NumNodesY - 1); i++)
            {
                if (cover * 0.001 >= nodedepth[1][0][i][0]
                    & cover * 0.001 < nodedepth[1][0][i + 1][0])
                {
                    nodeFromSurfaceRow = i;
                }
            }
            int plusOneDistanceNodeRow = nodeFromSurfaceRow + 1;

            interpolateCol = (cover * 0.001 - nodedepth[0][0][0][nodeFromSurfaceCol])
                  / (nodedepth[0][0][0][plusOneDistanceNodeCol]
                  - nodedepth[0][0][0][nodeFromSurfaceCol]);
            interpolateRow = (cover * 0.001 - nodedepth[1][0][nodeFromSurfaceRow][0])
                  / (nodedepth[1][0][plusOneDistanceNodeRow][0]
                  - nodedepth[1][0][nodeFromSurfaceRow][0]);
            double[] interpneedcorr = new double[NumNodesZ];
            for (int k = 0; k < NumNodesZ; k++)
            {
                // Bilinear interpolation: along x on row nodeFromSurfaceRow, along x on the next
                // row, then between those two results along y by interpolateRow.
                Roweq = Clprofile[k, nodeFromSurfaceRow, nodeFromSurfaceCol] -
                    (Clprofile[k, nodeFromSurfaceRow, nodeFromSurfaceCol] -
                    Clprofile[k, nodeFromSurfaceRow, plusOneDistanceNodeCol]) * interpolateCol;

                Roweq = Roweq - (Roweq -
                    (Clprofile[k, plusOneDistanceNodeRow, nodeFromSurfaceCol] -
                    (Clprofile[k, plusOneDistanceNodeRow, nodeFromSurfaceCol] - Clprofile[k, plusOneDistanceNodeRow, plusOneDistanceNodeCol]) * interpolateCol)) * interpolateRow;
                interpneedcorr[k] = Roweq;
            }
            return interpneedcorr;
        }

        /// <summary>
        /// Returns the first row index above the threshold divided by rows per year, rounded to one
        /// decimal: row 245 at 12 per year gives 20.4. With no row above the threshold, including
        /// an empty array, it returns 9999.0.
        /// </summary>
        public double calctimetostartofcorrosion(double[] steelCl, double Clthreshhold, int numtimestepsPerYear)
        {
            for (int i = 0; i < steelCl.GetLength(0); i++)
            {
                if (steelCl[i] > Clthreshhold)
                    return Math.Round(Convert.ToDouble(i) / numtimestepsPerYear, 1);

            }
            return 9999.0;
        }
    }
#endregion
}
