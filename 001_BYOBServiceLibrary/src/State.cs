using System;
using System.Collections.Generic;
using System.Linq;

namespace BYOBServiceLibrary
{
    public class State
    {
        public string statename = "";

        public int cityplace = 0;
        public List<city> CityList = new List<city>();
        /// <summary>
        /// Replaces any existing cities. Names and paths are paired by index, so citypath needs at
        /// least as many entries as cityList or indexing throws.
        /// </summary>
        public void assign_cities(string[] cityList, string[] citypath)
          {
          if (CityList.Count() != 0)//if there are already cities present
              CityList.Clear();

          for (int i = 0; i < cityList.GetLength(0); i++)
          {
              city cityobject = new city(cityList[i], citypath[i]); //create a city object
              CityList.Add(cityobject); //add the city object to a list of cities linked to the state
          }
      }
      public void assign_state(string stateName)
      {
          this.statename = stateName;
      }

      /// <summary>
      /// Appends without clearing, and overwrites cityplace with the latest value each call.
      /// </summary>
      public void add_city(string cityname, string citypath, int cityPlace)
      {
          city c = new city(cityname, citypath);
          CityList.Add(c);
          this.cityplace = cityPlace;
      } 
      /// <summary>
      /// Returns the live list, so changes by the caller alter this state's cities.
      /// </summary>
      public List<city> get_cities_for_state()
      {
          return CityList;
      }
    }
}
