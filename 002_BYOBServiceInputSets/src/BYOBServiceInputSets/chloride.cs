/*
 * Groups the chloride exposure settings for a member: an exposure class, the age at first
 * exposure, a barrier type number, a barrier and two manual flags. The constructors and both
 * Assign_Exposure overloads fill these, either from separate values or from another chloride.
 */
using System;

namespace BYOBServiceInputSets
{
    public class chloride
    {
        public int AgeFirstExposure;
        public int BarrierType;

        /// <summary>
        /// The barrier is created here and then filled by assignBarrier, so this object keeps its
        /// own values rather than holding the Barrier that is passed in.
        /// </summary>
        public Barrier barrier = new Barrier();
        public ClExposureClass ClClass = new ClExposureClass();

        public bool manual_surface_conc;
        public bool manual_barrier;

        public chloride(string Clloadingtype, double csmax , double b, int ageFirstExposure, int barriertype, Barrier barr,Boolean man_surface_conc,bool man_barrier)
        {
            // csmax, b and the loading type go to the exposure class; a null barr makes
            // assignBarrier throw.
            ClClass.assign_ClExposureClass(csmax, b, Clloadingtype);
            AgeFirstExposure = ageFirstExposure;
            BarrierType = barriertype;
            barrier.assignBarrier(barr);
            manual_surface_conc = man_surface_conc;
            manual_barrier = man_barrier;
        }
        /// <summary>
        /// The barrier keeps the blank values it was given when the field was initialized.
        /// </summary>
        public chloride()
        {
            ClClass = new ClExposureClass();
            AgeFirstExposure = 0;
            BarrierType = 0;
            manual_surface_conc = false;
            manual_barrier = false;
        }

        public void Assign_Exposure(string Clloadingtype, double csmax, double b, int ageFirstExposure, int barriertype, Barrier barr, bool man_surface_conc, bool man_barrier)
        {

            ClClass.assign_ClExposureClass(csmax, b, Clloadingtype);
            AgeFirstExposure = ageFirstExposure;
            BarrierType = barriertype;
            barrier.assignBarrier(barr);
            manual_surface_conc = man_surface_conc;
            manual_barrier = man_barrier;
        }


        /// <summary>
        /// Copies every setting from Chlor, including both manual flags; a null Chlor throws
        /// NullReferenceException.
        /// </summary>
        public void Assign_Exposure(chloride Chlor)
        {

            ClClass.assign_ClExposureClass(Chlor.ClClass);
            AgeFirstExposure = Chlor.AgeFirstExposure;
            BarrierType = Chlor.BarrierType;
            barrier.assignBarrier(Chlor.barrier);
            manual_barrier = Chlor.manual_barrier;
            manual_surface_conc = Chlor.manual_surface_conc;
        }

    }
}
