/*
 * A grid point that adds a diffusion coefficient, a concentration and a temperature to the
 * inherited three coordinates, each read and written through get and assign methods.
 */
using BYOBServiceLibrary;

namespace BYOBServiceInputsSets
{
    public class Node : Point3D
    {
        #region fields
        public double DiffCoeff;
        public double Conc;
        public double Temperature;
        #endregion

        #region constructors
        public Node(double diff_coeff, double conc, double temp, Point3D coordinate)
        {
            DiffCoeff = diff_coeff;
            Conc = conc;
            Temperature = temp;
            // The node takes the given point's coord array itself rather than copying its values,
            // so later writes to either point's coordinates show in both.
            this.coord = coordinate.coord;
        }

        /// <summary>
        /// The coordinates come from the base Point3D constructor, which sets all three to zero.
        /// </summary>
        public Node()
        {
            DiffCoeff = 0.0;
            Conc = 0.0;
            Temperature = 0.0;
        }
        #endregion

        #region public API
        public void assignD(double diff_coeff)
        {
            this.DiffCoeff = diff_coeff;
        }

        public void assignC(double concentration)
        {
            this.Conc = concentration;
        }
        public void assignT(double temp)
        {
            this.Temperature = temp;
        }

        public double getD()
        {
            return this.DiffCoeff;
        }
        public double getC()
        {
            return this.Conc;
        }
        public double getT() {

            return this.Temperature;
        }
        #endregion

    }

}
