/*
 * Holds one chloride exposure setting: a Csmax value, a B value and a loading-type label, set by
 * the three-argument constructor or copied in later from raw values or from another instance.
 */
namespace BYOBServiceInputSets
{
    public class ClExposureClass
    {
        public string chlorideLoadingType = "";
        public double Csmax;
        public double B;
        public ClExposureClass(double csmax, double b, string chlorideloading)
        {
            Csmax = csmax;
            B = b;
            chlorideLoadingType = chlorideloading;
        }
        /// <summary>
        /// Gives both numbers zero and an empty label, the same state as the field defaults.
        /// </summary>
        public ClExposureClass()
        {
            Csmax = 0;
            B = 0;
            chlorideLoadingType = "";
        }
        public void assign_ClExposureClass(double csmax, double b, string chlorideloading)
        {
            Csmax = csmax; B = b;
            chlorideLoadingType = chlorideloading;
        }
        /// <summary>
        /// Copies field by field, so passing null throws NullReferenceException.
        /// </summary>
        public void assign_ClExposureClass(ClExposureClass Chlor)
        {
            Csmax = Chlor.Csmax; B = Chlor.B;
            chlorideLoadingType = Chlor.chlorideLoadingType;
        }
        public double get_Csmax()
        {
            return Csmax;
        }
    }
}
