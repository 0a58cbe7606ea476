using System.Linq;
using BYOBServiceInputSets;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// Class which is responsible for calculating nodal values, such as diffusion, D, and surface concentration Cs
    /// </summary>
    public class CalcNodalValues
    {
        /// <summary>
        /// calculates the D value at time equals 28 days since the material was cast
        /// </summary>
        /// <param name="wcm"></param>
        /// <param name="cmlist"></param>
        /// <returns></returns>
        public double calcdiffusionD28(CementitiousMaterial wcm, CementitiousMaterialList cmlist)
        {
            double D28 = 0;

            // Base D28 from the water-to-cementitious material curve A + 1e-12 * B * exp(Percent /
            // C); the two -1 factors cancel.
            D28 = wcm.scm.getA_coeff() + System.Math.Pow(10, -12) * wcm.scm.getB_coeff() * System.Math.Exp((-1 * wcm.Percent) / (-1 * wcm.scm.getC_coeff()));

            // Each listed SCM multiplies D28 by its own reduction factor A + B * exp(-Percent /
            // C), so an empty list leaves the base value unchanged.
            for (int i = 0; i < cmlist.CMList.Count(); i++)
            {
                D28 *= cmlist.CMList.ElementAt(i).scm.A_coeff + cmlist.CMList.ElementAt(i).scm.B_coeff *
                    System.Math.Exp((-1 * cmlist.CMList.ElementAt(i).Percent) / (cmlist.CMList.ElementAt(i).scm.C_coeff));
            }

            return D28;
        }


        /// <summary>
        /// calculates the M coefficient value in the DD time dependency for chloride migration
        /// </summary>
        /// <param name="wcm"></param>
        /// <param name="cmlist"></param>
        /// <returns></returns>
        public double calcdiffusionm(CementitiousMaterial wcm, CementitiousMaterialList cmlist)
        {
            double M = 0;
            // Starts from the base m1 and adds a term for each SCM in proportion to its percent
            // over m2; an empty list returns the base m1.
            M = wcm.scm.m1_coeff;

            for (int i = 0; i < cmlist.CMList.Count; i++)
            {
                M += cmlist.CMList[i].scm.m1_coeff * (cmlist.CMList[i].Percent / cmlist.CMList[i].scm.m2_coeff);
            }

            return M;
        }

        /// <summary>
        /// calculates the chloride migration value Dt at time, t, using parameters
        /// </summary>
        /// <param name="d28"></param>
        /// <param name="m"></param>
        /// <param name="t"></param>
        /// <param name="tref"></param>
        /// <param name="Tref"></param>
        /// <param name="Temp"></param>
        /// <returns></returns>
        public double calcDt(double d28, double m, double t, double tref, double Tref, double Temp)
        {
            double k1 = 0;
            double dt;

            // k1 is the diffusion coefficient reached at 36500 days (100 years); after that the
            // time-dependent term stops falling.
            k1 = d28 * System.Math.Pow((tref / 36500), m);
            // For example, with tref = 28, t = 28 and m = 0.2, the first term is d28 and the
            // second is zero, so dt = d28.
            dt = d28 * System.Math.Pow((tref / t), m) + k1 * (1 - System.Math.Pow((tref / t), m));
            double E, R, Temper, Temperfact, Dtadjust;
            E = 35000;
            R = 8.314;
            // Arrhenius correction with activation energy 35000 J/mol and R = 8.314 J/(mol K);
            // both temperatures go from Celsius to Kelvin by adding 273, and a Temp above Tref
            // gives a larger D.
            Temper = Tref + 273;
            Temperfact = Temp + 273;

            Dtadjust = dt * System.Math.Exp((E / R) * (1 / Temper - 1 / Temperfact));
            return Dtadjust;
        }

        /// <summary>
        /// Calculates the nodal surface chloride concentration based off of the parameters related to exposure
        /// </summary>
        /// <param name="timestep"></param>
        /// <param name="numtimestepsperyear"></param>
        /// <param name="numanimationtimesteps"></param>
        /// <param name="initialCl"></param>
        /// <param name="exposed"></param>
        /// <returns></returns>
        public double calcsurfaceconcentration(int timestep, int numtimestepsperyear, int numanimationtimesteps, double initialCl, chloride exposed)
        {
            double Csmax = 0, numerictime = 0;
            double reapplication = exposed.barrier.ReapplicationPeriod * 365;
            double degradation = exposed.barrier.DegredationPeriod * 365;
            double Cs = 0;
            double earliestexposure = 0;
            int numberofreapplications = 0;
            double effectiveness = 0;

            // Chloride exposure starts at whichever is later, the age at first exposure or the end
            // of the barrier warranty, which is given in years and converted to days.
            if (exposed.AgeFirstExposure > exposed.barrier.WarrantyPeriod * 365)
            {
                earliestexposure = exposed.AgeFirstExposure;
            }
            else
            {
                earliestexposure = exposed.barrier.WarrantyPeriod * 365;
            }

            // Days since exposure started; this is integer arithmetic until earliestexposure is
            // subtracted, so fractional days are truncated.
            numerictime = (timestep * 365) / (numtimestepsperyear * numanimationtimesteps) - (earliestexposure);

            // Completed reapplication cycles; Convert.ToInt16 throws OverflowException above
            // 32767.
            numberofreapplications = reapplication > 0 ? System.Convert.ToInt16(System.Math.Truncate((numerictime) / (reapplication))) : 0;
            double intermediate = numerictime - (numberofreapplications) * (reapplication);
            // effectiveness is the time-averaged fraction of exposure that gets through the
            // barrier; each cycle ramps linearly over the degradation period.
            if (reapplication > 0 && reapplication <= degradation)
            {
                effectiveness = (0.5 * (reapplication * reapplication) / degradation * numberofreapplications + (0.5) * (intermediate * intermediate) / degradation) / numerictime;
            }
            else
            {
                if (intermediate < degradation)
                {
                    effectiveness = ((0.5 * degradation + (reapplication - degradation)) * numberofreapplications + (0.5) * (intermediate * intermediate) / degradation) / numerictime;
                }
                else
                {
                    effectiveness = ((reapplication - 0.5 * degradation) * numberofreapplications + (intermediate - 0.5 * (degradation))) / numerictime;
                }
            }

            // Capped at 1 so the barrier can never raise exposure above the unprotected level.
            if (effectiveness > 1)
            {
                effectiveness = 1;
            }

            // No surface chloride before exposure starts, whatever value effectiveness took.
            if (numerictime <= 0)
            {
                Cs = 0;
            }
            else
            {
                Csmax = exposed.ClClass.Csmax;
                // Saturating build-up Cs = Csmax * x / (1 + x) with x = B * years * effectiveness;
                // for example x = 1 gives half of Csmax.
                Cs = Csmax * (exposed.ClClass.B * numerictime / (365) * effectiveness) / (1 + exposed.ClClass.B * numerictime / (365) * effectiveness);
            }

            return Cs;
        }
    }
}
