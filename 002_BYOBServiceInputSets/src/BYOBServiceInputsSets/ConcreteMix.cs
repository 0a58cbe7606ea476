using System;
using System.Collections.Generic;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// The class which defines the concrete mix used in the deck, the SCM materials which are passed to the cementitious materials in the mix, etc.
    /// </summary>
    public class ConcreteMix
    {
        /// <summary>
        /// the m-coefficient in the time dependency of exposure to chlorides
        /// </summary>
        public double m;

        /// <summary>
        /// The D value at 28 days after casting the concrete
        /// </summary>
        public double D28;

        /// <summary>
        /// The reference time value
        /// </summary>
        public double TimeRef;

        /// <summary>
        /// The intial concentration of chlorides present in the concrete
        /// </summary>
        public double InitialConc;

        /// <summary>
        /// the reference temperature of concrete
        /// </summary>
        public double TempRef;

        /// <summary>
        /// the cementitious material which consists of the portlan cement and any of the 7 SCM materials utilized
        /// </summary>
        public CementitiousMaterial W_to_cm = new CementitiousMaterial();

        /// <summary>
        /// list of cemetitious materails used
        /// </summary>
        public CementitiousMaterialList Cmlist = new CementitiousMaterialList();

        /// <summary>
        /// determines if the SCM limits that exist to abide by current industry standards should be overidden
        /// </summary>
        public bool overrideSCMlimits;

        /// <summary>
        /// boolean for if manual input parameters are edited on GUI. For input widgets
        /// </summary>
        public bool manualParameters;


        /// <summary>
        /// Constructor for the concrete mix using defined parameters
        /// </summary>
        /// <param name="mcoeff"></param>
        /// <param name="dref"></param>
        /// <param name="timeref"></param>
        /// <param name="initialConc"></param>
        /// <param name="tempref"></param>
        /// <param name="wcm"></param>
        /// <param name="scms"></param>
        /// <param name="overrideSCM"></param>
        /// <param name="manualparam"></param>
        public ConcreteMix(double mcoeff, double dref, double timeref, double initialConc, double tempref, CementitiousMaterial wcm, List<CementitiousMaterial> scms, bool overrideSCM, bool manualparam)
        {
            m = mcoeff;
            D28 = dref;
            TimeRef = timeref;
            InitialConc = initialConc;
            TempRef = tempref;
            // This constructor copies the material and the list; assign_ConcreteMix below stores
            // both by reference instead.
            W_to_cm.assignCM(wcm);
            Cmlist.assign_cmlist(scms);
            overrideSCMlimits = overrideSCM;
            manualParameters = manualparam;
        }

        /// <summary>
        /// Method to assign the variables of the concrete mx object
        /// </summary>
        /// <param name="mcoeff"></param>
        /// <param name="dref"></param>
        /// <param name="timeref"></param>
        /// <param name="initialConc"></param>
        /// <param name="tempref"></param>
        /// <param name="wcm"></param>
        /// <param name="scms"></param>
        /// <param name="overrideSCM"></param>
        /// <param name="manualparam"></param>
        public void assign_ConcreteMix(double mcoeff, double dref, double timeref, double initialConc, double tempref, CementitiousMaterial wcm, CementitiousMaterialList scms, bool overrideSCM, bool manualparam)
        {
            m = mcoeff;
            D28 = dref;
            TimeRef = timeref;
            InitialConc = initialConc;
            TempRef = tempref;
            // Stores the caller's objects by reference, so later edits to them change this mix
            // too.
            W_to_cm = wcm;
            Cmlist = scms;
            overrideSCMlimits = overrideSCM;
            manualParameters = manualparam;
        }

        /// <summary>
        /// Overloaded method to assign the parameter of a concrete mix using the concrete mix object itslef
        /// </summary>
        /// <param name="conc"></param>
        public void assign_ConcreteMix_mix(ConcreteMix conc)
        {
            m = conc.m;

            D28 = conc.D28;

            TimeRef = conc.TimeRef;

            InitialConc = conc.InitialConc;

            TempRef = conc.TempRef;

            W_to_cm.assignCM(conc.W_to_cm);

            // Copies item by item through add_SCM, so the source list is not shared; a mix passed
            // as its own source has its list emptied.
            Cmlist.assign_cmlist(conc.Cmlist.CMList);

            overrideSCMlimits = conc.overrideSCMlimits;
            manualParameters = conc.manualParameters;
        }

        /// <summary>
        /// constructor of the concrete object without paramters assigned.
        /// </summary>
        public ConcreteMix()
        {
            m = 0;
            D28 = 0;
            TimeRef = 0;
            InitialConc = 0;
            TempRef = 0;
            // W_to_cm is not reset here and keeps its field-initializer instance.
            Cmlist = new CementitiousMaterialList();
            overrideSCMlimits = false;
            manualParameters = false;
        }

        /// <summary>
        /// Assignemnt method of the m-coefficient
        /// </summary>
        /// <param name="mcoeff"></param>
        public void assign_m(double mcoeff)
        {
            m = mcoeff;
        }

       
        /// <summary>
        /// Calculation method which determines the m coefficient
        /// </summary>
        public void calc_m()
        {
            CementitiousMaterial wcm = W_to_cm;
            CementitiousMaterialList cmlist = Cmlist;

            CalcNodalValues calc = new CalcNodalValues();

            // Rounded to three decimals; D28 is stored unrounded.
            m = System.Math.Round(calc.calcdiffusionm(wcm, cmlist), 3);
        }

        /// <summary>
        /// Calculation method for the D28 value of chloride migration at 28 days since casting of concrete
        /// </summary>
        public void calc_D28()
        {
            CementitiousMaterial wcm = W_to_cm;
            CementitiousMaterialList cmlist = Cmlist;

            CalcNodalValues calc = new CalcNodalValues();
            D28 = calc.calcdiffusionD28(wcm, cmlist);
        }


        /// <summary>
        /// assignemnt method of the D28 value
        /// </summary>
        /// <param name="dref"></param>
        public void assign_dref(double dref)
        {
            D28 = dref;
        }

        /// <summary>
        /// Assignment method of the reference time value
        /// </summary>
        /// <param name="timeref"></param>
        public void assign_TimeRef(double timeref)
        {
            TimeRef = timeref;
        }

        /// <summary>
        /// Assignment method of the intial concentration value
        /// </summary>
        /// <param name="initialConc"></param>
        public void assign_initialConc(double initialConc)
        {
            InitialConc = initialConc;
        }

        /// <summary>
        /// Assignment method of the reference temperature of the concrete for DD purposes
        /// </summary>
        /// <param name="tempref"></param>
        public void assign_tempref(double tempref)
        {
            TempRef = tempref;
        }

        /// <summary>
        /// Assignment method of the cementitiious material included in the mixture
        /// </summary>
        /// <param name="wcm"></param>
        public void assign_wcm(CementitiousMaterial wcm)
        {
            W_to_cm = wcm;
        }

        /// <summary>
        /// Assignment method for the override SCM limts boolean
        /// </summary>
        /// <param name="over"></param>
        public void assign_overrideSCMlimits(bool over)
        {
            overrideSCMlimits = over;
        }

        /// <summary>
        /// assignemnt method for the manaul parameter boolean.
        /// </summary>
        /// <param name="manual"></param>
        public void assign_manualParameters(bool manual)
        {
            manualParameters = manual;
        }

        /// <summary>
        /// Method to return the m-coefficient (DD purposes)
        /// </summary>
        /// <returns></returns>
        public double get_m()
        {
            return m;
        }

        /// <summary>
        /// Method to return the D value at 28 days since concrete casting (DD purposes)
        /// </summary>
        /// <returns></returns>
        public double get_D28()
        {
            return D28;
        }

        /// <summary>
        /// Method to return the reference time value
        /// </summary>
        /// <returns></returns>
        public double get_TimeRef()
        {
            return TimeRef;
        }

        /// <summary>
        /// Method to return the intial concentration within the concrete
        /// </summary>
        /// <returns></returns>
        public double get_initialConc()
        {
            return InitialConc;
        }

        /// <summary>
        /// Method to return the reference temperature
        /// </summary>
        /// <returns></returns>
        public double get_tempref()
        {
            return TempRef;
        }

        /// <summary>
        /// method to return the override SCM limits boolean
        /// </summary>
        /// <returns></returns>
        public bool get_overrideSCMlimits()
        {
            return overrideSCMlimits;
        }

        /// <summary>
        /// Method to retun the manual parameter boolean
        /// </summary>
        /// <returns></returns>
        public bool get_manaulParameters()
        {
            return manualParameters;
        }
    }
}
