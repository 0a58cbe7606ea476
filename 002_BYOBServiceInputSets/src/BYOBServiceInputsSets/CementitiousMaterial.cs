namespace BYOBServiceInputsSets
{
    /// <summary>
    /// The class is how the SCM and percentage of cemenitiusous materials are kept consistent, together.
    /// </summary>
    public class CementitiousMaterial
    {
        /// <summary>
        /// Object which declares supplemenatary cementitioius materials
        /// </summary>
        public SCM scm = new SCM();

        /// <summary>
        /// declares the percentage of the CM material in the mix, for a type 1 material 1 - percent is the portland cement remaining.
        /// </summary>
        public double Percent;

        /// <summary>
        /// Constructor for the Cementitious material
        /// </summary>
        /// <param name="percent"></param>
        /// <param name="scms"></param>
        public CementitiousMaterial(double percent, SCM scms)
        {
            // The SCM is copied into this material's own instance rather than stored by reference.
            scm.assignSCM(scms);
            Percent = percent;
        }

        /// <summary>
        /// Constructor for the Cementitious material with no parameters specified.
        /// </summary>
        public CementitiousMaterial()
        {
            // The SCM is assigned from null, so what this constructor leaves in scm depends on how
            // SCM.assignSCM treats a null argument.
            scm.assignSCM(null);
            Percent = 0;
        }

        /// <summary>
        /// Assignment method for the Cemenitiousmaterial parameters per defined values
        /// </summary>
        /// <param name="scms"></param>
        /// <param name="percent"></param>
        public void assignCM(SCM scms, double percent)
        {
            this.scm.assignSCM(scms);
            this.Percent = percent;
        }

        /// <summary>
        /// Assignment method for the Cemenitiousmaterial based on the cementitious material itself.
        /// </summary>
        /// <param name="cmaterial"></param>
        public void assignCM(CementitiousMaterial cmaterial)
        {
            // getSCM returns a new SCM, so the two materials never share one instance.
            this.scm.assignSCM(cmaterial.getSCM());
            this.Percent = cmaterial.Percent;
        }

        /// <summary>
        /// Assignment method for the cementitious materials percentage
        /// </summary>
        /// <param name="percent"></param>
        public void assignPercent(double percent)
        {
            Percent = percent;
        }

        /// <summary>
        /// method to get the percentage value of the cementitious material
        /// </summary>
        /// <returns></returns>
        public double getpercent()
        {
            return Percent;
        }

        /// <summary>
        /// method to return the SCM object from this material
        /// </summary>
        /// <returns></returns>
        public SCM getSCM()
        {
            // Returns a fresh copy, so changes made by the caller do not reach this material's
            // SCM.
            return new SCM(scm.getA_coeff(), scm.getB_coeff(), scm.getC_coeff(), scm.getm1_coeff(), scm.getm2_coeff(), scm.getSCMType());
        }
    }
}
