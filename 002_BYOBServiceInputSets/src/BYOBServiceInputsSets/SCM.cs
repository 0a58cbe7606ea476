/*
 * Holds five numeric coefficients and a type label for one SCM, set through the constructors or
 * copied from another instance, and read through the getters.
 */
namespace BYOBServiceInputsSets
{
    public class SCM 
	{
        #region Fields
        public double A_coeff;
        public double B_coeff;
        public double C_coeff;
        public double m1_coeff;
        public double m2_coeff;
        public string SCM_Type = string.Empty;
        #endregion

        #region Constructors
        public SCM(double a, double b, double c, double m1, double m2, string scmType)
        {
            this.A_coeff = a;
            this.B_coeff = b;
            this.C_coeff = c;
            this.m1_coeff = m1;
            this.m2_coeff = m2;
            this.SCM_Type = scmType;
        }

        /// <summary>
        /// Produces the same all-zero, null-type state that assignSCM gives for a null argument,
        /// overriding the empty-string initial value of SCM_Type.
        /// </summary>
        public SCM()
        {
            this.A_coeff = 0.0;
            this.B_coeff = 0.0;
            this.C_coeff = 0.0;
            this.m1_coeff = 0.0;
            this.m2_coeff = 0.0;
            this.SCM_Type = null;
        }
        #endregion

        #region public API
        /// <summary>
        /// A null argument resets this instance to the default state instead of throwing, so
        /// passing null clears any coefficients set earlier. Otherwise all six fields are copied
        /// from the argument.
        /// </summary>
        public void assignSCM(SCM scms)
        {
            if (scms != null)
            {
                this.A_coeff = scms.A_coeff;
                this.B_coeff = scms.B_coeff;
                this.C_coeff = scms.C_coeff;
                this.m1_coeff = scms.m1_coeff;
                this.m2_coeff = scms.m2_coeff;
                this.SCM_Type = scms.SCM_Type;
            }
            else
            {
                this.A_coeff = 0.0;
                this.B_coeff = 0.0;
                this.C_coeff = 0.0;
                this.m1_coeff = 0.0;
                this.m2_coeff = 0.0;
                this.SCM_Type = null;
            }
        }
        public double getA_coeff()
        {
            return this.A_coeff;
        }

        public double getB_coeff()
        {
            return this.B_coeff;
        }

        public double getC_coeff()
        {
            return this.C_coeff;
        }
        public double getm1_coeff()
        {
            return this.m1_coeff;
        }

        public double getm2_coeff()
        {
            return this.m2_coeff;
        }

        public string getSCMType()
        {
            return this.SCM_Type;
        }
        #endregion

    }
}
