/*
 * Builds a regular grid over a section from its size and a node spacing, both in millimetres, and
 * precomputes each node's cell widths and depth in metres for the diffusion solvers. Each public
 * change to spacing, size or a whole mesh goes through recalcMesh. That method recounts the nodes,
 * reallocates three arrays sized [numDimensions + 1][Z][Y][X] and fills them axis by axis in
 * calcDistances. The first array index selects the axis: 0 for x, 1 for y and 2 for z. Setting
 * numDimensions alone rebuilds nothing, so it must come before the next call that does.
 */
using System;

namespace BYOBServiceInputsSets
{
    [Serializable()]
    public class OneDMesh
    {
        #region Fields
        public Point3D Dimensions = new Point3D();
        public double spacing;
        public int NumNodesX;
        public int NumNodesY;
        public int NumNodesZ;
        public int numDimensions;
        /// <summary>
        /// For each axis, each node's depth in metres from the first node along that axis.
        /// </summary>
        public double[][][][] nodedepth;
        /// <summary>
        /// Half a spacing in metres for every node, used as the distance from a node to each face
        /// of its cell.
        /// </summary>
        public double[][][][] dx;
        /// <summary>
        /// Cell width along the axis: a full spacing for interior nodes and half a spacing for the
        /// two end nodes.
        /// </summary>
        public double[][][][] deltax;
        #endregion

        #region Constructors
        /// <summary>
        /// numDim 0 sizes only x to depth, and numDim 1 sizes x and y both to depth, giving a
        /// square section; the mesh is then built at once.
        /// </summary>
        public OneDMesh(double space, double depth, int numDim)
        {
            this.spacing = space;
            this.numDimensions = numDim;
            if (numDim == 0)
                this.Dimensions = new Point3D(depth);
            else if (numDim == 1)
                this.Dimensions = new Point3D(depth, depth);
            recalcMesh();
        }

        /// <summary>
        /// Builds nothing: the arrays stay null and the counts zero until an assign method that
        /// calls recalcMesh runs.
        /// </summary>
        public OneDMesh()
        {
            this.spacing = 2.0;
            this.numDimensions = 0;
            this.NumNodesX = 0;
            this.NumNodesY = 0;
            this.NumNodesZ = 0;
            this.nodedepth = null;
            this.dx = null;
            this.deltax = null;
        }
        #endregion

        #region private methods
        /// <summary>
        /// The counts must be refreshed first because they size the new arrays; any arrays held
        /// before are replaced, not resized.
        /// </summary>
        private void recalcMesh()
        {
            this.assign_NumNodes();
            BYOBServiceLibrary.ArrayOfArrays4D<double> temp1 = new BYOBServiceLibrary.ArrayOfArrays4D<double>(this.numDimensions + 1, this.NumNodesZ, this.NumNodesY, this.NumNodesX);
            BYOBServiceLibrary.ArrayOfArrays4D<double> temp2 = new BYOBServiceLibrary.ArrayOfArrays4D<double>(this.numDimensions + 1, this.NumNodesZ, this.NumNodesY, this.NumNodesX);
            BYOBServiceLibrary.ArrayOfArrays4D<double> temp3 = new BYOBServiceLibrary.ArrayOfArrays4D<double>(this.numDimensions + 1, this.NumNodesZ, this.NumNodesY, this.NumNodesX);
            this.nodedepth = temp1.value;
            this.deltax = temp2.value;
            this.dx = temp3.value;
            calcDistances();
        }
        #endregion

        #region public API
        public void assign_spacing(double space)
        {
            this.spacing = space;
            this.recalcMesh();
        }

