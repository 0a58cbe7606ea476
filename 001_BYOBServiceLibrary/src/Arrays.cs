using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    public class ArrayOfArrays<T>
    {
        public T[][] value;

        /// <summary>
        /// Each row gets its own array of cols elements; a negative size throws OverflowException.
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
        /// Leaves value null until a caller assigns it.
        /// </summary>
        public ArrayOfArrays()
        {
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

        public city()
        {
            this.CityName = "";
            this.CityPath = "";
        }
    }
}
