/*
 * Builds jagged-array containers whose constructors allocate every level up front, and a simple
 * name-and-path pair. The 4-D builder reuses the 2-D one for its two innermost levels.
 */
using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    public class ArrayOfArrays<T>
    {
        public T[][] value;

        /// <summary>
        /// With rows 2 and cols 3 this gives two separate length-3 rows of default(T).
        /// </summary>
        public ArrayOfArrays(int rows, int cols)
        {
            value = new T[rows][];
            for (var i = 0; i < value.Length; i++)
            {
                value[i] = new T[cols];
            }
        }
        /// <summary>
        /// Leaves value null, so callers must assign it before indexing.
        /// </summary>
        public ArrayOfArrays()
        {
        }
    }

    /// <summary>
    /// The 4-D twin of ArrayOfArrays: every level is allocated, so value[a][b][c][d] is usable at once.
    /// </summary>
    public class ArrayOfArrays4D<T>
    {
        public T[][][][] value;

        public ArrayOfArrays4D(int d0, int d1, int d2, int d3)
        {
            value = new T[d0][][][];
            for (var i = 0; i < d0; i++)
            {
                value[i] = new T[d1][][];
                for (var j = 0; j < d1; j++)
                {
                    // Only the 2-D builder's value array is kept.
                    value[i][j] = new ArrayOfArrays<T>(d2, d3).value;
                }
            }
        }
    }

    public class city
    {
        public string CityName = "";
        public string CityPath = "";

        public city(string cityname, string citypath)
        {
            this.CityName = cityname;
            this.CityPath = citypath;
        }

        /// <summary>
        /// Both fields start as empty strings, never null.
        /// </summary>
        public city()
        {
            this.CityName = "";
            this.CityPath = "";
        }
    }
}
