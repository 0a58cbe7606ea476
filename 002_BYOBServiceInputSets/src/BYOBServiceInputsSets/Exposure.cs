using System;
using BYOBServiceLibrary;
using System.IO;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// Class which details the type of exposure, the original exposure environment, weather, etc. Manages these parameters by ensuring they stay consistent
    /// </summary>
    public class Exposure
    {
        /// <summary>
        /// The original temperature profile related to the exposure and weather environment selected
        /// </summary>
        public double[][] originalTemperature;

        /// <summary>
        /// The updated profile
        /// </summary>
        public double[][] updatedTemperature;

        /// <summary>
        /// Path name for the location of the weather file
        /// </summary>
        public string weatherpath;

        /// <summary>
        /// Boolean for when the user edits values on the GUI
        /// </summary>
        public bool manual;

        /// <summary>
        /// Constructor for the Exposure method using certain parameters
        /// </summary>
        /// <param name="weatherPath"></param>
        /// <param name="originaltemp"></param>
        /// <param name="updatedtemp"></param>
        /// <param name="manually"></param>
        public Exposure(string weatherPath, double[][] originaltemp, double[][] updatedtemp, bool manually)
        {
            weatherpath = weatherPath;
            // Both profiles are copied, so the caller's arrays are not shared.
            originalTemperature = copydataarray(originaltemp);
            updatedTemperature = copydataarray(updatedtemp);
            manual = manually;
        }

        /// <summary>
        /// Constructor for the Exposure class with parameters not specified
        /// </summary>
        public Exposure()
        {
            weatherpath = "";
            originalTemperature = null;
            updatedTemperature = null;
            manual = false;
        }

        /// <summary>
        /// Assignment method for the exposure object using specified parameters, such as the environment type, number of temperature points per year, etc.
        /// </summary>
        /// <param name="numyeartemppoints"></param>
        /// <param name="pathname"></param>
        /// <param name="updatedtemp"></param>
        /// <param name="manually"></param>
        public void Assign_Exposure(int numyeartemppoints, string pathname, double[][] updatedtemp, bool manually)
        {
            manual = manually;
            weatherpath = pathname;
            // Always reloaded from the weather file, so the path must be readable here.
            originalTemperature = getyeartempprofile(numyeartemppoints, pathname);
            if (manual == false)
            {
                updatedTemperature = copydataarray(originalTemperature);
            }
            else
            {
                updatedTemperature = copydataarray(updatedtemp);
            }
        }

        /// <summary>
        /// Overloaded method to assign the exposure method using the exposure method itself
        /// </summary>
        /// <param name="exposed"></param>
        public void Assign_Exposure(Exposure exposed)
        {
            manual = exposed.manual;
            weatherpath = exposed.weatherpath;
            // Rereads the source's weather file with the same number of sample points instead of
            // copying its array, so the file must still exist.
            originalTemperature = copydataarray(getyeartempprofile(exposed.originalTemperature[0].Length, exposed.weatherpath));
            if (manual == false)
            {
                updatedTemperature = copydataarray(originalTemperature);
            }
            else
            {
                updatedTemperature = copydataarray(exposed.updatedTemperature);
            }
        }

        /// <summary>
        /// Assignment method to assign the table value to the exposure method
        /// </summary>
        /// <param name="tempdatatable"></param>
        public void assign_UpdatedTemp(double[][] tempdatatable)
        {
            updatedTemperature = copydataarray(tempdatatable);
        }

        /// <summary>
        /// Method to copy a preexisting data array and update an existing temperature profile
        /// </summary>
        /// <param name="tempdatatable"></param>
        /// <returns></returns>
        private double[][] copydataarray(double[][] tempdatatable)
        {
            // Every row is assumed to be as long as the first; a shorter row throws and a longer
            // one is truncated.
            ArrayOfArrays<double> temp = new ArrayOfArrays<double>(tempdatatable.Length, tempdatatable[0].Length);

            for (int i = 0; i < tempdatatable.Length; i++)
            {
                for (int j = 0; j < tempdatatable[0].Length; j++)
                {
                    temp.value[i][j] = tempdatatable[i][j];
                }
            }

            return temp.value;
        }

        /// <summary>
        /// Method to add the temperature profile from a weather file according to parameters, and store the data in a one year temperature profile.
        /// </summary>
        /// <param name="numyeartemppoints"></param>
        /// <param name="pathname"></param>
        /// <returns></returns>
        public double[][] getyeartempprofile(int numyeartemppoints, string pathname)
        {
            // Create an instance of StreamReader to read from a file.
            TextReader sr = new StreamReader(pathname);
            string line;

            // read the variable announcement statements and none statement
            line = sr.ReadLine();

            // obtain yeartemperatureprofile table with row 1 to represent day # of the whole year and row 2 to represent average temperature
            ArrayOfArrays<double> yearprofile_tmpdata = new ArrayOfArrays<double>(2, numyeartemppoints);
            double hAirTemp, hRelHumid1, hRelHumid2;
            int column = 0;
            double[] Temp = new double[24];
            double[] RelHumidity1 = new double[24];
            double[] RelHumidity2 = new double[24];
            string[] delimiterwhitespace = new string[] { " " };
            // Placeholder values that are replaced when the data lines are read.
            string[] data = new string[] { "1", "2", "3", "3", "3", "3", "3", "3", "9", "3", "3", "3", "3", "3" };
            try
            {
                // The file is read one line at a time.
                // ignore the line 1 and line 2
                line = sr.ReadLine();
                line = sr.ReadLine();

                data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);

                double[,] Presentationdata = new double[3, numyeartemppoints];

                // obtain the climate parameters for every day of the year
                for (int iDay = 1; iDay < 366; iDay++)
                {
                    line = sr.ReadLine();
                    data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);
                    //ignore day 59(Feb 29)
                    if (data[0] == "2" & data[1] == "29")
                    {
                        for (int i = 1; i < 25; i++)
                        {
                            line = sr.ReadLine();
                        }
                        data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);
                    }

                    // Supported sampling densities are 12, 24, 52 and 365; any other value reads
                    // no data and returns an all-zero profile.
                    if (numyeartemppoints == 12)
                    {
                        // read the climate data of the first hour of the day
                        Temp[0] = Convert.ToDouble(data[5]);
                        RelHumidity1[0] = Convert.ToDouble(data[6]);
                        RelHumidity2[0] = Convert.ToDouble(data[7]);

                        // get monthly average temperature profile from the first day of every month
                        if (data[1] == "1")
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                                data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);
                                Temp[i] = Convert.ToDouble(data[5]);
                                RelHumidity1[i] = Convert.ToDouble(data[6]);
                                RelHumidity2[i] = Convert.ToDouble(data[7]);
                            }

                            // calculate the average climate data

                            hAirTemp = 0;
                            hRelHumid1 = 0;
                            hRelHumid2 = 0;
                            for (int i = 0; i < 24; i++)
                            {
                                hAirTemp = hAirTemp + Temp[i];
                                hRelHumid1 = hRelHumid1 + RelHumidity1[i];
                                hRelHumid2 = hRelHumid2 + RelHumidity2[i];
                            }

                            // Daily mean of the 24 hourly temperatures, rounded to one decimal.
                            yearprofile_tmpdata.value[1][column] = System.Math.Round(hAirTemp / 24, 1);

                            yearprofile_tmpdata.value[0][column] = iDay;

                            Presentationdata[1, column] = yearprofile_tmpdata.value[1][column];

                            Presentationdata[0, column] = iDay;

                            column = column + 1;
                        }
                        // ignore the data if the day is not equal to first day of every month
                        else
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                            }
                        }
                    }
                    else if (numyeartemppoints == 24)
                    // semi-monthly time step: sample the 1st and the 15th day of every month
                    {
                        Temp[0] = Convert.ToDouble(data[5]);
                        RelHumidity1[0] = Convert.ToDouble(data[6]);
                        RelHumidity2[0] = Convert.ToDouble(data[7]);

                        if (Convert.ToDouble(data[1]) == 1 || Convert.ToDouble(data[1]) == 15)
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                                data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);

                                Temp[i] = Convert.ToDouble(data[5]);
                                RelHumidity1[i] = Convert.ToDouble(data[6]);
                                RelHumidity2[i] = Convert.ToDouble(data[7]);
                            }

                            // calculate the average climate data

                            hAirTemp = 0;
                            hRelHumid1 = 0;
                            hRelHumid2 = 0;
                            for (int i = 0; i < 24; i++)
                            {
                                hAirTemp = hAirTemp + Temp[i];
                                hRelHumid1 = hRelHumid1 + RelHumidity1[i];
                                hRelHumid2 = hRelHumid2 + RelHumidity2[i];
                            }

                            yearprofile_tmpdata.value[1][column] = System.Math.Round(hAirTemp / 24, 1);

                            yearprofile_tmpdata.value[0][column] = iDay;

                            Presentationdata[1, column] = yearprofile_tmpdata.value[1][column];

                            Presentationdata[0, column] = iDay;

                            column = column + 1;
                        }
                        // ignore the data if the day is not equal to first day of every semi-month
                        else
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                            }
                        }
                    }
                    else if (numyeartemppoints == 52)
                    {
                        // weekly time step: sample the first day of every week
                        Temp[0] = Convert.ToDouble(data[5]);
                        RelHumidity1[0] = Convert.ToDouble(data[6]);
                        RelHumidity2[0] = Convert.ToDouble(data[7]);

                        // Samples days 1, 8, 15, and so on; day 365 is the 53rd such day, so this
                        // can run one column past a 52-point array.
                        if (iDay == 1 || (iDay - 1) / 7m == System.Decimal.Truncate((iDay - 1) / 7m))
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                                data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);
                                Temp[i] = Convert.ToDouble(data[5]);
                                RelHumidity1[i] = Convert.ToDouble(data[6]);
                                RelHumidity2[i] = Convert.ToDouble(data[7]);
                            }

                            // calculate the average climate data

                            hAirTemp = 0;
                            hRelHumid1 = 0;
                            hRelHumid2 = 0;
                            for (int i = 0; i < 24; i++)
                            {
                                hAirTemp = hAirTemp + Temp[i];
                                hRelHumid1 = hRelHumid1 + RelHumidity1[i];
                                hRelHumid2 = hRelHumid2 + RelHumidity2[i];
                            }

                            yearprofile_tmpdata.value[1][column] = System.Math.Round(hAirTemp / 24, 1);

                            yearprofile_tmpdata.value[0][column] = iDay;

                            Presentationdata[1, column] = yearprofile_tmpdata.value[1][column];

                            Presentationdata[0, column] = iDay;

                            column = column + 1;
                        }
                        // ignore the data if the day is not equal to first day of every week
                        else
                        {
                            for (int i = 1; i < 24; i++)
                            {
                                line = sr.ReadLine();
                            }
                        }
                    }
                    else if (numyeartemppoints == 365)
                    {
                        // daily time step: every day of the year is used
                        Temp[0] = Convert.ToDouble(data[5]);
                        RelHumidity1[0] = Convert.ToDouble(data[6]);
                        RelHumidity2[0] = Convert.ToDouble(data[7]);

                        for (int i = 1; i < 24; i++)
                        {
                            line = sr.ReadLine();
                            data = line.Split(delimiterwhitespace, StringSplitOptions.RemoveEmptyEntries);
                            Temp[i] = Convert.ToDouble(data[5]);
                            RelHumidity1[i] = Convert.ToDouble(data[6]);
                            RelHumidity2[i] = Convert.ToDouble(data[7]);
                        }
                        // calculate the average climate data and obatin 365 dayprofile
                        hAirTemp = 0;
                        hRelHumid1 = 0;
                        hRelHumid2 = 0;
                        for (int i = 0; i < 24; i++)
                        {
                            hAirTemp = hAirTemp + Temp[i];
                            hRelHumid1 = hRelHumid1 + RelHumidity1[i];
                            hRelHumid2 = hRelHumid2 + RelHumidity2[i];
                        }

                        yearprofile_tmpdata.value[1][column] = System.Math.Round(hAirTemp / 24, 1);

                        yearprofile_tmpdata.value[0][column] = iDay;

                        Presentationdata[1, column] = yearprofile_tmpdata.value[1][column];

                        Presentationdata[0, column] = iDay;

                        column = column + 1;
                    }
                }
                //close the file
                sr.Close();
            }
            catch
            {
            }

            return yearprofile_tmpdata.value;
        }
    }
}
