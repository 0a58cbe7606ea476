/*
 * A WinForms control for choosing a state and a city from weather files. Load_cities_into_List
 * reads the "Weather Files" folder under the startup path, groups the files into State objects by
 * the state part of each file name, and fills the state combo. switch_state then refills the city
 * combo, shows only the LinkLabels whose text is one of that state's cities, and swaps the map
 * picture for an embedded resource. The loading flag makes both combo handlers ignore changes
 * while the lists are being refilled, and CSChanged is raised after a reload or a user selection.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using System.Reflection;

namespace BYOBServiceLibrary
{
    public partial class CitySelector: UserControl
    {
        #region member variables
        public string location  = "";
        public string city      = "";
        public string state     = "";
        public int stateindex;
        public int cityplace;
        private bool loading    = false;
		public List<State> states = new List<State>();
		#endregion

		#region Constructor
        public CitySelector()
        {
            InitializeComponent();
        }
		#endregion

		#region public methods
		public void load_location(string loc)
		{
			string[] ar = new string[2];
			// loc must look like "State, City"; "Ohio, Dayton" splits into ["Ohio","Dayton"], and
			// input without ", " leaves no ar[1] to read.
			ar = loc.Split(new string[]{", "}, StringSplitOptions.RemoveEmptyEntries);
			cwlstate.Assign_By_Match(ar[0]);
			// The state is switched before matching the city so that the city combo already holds
			// that state's cities.
			switch_state(ar[0]);
			cwlcity.Assign_By_Match(ar[1]);
		}
		public void Load_cities_into_List()
		{
			loading = true;
			var fileloc = Application.StartupPath;
			fileloc += "\\Weather Files";
			DirectoryInfo d = new DirectoryInfo(fileloc);
			FileInfo[] Files = d.GetFiles();
			string[] splitFilename;
			string[] splitarray = new string[]{"\\", ".", ", "};
			if (states.Count != 0) { states.Clear(); }
			foreach (FileInfo file in Files)
			{
				StreamReader strm = new StreamReader(fileloc + "\\" + file.Name);
				// A name such as "Ohio, Dayton.txt" splits into ["Ohio","Dayton","txt"], so index
				// 0 is the state and index 1 the city.
				splitFilename = file.Name.Split(splitarray, StringSplitOptions.RemoveEmptyEntries);
				var teststring = strm.ReadLine();
				var stateindex = 0;
				var i = 0;
				// Only files whose first line is exactly this marker are added; all other files
				// are skipped.
				if (teststring == "This is a concrete durability center weather file")
				{
					// notfound becomes true when a State with this name already exists, and
					// stateindex then points to it so the city is added there instead of to a new
					// State.
					var notfound = false;
					if (states.Count != 0)
						foreach (var item in states)
						{
							if (splitFilename[0] == item.statename)
							{
								notfound = true;
								stateindex = i ;
							}
							i += 1;
						}
					if (!notfound)
					{
						State state = new State();
						state.assign_state(splitFilename[0]);
						state.add_city(splitFilename[1], fileloc + "\\" + file.Name, cwlcity.cboIndex);
						states.Add(state);
					} else
					{
						states[stateindex].add_city(splitFilename[1], fileloc + "\\" + file.Name, cwlcity.cboIndex);
					}
				}
			}
			var numstates = states.Count();
			var statelist = new string[numstates];
			for (var j = 0; j < numstates; j++)
			{
				statelist[j] = states[j].statename;
			}
			// State names go into the combo in the order their first file was found.
			cwlstate.AssignValues(statelist, "State", 0);
			loading = false;
            OnCSValueChanged();
		}
		private void cwlstate_CBOChanged()
        {
            if (!loading)
                if (cwlstate != null)
                    if (cwlstate.cboText != null)
                    {
                        switch_state(cwlstate.cboText);
                        OnCSValueChanged();
                    }
		}
		public void switch_state(string statename)
		{
			int numcities;
			loading = true;
			state = statename;
			// findstateindex compares against the state field set just above, so statename must be
			// one of the loaded states for the lookup to succeed.
			stateindex = states.FindIndex(findstateindex);
			numcities = states[stateindex].CityList.Count();
			var citylist = new string[numcities];
			// Each LinkLabel on the control is hidden and then shown again only if its text equals
			// a city of the chosen state.
			foreach (var ctrl in this.Controls)
			{
				if ((ctrl.GetType() == typeof(LinkLabel)))
				{
					((LinkLabel)ctrl).Hide();
					for (var j = 0; j < numcities; j++)
					{
						citylist[j] = states[stateindex].CityList[j].CityName;
						if (((LinkLabel)ctrl).Text == states[stateindex].CityList[j].CityName)
						{
							((LinkLabel)ctrl).Show();
						}
					}
				}
			}
			cwlcity.AssignValues(citylist, "City", 0);
			city = cwlcity.cboText;
			cityplace = states[stateindex].CityList.FindIndex(findcityindex);
			foreach (string imgname in Assembly.GetExecutingAssembly().GetManifestResourceNames())
			{
				var splitarray = new string[]{"\\", ".", ", "};
				var seglist = imgname.Split(splitarray, StringSplitOptions.RemoveEmptyEntries);
				// For a resource named like "Lib.Maps.Ohio.png" the second-to-last segment is
				// "Ohio"; if several names match, the last one sets the image.
				if (seglist[seglist.GetLength(0) - 2] == state)
				{
					Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(imgname);
					imgmap.Image = Image.FromStream(stream);
				}
			}
			loading = false;
		}
		void load_map()
		{
		}

		/// <summary>
		/// Predicate for FindIndex that matches on the current state field.
		/// </summary>
		public bool findstateindex(State st)
		{
			if ((st.statename == this.state))
			{
				return true;
			} else
			{
				return false;
			}
		}

		public bool findcityindex(city cit)
		{
			if ((cit.CityName == this.city))
			{
				return true;
			} else
			{
				return false;
			}
		}
		#endregion

		/// <summary>
		/// A clicked link selects the city combo entry matching its text, and then cityplace is
		/// recomputed for the current state.
		/// </summary>
		private void LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			stateindex = states.FindIndex(findstateindex);
			cwlcity.Assign_By_Match(((LinkLabel)sender).Text);
			cityplace = states[stateindex].CityList.FindIndex(findcityindex);
		}

        [Description("Fires when the city selector selection is changed"), Category("Action")]
        public event ChangedCSValueHandler CSChanged;
        public delegate void ChangedCSValueHandler();
        protected virtual void OnCSValueChanged()
        {
            if (CSChanged != null)
            {
                CSChanged();
            }
        }

        private void cwlcity_CBOChanged()
        {
            if (!(loading)) { 
                city = cwlcity.cboText;
                // stateindex is the one set by the most recent switch_state or link click.
                cityplace = states[stateindex].CityList.FindIndex(findcityindex);
                OnCSValueChanged();
            }
        }
    }
}
