using System;
using System.Linq;

namespace BYOBServiceLibrary
{
    public class UnitConversion
    {
        public UnitConversion() {
        }
        /// <summary>
        /// When metric_selected is false the input is converted; when true it is returned
        /// unchanged.
        /// </summary>
        public double ConvertToMetric(bool metric_selected, string Measurementtype, double numToConvert)//based on what the user selects, convert the imput to the metric option
        {
            double convertedNum = 0;
            switch (Measurementtype)
            {
                case "length": //if user selects in. or ft.
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // Inches to metres, e.g. 10 -> 0.254.
                        convertedNum = numToConvert * .0254;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "Temperature":
                    if (metric_selected == false) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 212 -> 100, 32 -> 0.
                        convertedNum = (numToConvert - 32) / 1.8; //convert from F to C
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "density": //g/cc
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 10 -> 5.9327641875.
                        convertedNum = numToConvert * 0.59327641875; //convert from lb/cu.ft to g/cc
                    }
                    else //if user selects g/cc, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "%wt. conc.":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 395 -> 10.
                        convertedNum = (numToConvert / 3950)*100;
                    }
                    else //if user selects %, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "density from %":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 10 -> 395 * 0.59327641875 = 234.34418540625.
                        convertedNum = (numToConvert * 3950 * .59327641875) / 100;
                    }
                    else //if user selects %, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "diffusion":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // The factor is squared for an area-based unit, e.g. 1 -> 0.00064516.
                        convertedNum = numToConvert * .0254*.0254;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "lengthmm":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // Inches to millimetres, e.g. 1 -> 25.4.
                        convertedNum = numToConvert * .0254 * 1000;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                // An unrecognised type gives the input when metric_selected is true, but 0 when it
                // is false.
                default:
                    if (metric_selected)
                    {
                        convertedNum = numToConvert;
                    }
                    break;
            } //switch end
            return convertedNum;
        }
        /// <summary>
        /// Uses non-leap-year month boundaries, e.g. 60 -&gt; "March 1", 365 -&gt; "December 31".
        /// Values up to 31, including zero and negatives, fall into January, e.g. 0 -&gt; "January
        /// 1". Values above 365 match no branch and give " 0".
        /// </summary>
        public String convertDatesToString(double numToConvert)
        {
            String strToReturn="";
            int day=0;
            if (numToConvert <= 31)
            {
                strToReturn = "January";
                // Convert.ToInt16 rounds fractions to the nearest whole number, with halves going
                // to even, and throws for values outside the Int16 range.
                day = Convert.ToInt16 (numToConvert);
            }
            else if(numToConvert>31 && numToConvert<=59)
            {
                strToReturn = "February";
                // A value just past a boundary can round down to 0, e.g. 31.5 -> "February 1".
                day = Convert.ToInt16(numToConvert-31);
            }
            else if (numToConvert > 59 && numToConvert <= 90)
            {
                strToReturn = "March";
                day = Convert.ToInt16(numToConvert - 59);
            }
            else if (numToConvert > 90 && numToConvert <= 120)
            {
                strToReturn = "April";
                day = Convert.ToInt16(numToConvert - 90);
            }
            else if (numToConvert > 120 && numToConvert <= 151)
            {
                strToReturn = "May";
                day = Convert.ToInt16(numToConvert - 120);
            }
            else if (numToConvert > 151 && numToConvert <= 181)
            {
                strToReturn = "June";
                day = Convert.ToInt16(numToConvert - 151);
            }
            else if (numToConvert > 181 && numToConvert <= 212)
            {
                strToReturn = "July";
                day = Convert.ToInt16(numToConvert - 181);
            }
            else if (numToConvert > 212 && numToConvert <= 243)
            {
                strToReturn = "August";
                day = Convert.ToInt16(numToConvert - 212);
            }
            else if (numToConvert > 243 && numToConvert <= 273)
            {
                strToReturn = "September";
                day = Convert.ToInt16(numToConvert - 243);
            }
            else if (numToConvert > 273 && numToConvert <= 304)
            {
                strToReturn = "October";
                day = Convert.ToInt16(numToConvert - 273);
            }
            else if (numToConvert > 304 && numToConvert <= 334)
            {
                strToReturn = "November";
                day = Convert.ToInt16(numToConvert - 304);
            }
            else if (numToConvert > 334 && numToConvert <= 365)
            {
                strToReturn = "December";
                day = Convert.ToInt16(numToConvert - 334);
            }
            if (day == 0 && strToReturn != "") day = 1;
            strToReturn += " " + day.ToString();
            return strToReturn;
        }
        /// <summary>
        /// Uses the same flag rule as ConvertToMetric: false converts, true returns the input
        /// unchanged.
        /// </summary>
        public double ConvertToEnglish(bool metric_selected, string Measurementtype, double numToConvert)
        {
            double convertedNum = 0;
            switch (Measurementtype)
            {
                case "length": //if user selects cm or mm
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // Metres to inches, e.g. 0.254 -> 10.
                        convertedNum = numToConvert / .0254;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "Temperature":
                    if (metric_selected == false) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 100 -> 212, 0 -> 32.
                        convertedNum = numToConvert * 1.8 + 32; //convert from C to F
                    }
                    else //if user selects C, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "density": //g/cc
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 5.9327641875 -> 10.
                        convertedNum = numToConvert / 0.59327641875; //convert from g/cc to lb/cu.ft
                    }
                    else //if user selects g/cc, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "%wt. conc.":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        convertedNum = numToConvert / (0.59327641875) / 3950 * 100;
                    }
                    else //if user selects %, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "density from %":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 10 -> 395.
                        convertedNum = numToConvert* 3950 / 100;
                    }
                    else //if user selects %, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "diffusion":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 0.00064516 -> 1.
                        convertedNum = numToConvert / .0254 / .0254;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                case "lengthmm":
                    if (!metric_selected) //false if metrix is selected, true if inch is selected
                    {
                        // E.g. 25.4 -> 1.
                        convertedNum = numToConvert / .0254 / 1000;
                    }
                    else //if user selects m, dont change anything
                    {
                        convertedNum = numToConvert;
                    }
                    break;
                // An unrecognised type gives the input when metric_selected is true, but 0 when it
                // is false.
                default:
                    if (metric_selected)
                    {
                        convertedNum = numToConvert;
                    }
                    break;
            } //switch end
            return convertedNum;
        }
        /// <summary>
        /// metric_selected only picks which converter runs. percent_selected is passed as that
        /// converter's flag, so when it is true the input comes back unchanged.
        /// </summary>
        public double convertFromPercentCl(bool metric_selected, bool percent_selected, double num_to_convert)
        { //when you go from a metric to a percent
            double converted_num = 0.0;
            if (metric_selected == true)
            {
                 converted_num = ConvertToMetric(percent_selected, "density from %", num_to_convert ) ;
            }
            else//english is selected
            {
                converted_num = ConvertToEnglish(percent_selected, "density from %", num_to_convert);
            }
            return converted_num;
        }
        /// <summary>
        /// metric_selected only picks which converter runs. percent_selected is passed as that
        /// converter's flag, so when it is true the input comes back unchanged.
        /// </summary>
        public double convertToPercentCl(bool metric_selected, bool percent_selected, double num_to_convert)
        { //when you go from a percent cl to a density
            double converted_num = 0.0;
            if (metric_selected == true)
            {
                converted_num = ConvertToEnglish(percent_selected, "%wt. conc.", num_to_convert);
            }
            else//english is selected
            {
                converted_num = ConvertToMetric(percent_selected, "%wt. conc.", num_to_convert);
            }
            return converted_num;
        }
        
    }
}
