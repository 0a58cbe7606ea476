/*
 * Holds a barrier type string and three whole-number periods; they are set through a constructor
 * or the assign methods and read through the get methods or the public fields.
 */
namespace BYOBServiceInputSets
{
    public class Barrier
    {
        public int WarrantyPeriod;
        public int DegredationPeriod;
        public int ReapplicationPeriod;
        public string Barrier_Type = " ";

        public Barrier(string type, int warranty, int degredation, int reapp)
        {
            Barrier_Type = type;
            WarrantyPeriod = warranty;
            DegredationPeriod = degredation;
            ReapplicationPeriod = reapp;
        }
        /// <summary>
        /// A blank barrier has a single space as its type and zero for every period.
        /// </summary>
        public Barrier()
        {
            Barrier_Type = " ";
            WarrantyPeriod = 0;
            DegredationPeriod = 0;
            ReapplicationPeriod = 0;
        }
        public void assignwarranty(int warranty)
        {
            WarrantyPeriod = warranty;
        }
        public void assigndegredation(int degredation)
        {
            DegredationPeriod = degredation;
        }
        public void assignreapplication(int reapp)
        {
            ReapplicationPeriod = reapp;
        }
        public void assignBarrierType(string barrtype)
        {
            Barrier_Type = barrtype;
        }
        /// <summary>
        /// Copies each value from barr into this object, so later changes to barr do not reach it;
        /// a null barr throws NullReferenceException.
        /// </summary>
        public void assignBarrier(Barrier barr)
        {
            assignBarrierType(barr.Barrier_Type);
            assignwarranty(barr.WarrantyPeriod);
            assigndegredation(barr.DegredationPeriod);
            assignreapplication(barr.ReapplicationPeriod);
        }
        public int getwarranty()
        {
            return WarrantyPeriod;
        }
        public int getdegredation()
        {
            return DegredationPeriod;
        }
        public int getreapplication()
        {
            return ReapplicationPeriod;
        }
        public string getBarrierType()
        {
            return Barrier_Type;
        }
    }
}