        /// <summary>
        /// In one dimension each count is the whole number of spacings plus one. For example, 100
        /// mm at 2 mm gives 50 + 1 = 51 nodes, and an axis of size zero gets 1 node. Other
        /// numDimensions values leave the counts unchanged. Convert.ToInt16 throws
        /// OverflowException for counts above 32767.
        /// </summary>
        public void assign_NumNodes()
        {
            if (this.numDimensions == 0)
            {
                this.NumNodesX = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[0] / this.spacing ) + 1.0);
                this.NumNodesY = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[1] / this.spacing) + 1.0);
                this.NumNodesZ = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[2] / this.spacing) + 1.0);
            }
            else if(this.numDimensions == 1)
            {
                // In two dimensions the grid is one quarter of the section, from the two exposed
                // faces to the centre lines, so each axis spans half the width: 50 mm at 2 mm
                // spacing gives 12 + 1 = 13 nodes per axis.
                this.NumNodesX = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[0] / this.spacing / 2.0) + 1.0);
                this.NumNodesY = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[1] / this.spacing / 2.0) + 1.0);
                this.NumNodesZ = System.Convert.ToInt16(Math.Truncate(this.Dimensions.coord[2] / this.spacing / 2.0) + 1.0);
            }
        }

        /// <summary>
        /// Stores the caller's Point3D object itself, so later edits to it alter Dimensions without
        /// rebuilding the arrays.
        /// </summary>
        public void assigndepth(Point3D dimen)
        {
            this.Dimensions = dimen;
            this.recalcMesh();
        }

        /// <summary>
        /// Node counts and arrays keep their old shape until assign_spacing, assigndepth or
        /// assign_OneDMesh rebuilds them.
        /// </summary>
        public void assign_num_dimensions(int dimen)
        { 
            this.numDimensions = dimen;
        }

        /// <summary>
        /// numDimensions is not copied, so the rebuilt grid follows this mesh's own dimension
        /// count; the size values are copied into the existing Dimensions object.
        /// </summary>
        public void assign_OneDMesh(OneDMesh meshed)
        {
            this.spacing = meshed.spacing;
            this.Dimensions.assign_Point3D(meshed.Dimensions);
            this.recalcMesh();
        }

        /// <summary>
        /// Only the x size is passed on, so in two dimensions the copy's y size equals its x size.
        /// </summary>
        public OneDMesh get_OneDMesh()
        {
            OneDMesh temp = new OneDMesh(this.spacing, this.Dimensions.coord[0], this.numDimensions);
            return temp;
        }
        #endregion

        #region Calculations
        /// <summary>
        /// Each pass walks one axis along every line of nodes across the other two. At each step it
        /// adds dx[i - 1] + dx[i], one full spacing, to the depth. At 2 mm spacing nodedepth runs
        /// 0, 0.002, 0.004 m, and deltax runs 0.001, 0.002, ..., 0.002, 0.001.
        /// </summary>
        private void calcDistances()
        {
            // With a single node on x there is no interval, and index NumNodesX - 2 would be
            // negative, so the pass is skipped and the arrays keep their zeros.
            if (this.NumNodesX > 1)
            {
                //x - direction
                for(int k = 0; k < this.NumNodesZ; k++)
                {
                    for (int j = 0; j < this.NumNodesY; j++)
                    {
                        this.dx[0][k][j][0] = this.spacing / 2.0 / 1000.0;
                        this.deltax[0][k][j][0] = this.dx[0][k][j][0];
                        this.nodedepth[0][k][j][0] = 0.0;

                        for (int i = 1; i < (this.NumNodesX - 1); i++)
                        {
                            this.dx[0][k][j][i] = this.spacing / 2.0 / 1000.0;
                            this.deltax[0][k][j][i] = this.spacing / 1000.0;
                            this.nodedepth[0][k][j][i] = this.dx[0][k][j][i-1] + this.dx[0][k][j][i] + this.nodedepth[0][k][j][i - 1];

                        }
                        // The last node gets a half-width cell like the first; with only two nodes
                        // the loop is empty and this step reads node 0.
                        this.dx[0][k][j][(this.NumNodesX - 1)] = this.spacing / 2.0 / 1000.0;
                        this.deltax[0][k][j][(this.NumNodesX - 1)] = this.dx[0][k][j][(this.NumNodesX - 1)];
                        this.nodedepth[0][k][j][(this.NumNodesX - 1)] = this.dx[0][k][j][this.NumNodesX - 2] + this.dx[0][k][j][(this.NumNodesX - 1)] + this.nodedepth[0][k][j][this.NumNodesX - 2];

                    }
                }
            }
            // The y and z passes are skipped the same way with only one node on their axis.
            if (this.numDimensions >= 1 && this.NumNodesY > 1)
            {
                //y - direction
                for (int k = 0; k < this.NumNodesZ; k++)
                {
                    for (int i = 0; i < this.NumNodesX; i++)
                    {
                        // Runs only when the arrays have an axis-1 slot, applying the x rules with
                        // j as the running index.
                        this.dx[1][k][0][i] = this.spacing / 2.0 / 1000.0;
                        this.deltax[1][k][0][i] = this.dx[1][k][0][i];
                        this.nodedepth[1][k][0][i] = 0.0;

                        for (int j = 1; j < (this.NumNodesY - 1); j++)
                        {
                            this.dx[1][k][j][i] = this.spacing / 2.0 / 1000.0;
                            this.deltax[1][k][j][i] = this.spacing / 1000.0;
                            this.nodedepth[1][k][j][i] = this.dx[1][k][j - 1][i] + this.dx[1][k][j][i] + this.nodedepth[1][k][(j - 1)][i];
                        }
                        this.dx[1][k][(this.NumNodesY - 1)][i] = this.spacing / 2.0 / 1000.0;
                        this.deltax[1][k][(this.NumNodesY - 1)][i] = this.dx[1][k][(this.NumNodesY - 1)][i];
                        this.nodedepth[1][k][(this.NumNodesY - 1)][i] = this.dx[1][k][this.NumNodesY - 2][i] + this.dx[1][k][(this.NumNodesY - 1)][i] + this.nodedepth[1][k][this.NumNodesY - 2][i];
                    }
                }
            }
            // Only numDimensions 2 gives the arrays an axis-2 slot.
            if (this.numDimensions == 2 && this.NumNodesZ > 1)
            {
                //z - direction
                for (int i = 0; i < this.NumNodesX; i++)
                {
                    for (int j = 0; j < this.NumNodesY; j++)
                    {
                        this.dx[2][0][j][i] = this.spacing / 2.0 / 1000.0;
                        this.deltax[2][0][j][i] = this.dx[2][0][j][i];
                        this.nodedepth[2][0][j][i] = 0.0;

                        for (int k = 1; k < (this.NumNodesZ - 1); k++)
                        {
                            this.dx[2][k][j][i] = this.spacing / 2.0 / 1000.0;
                            this.deltax[2][k][j][i] = this.spacing / 1000.0;
                            this.nodedepth[2][k][j][i] = this.dx[2][k - 1][j][i] + this.dx[2][k][j][i] + this.nodedepth[2][k - 1][j][i];
                        }
                        this.dx[2][(this.NumNodesZ - 1)][j][i] = this.spacing / 2.0 / 1000.0;
                        this.deltax[2][(this.NumNodesZ - 1)][j][i] = this.dx[2][(this.NumNodesZ - 1)][j][i];
                        this.nodedepth[2][(this.NumNodesZ - 1)][j][i] = this.dx[2][this.NumNodesZ - 2][j][i] + this.dx[2][(this.NumNodesZ - 1)][j][i] + this.nodedepth[2][this.NumNodesZ - 2][j][i];
                    }
                }
            }
        }
        #endregion
    }
}
