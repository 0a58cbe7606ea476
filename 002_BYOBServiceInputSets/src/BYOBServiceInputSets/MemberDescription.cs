/*
 * User control for editing a concrete member: analysis years, member type, clear cover, depth,
 * width or radius, and project location. load_description fills the child controls from a
 * MemberDescript, converting stored millimetre lengths to the chosen display unit. Each child
 * control's change event writes its value into the shared descript object, converting lengths back
 * to metric first, and then raises MBRChanged. Member type and size both go through
 * Change_Member_Type, which rebuilds descript's mesh.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using BYOBServiceLibrary;
using BYOBServiceInputsSets;

namespace BYOBServiceInputSets
{
    public partial class MemberDescription : UserControl
    {
        /// <summary>
        /// Chooses the direction of every length conversion in the change handlers.
        /// </summary>
        private bool metric_selected;

        private string unitLength = "";
        /// <summary>
        /// Shared result object; every handler writes into it before MBRChanged fires.
        /// </summary>
        public MemberDescript descript = new MemberDescript();

        public MemberDescription()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The city list must be loaded before load_location can select descript's stored location
        /// in it.
        /// </summary>
        public void load_cities()
        {
            citySelector1.Load_cities_into_List();
            citySelector1.load_location(descript.projectLocation);
        }

        public void load_description(MemberDescript desc, bool metricselected)
        {
            string[] MemberType = {"Deck/Wall",
                                 "Rect. Column",
                                 "Circular Column"};

            UnitConversion unitme = new UnitConversion();
            this.nwlyears.InitializeControlValues("# Years for Analysis", "yrs", Convert.ToDouble(desc.get_Analysis()));
            metric_selected = metricselected;

            //Load units
            if (metric_selected == true)
                unitLength = "mm";
            else
                unitLength = "in";

            //Assign the labels
            cwlMemberType.AssignValues(MemberType, "Concrete Member Type", desc.memberType);
            // Cover is stored in mm and shown in the current unit, rounded to one decimal.
            twlcover.AssignValues("Reinforcement Clear Cover", unitLength, Math.Round(unitme.ConvertToEnglish(metric_selected, "lengthmm", desc.get_cover()), 1));

            // The size shown is the first coordinate of desc's mesh, whatever the member type.
            twldepth.AssignValue(System.Math.Round(unitme.ConvertToEnglish(metric_selected, "lengthmm", desc.meshme.Dimensions.coord[0]), 1));
            twldepth.AssignUnitLabel(unitLength);

            // This runs before desc is copied into descript, so it works on descript's current
            // mesh and coordinate.
            Change_Member_Type(desc.memberType, descript.meshme.Dimensions.coord[0]);
            descript.assign_MemberDescript(desc);
            citySelector1.load_location(descript.get_Location());
        }

        /// <summary>
        /// Only the flag and unit text change; shown values and unit labels are not reconverted.
        /// </summary>
        public void change_units(bool metric)
        {
            metric_selected = metric;
            if (metric_selected == true)
                unitLength = "mm";
            else
                unitLength = "in";
        }

        /// <summary>
        /// Index 0 and 2 build a one-coordinate mesh with spacing 2; index 1 builds a
        /// two-coordinate mesh with spacing 5. Any other index changes nothing.
        /// </summary>
        public void Change_Member_Type(int newmembertype, double depth)
        {
            switch (newmembertype)
            {
                case 0: //Wall or Deck, show Depth
                    Point3D PointDescriptTEMP = new Point3D(depth);

                    descript.meshme.assign_num_dimensions(0);
                    descript.meshme.assigndepth(PointDescriptTEMP);
                    descript.meshme.assign_spacing(2);

                    // Case 2 makes no such call, so a circular column keeps whatever
                    // points-per-year setting was last assigned.
                    descript.assign_pointsPerYear(12, 30);
                    twldepth.Assign_Description_Label("Depth/Thickness");
                    break;

                case 1: //Square Column, show width 
                    Point3D PointDescriptTEMP2 = new Point3D(depth, depth);

                    descript.meshme.assign_num_dimensions(1);
                    descript.meshme.assigndepth(PointDescriptTEMP2);
                    descript.meshme.assign_spacing(5);

                    descript.assign_pointsPerYear(12, 10);
                    twldepth.Assign_Description_Label("Width");
                    break;

                case 2: //Circular Column, show Radius
                    Point3D PointDescriptTEMP3 = new Point3D(depth);
                    descript.meshme.assign_num_dimensions(0);
                    descript.meshme.assigndepth(PointDescriptTEMP3);
                    descript.meshme.assign_spacing(2);
                    twldepth.Assign_Description_Label("Radius");
                    break;

                default:
                    break;
            }
        }

        private void cwlMemberType_CBOChanged()
        {
            descript.assign_member_type(cwlMemberType.cboIndex);
            // The current first coordinate is passed back in, so the member size carries over to
            // the new type.
            Change_Member_Type(descript.memberType, descript.meshme.Dimensions.coord[0]);
            OnMBRValueChanged();
        }

        #region Fired after textbox/numericupdown changes value
        private void nwlyears_NUDChanged()
        {
            // Convert.ToInt16 throws OverflowException for values outside the Int16 range.
            descript.assign_Analysis(Convert.ToInt16(this.nwlyears.Value));
            OnMBRValueChanged();
        }

        private void twlcover_TXTChanged()
        {
            UnitConversion unitme = new UnitConversion();
            double metriccover = unitme.ConvertToMetric(metric_selected, "lengthmm", System.Convert.ToDouble(this.twlcover.Value));

            descript.assign_cover(metriccover);
            OnMBRValueChanged();
        }

        private void twldepth_TXTChanged()
        {
            UnitConversion unitme = new UnitConversion();
            double metricType = unitme.ConvertToMetric(metric_selected, "lengthmm", System.Convert.ToDouble(this.twldepth.Value));

            // A new depth only rebuilds the mesh through Change_Member_Type under the current
            // member type.
            Change_Member_Type(descript.memberType, metricType);
            OnMBRValueChanged();
        }
        #endregion

        #region Forward the event up the stream to the user, this is a custom delegate.
        //this declares the delegate that a user must hook to his own event handler
        public delegate void ChangedMBRValueHandler();
        [Category("Action")]
        [Description("Fires when the combobox selection is changed")]
        public event ChangedMBRValueHandler MBRChanged;

        protected virtual void OnMBRValueChanged()
        {
            // Skips the call when no handler is attached.
            if (MBRChanged != null)
                MBRChanged();
        }
        #endregion

        private void citySelector1_CSChanged()
        {
            // Stores a "State, City" label together with the selected city's path, both looked up
            // from the selector's current state and city indices.
            descript.assign_Location(citySelector1.states[citySelector1.stateindex].statename + ", " +
                                                     citySelector1.states[citySelector1.stateindex].CityList[citySelector1.cityplace].CityName, citySelector1.states[citySelector1.stateindex].CityList[citySelector1.cityplace].CityPath);
            OnMBRValueChanged();
        }
    }
}
