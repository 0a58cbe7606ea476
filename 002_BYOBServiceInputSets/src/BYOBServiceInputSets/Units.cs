/*
 * Holds the user's metric and chloride-percent choices and derives unit label strings from them.
 * Each constructor and setter calls assign_strings after changing a flag, so the labels follow the
 * flags. Writing the public flag fields directly leaves the labels stale until a setter runs.
 */
using System;

namespace BYOBServiceInputSets
{
    public class Units
    {
        //Contains all information about what units the user has selected.
        public bool metricselected;
        public bool ClPercentSelected;
        public String lengthtype = "";
        public String TemperatureType = "";
        public String diffusiontype = "";
        public String Cltype = "";
        //General Constructor
        public Units(bool metric, bool percent)
        {
            metricselected = metric;
            ClPercentSelected = percent;
            assign_strings();
        }
        //Constructor that will automatically set variables metric english and
        //Cl percent to false
        public Units()
        {
            metricselected = false;
            ClPercentSelected = false;
            assign_strings();
        }
        //Method that assigns various strings given true/false values
        public void assign_Units(bool metric, bool percent)
        {
            metricselected = metric;
            ClPercentSelected = percent;
            assign_strings();
        }
        //Method that assigns various strings given another Units Object
        public void assign_Units(Units unitme)
        {
            metricselected = unitme.metricselected;
            ClPercentSelected = unitme.ClPercentSelected;
            assign_strings();
        }
        public void assign_metric(bool metric)
        {
            metricselected = metric;
            assign_strings();
        }
        public void assign_Cl(bool percent)
        {
            ClPercentSelected = percent;
            assign_strings();
        }
        public bool get_metric()
        {
            return metricselected;
        }
        public bool get_Cl()
        {
            return ClPercentSelected;
        }
        /// <summary>
        /// Length, temperature and diffusion labels depend only on the metric flag. Cltype is first
        /// set from the metric flag, then replaced with %conc. when percent is selected, so percent
        /// wins in both unit systems.
        /// </summary>
        private void assign_strings()
        {
            if (metricselected == false)
            {
                lengthtype = "in";
                TemperatureType = "°F";
                diffusiontype = "in²/sec";
                Cltype = "lb/yd³";
            }
            else
            {
                lengthtype = "m";
                TemperatureType = "°C";
                diffusiontype = "m²/sec";
                Cltype = "kg/m³";
            }
            if (ClPercentSelected==true )
            {
                Cltype = "%conc.";
            }
        }
    }
}
