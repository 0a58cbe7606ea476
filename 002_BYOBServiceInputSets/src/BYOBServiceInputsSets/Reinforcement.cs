/*
 * Holds the inputs for one kind of reinforcement: a chloride threshold, a propagation period and a
 * type label. These are set through the constructors or the assign methods and read back through
 * the getters.
 */
using System;

namespace BYOBServiceInputsSets
{
	public class Reinforcement
	{
        #region Fields
        public double ChlorideThreshold;
        public double PropagationPeriod;
        public string Type = string.Empty;
        #endregion

        #region Constructors
        public Reinforcement(double Ct, double prp, string type)
        {
            this.ChlorideThreshold = Ct;
            this.PropagationPeriod = prp;
            this.Type = type;
        }

        /// <summary>
        /// Replaces the empty-string initial value of Type with null, so code reading Type from a
        /// default instance must allow for null.
        /// </summary>
        public Reinforcement()
        {
            this.ChlorideThreshold = 0.0;
            this.PropagationPeriod = 0.0;
            this.Type = null;
        }
        #endregion

        #region public API
        public void assign_Reinforcement(double Ct, double prp, string type)
        {
            this.ChlorideThreshold = Ct;
            this.PropagationPeriod = prp;
            this.Type = type;
        }

        /// <summary>
        /// Copies all three values field by field from another instance; a null argument throws
        /// NullReferenceException.
        /// </summary>
        public void assign_Reinforcement(Reinforcement steel)
        {
            this.ChlorideThreshold = steel.ChlorideThreshold;
            this.PropagationPeriod = steel.PropagationPeriod;
            this.Type = steel.Type;
        }

        public void assignChlorideThreshold(double Ct)
        {
            this.ChlorideThreshold = Ct;
        }

        public void assignPropagationPeriod(double prp)
        {
            this.PropagationPeriod = prp;
        }

        public void assignType(string type)
        {
            this.Type = type; 
        }

        public double getChlorideThreshold()
        {
            return this.ChlorideThreshold;
        }

        public double getPropagationPeriod()
        {
            return this.PropagationPeriod;
        }

        public string getType()
        {
            return this.Type;
        }
        #endregion

    }
}
