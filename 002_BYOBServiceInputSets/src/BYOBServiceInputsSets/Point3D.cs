/*
 * A three-component coordinate held in a fixed three-element array, with a setter for each axis
 * and addition and subtraction that return new points.
 */
using System;


namespace BYOBServiceInputsSets
{
    [Serializable()]
    public class Point3D
    {
        #region Fields
        /// <summary>
        /// Always three elements; constructors given fewer values fill the rest with zero.
        /// </summary>
        public double[] coord = new double[3];
        #endregion

        #region Constructors
        public Point3D(double x, double y, double z)
        {
            this.coord[0] = x;
            this.coord[1] = y;
            this.coord[2] = z;
        }

        public Point3D()
        {
            this.coord[0] = 0.0;
            this.coord[1] = 0.0;
            this.coord[2] = 0.0;
        }

        public Point3D(double x)
        {
            this.coord[0] = x;
            this.coord[1] = 0.0;
            this.coord[2] = 0.0;
        }
        public Point3D(double x, double y)
        {
            this.coord[0] = x;
            this.coord[1] = y;
            this.coord[2] = 0.0;
        }
        #endregion

        #region public API
        /// <summary>
        /// Copies the three values into this point's own array, so the two points stay independent
        /// afterwards.
        /// </summary>
        public void assign_Point3D(Point3D point)
        {
            this.coord[0] = point.coord[0];
            this.coord[1] = point.coord[1];
            this.coord[2] = point.coord[2];
        }
        public void assign_x(double x)
        {
            this.coord[0] = x;
        }
        public void assign_y(double y)
        {
            this.coord[1] = y;
        }
        public void assign_z(double z)
        {
            this.coord[2] = z;
        }
        /// <summary>
        /// num selects the axis, 0, 1 or 2; any other value throws IndexOutOfRangeException.
        /// </summary>
        public void assign_d(double x, int num)
        {
            this.coord[num] = x;
        }
             

        /// <summary>
        /// plus and minus build a fresh point and leave both operands unchanged.
        /// </summary>
        public Point3D plus(Point3D a)
        {
            return new Point3D(this.coord[0] + a.coord[0], this.coord[1] + a.coord[1], this.coord[2] + a.coord[2]);
        }

        public Point3D plus(double x, double y, double z)
        {
            return new Point3D(this.coord[0] + x, this.coord[1] + y, this.coord[2] + z);
        }

        public Point3D minus(Point3D a)
        {
            return new Point3D(this.coord[0] - a.coord[0], this.coord[1] - a.coord[1], this.coord[2] - a.coord[2]);
        }
        #endregion
    }
}
