/*
 * Holds an analysis set's name, description, engineer and date, filled through a constructor or
 * the assign_ methods and read back through get_ accessors. The copy overload of
 * assign_ProjectDescript routes each value through the single-field setters, so the same date
 * handling applies to copies.
 */
namespace BYOBServiceInputSets
{
    using System;

    public class ProjectDescription
    {
        public string analysisName = "";
        public string analysisDescription = "";
        public string Engineer = "";
        public DateTime Dateselected;

        /// <summary>
        /// Stores the date exactly as passed, time of day included, whereas assign_Date keeps only
        /// the date part.
        /// </summary>
        public ProjectDescription(string name, string descript, string eng, DateTime date)
        {
            analysisName = name;
            analysisDescription = descript;
            Engineer = eng;
            Dateselected = date;
        }//end definition

        public ProjectDescription()
        {
            analysisName = "";
            analysisDescription = "";
            Engineer = "";
            // Defaults to the current date at midnight.
            Dateselected = System.DateTime.Today;
        }//end defniition

        public void assign_ProjectDescript(string name, string descript, string eng, DateTime date)
        {
            assign_Name(name);
            assign_description(descript);
            assign_Engineer(eng);
            assign_Date(date);
        }//end definition

        /// <summary>
        /// Because the date passes through assign_Date, a source built with a time of day is copied
        /// as midnight of that day.
        /// </summary>
        public void assign_ProjectDescript(ProjectDescription descript)
        {
            assign_Name(descript.analysisName);
            assign_description(descript.analysisDescription);
            assign_Engineer(descript.Engineer);
            assign_Date(descript.Dateselected);
        }//end definition

        public void assign_Name(string name)
        {
            analysisName = name;
        }//end definition

        public void assign_description(string descript)
        {
            analysisDescription = descript;
        }//end definition

        public void assign_Engineer(string eng)
        {
            Engineer = eng;
        }//end definition

        /// <summary>
        /// Drops the time of day, so a value of 14:30 on some day is stored as 00:00 on that same
        /// day.
        /// </summary>
        public void assign_Date(DateTime date)
        {
            Dateselected = date.Date;
        }//end definition

        public string get_Name()
        {
            return analysisName;
        }//end definition

        public string get_description()
        {
            return analysisDescription;
        }//end definition

        public string get_Engineer()
        {
            return Engineer;
        }//end definition

        public DateTime get_Date()
        {
            return Dateselected;
        }//end definition
    }//end class definition
}
