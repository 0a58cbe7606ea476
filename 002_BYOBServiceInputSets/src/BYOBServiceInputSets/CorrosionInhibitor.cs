/*
 * Holds one corrosion inhibitor as a name plus three multipliers, for the chloride threshold, for
 * D and for propagation. The four-argument constructor or either assign overload sets all four
 * values together. The empty constructor leaves every multiplier at zero and the name empty.
 */
namespace BYOBServiceInputSets
{
    public class CorrosionInhibitor
    {
        public double ClThreshMultiplier;
        public double Dmultiplier;
        public double propogationMultiplier; //B value currently
        public string CorrosionInhibitorName = "";
        public CorrosionInhibitor(string name, double clthreshmult, double dmult, double pm)
        {
            CorrosionInhibitorName = name;
            ClThreshMultiplier = clthreshmult;
            Dmultiplier = dmult;
            propogationMultiplier = pm;
        }
        /// <summary>
        /// Every multiplier starts at zero here, not one, so a default instance carries no neutral
        /// factors.
        /// </summary>
        public CorrosionInhibitor()
        {
            CorrosionInhibitorName = "";
            ClThreshMultiplier = 0;
            Dmultiplier = 0;
            propogationMultiplier = 0;
        }
        public void assignCorrosionInhibitor(string name, double clthreshmult, double dmult, double pm)
        {
            CorrosionInhibitorName = name;
            ClThreshMultiplier = clthreshmult;
            Dmultiplier = dmult;
            propogationMultiplier = pm;
        }
        /// <summary>
        /// Copies all four fields from corrode; passing null throws NullReferenceException.
        /// </summary>
        public void assignCorrosionInhibitor(CorrosionInhibitor corrode)
        {
            CorrosionInhibitorName = corrode.CorrosionInhibitorName;
            ClThreshMultiplier = corrode.ClThreshMultiplier;
            Dmultiplier = corrode.Dmultiplier;
            propogationMultiplier = corrode.propogationMultiplier;
        }
        /// <summary>
        /// Returns the name string, not a System.Type; with a lowercase g it does not hide
        /// object.GetType.
        /// </summary>
        public string getType()
        {
            return CorrosionInhibitorName;
        }
    }

}
