using System;
using System.ComponentModel;
using System.Windows.Forms;
namespace BYOBServiceInputSets
{
    public partial class ProjectDescript : UserControl
    {
        public ProjectDescription description = new ProjectDescription();
        public ProjectDescript()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Setting each TextBox raises TextChanged only when its text actually changes. Setting the
        /// calendar date raises DateChanged. Loading can therefore fire PDChanged up to three times
        /// and MCChanged once.
        /// </summary>
        public void load_Project_Description(ProjectDescription descript1)
        {
            description.assign_ProjectDescript(descript1);

            txtAnalysisName.Text = descript1.analysisName;
            txtDescription.Text = descript1.analysisDescription;
            txtEngineer.Text = descript1.Engineer;
            monthCalendar1.SelectionStart = descript1.Dateselected;

        }
        /// <summary>
        /// Every keystroke copies the whole text into description before subscribers are told.
        /// </summary>
        private void txtAnalysisName_TextChanged(object sender, EventArgs e)
        {
            description.assign_Name(txtAnalysisName.Text);
            OnPDValueChanged();
        }

        private void txtDescription_TextChanged(object sender, EventArgs e)
        {

            description.assign_description(txtDescription.Text);
            OnPDValueChanged();
        }

        private void txtEngineer_TextChanged(object sender, EventArgs e)
        {
            description.assign_Engineer(txtEngineer.Text);
            OnPDValueChanged();
        }

        
        public delegate void ChangedPDValueHandler();
        [Category("Action")]
        [Description("Fires when the TextBox control text is changed")]

        // Define the event using custom delegate.
        public event ChangedPDValueHandler PDChanged;

        // This method will fire the ChangedValue event when the TextBox
        // control text value is changed.
        protected virtual void OnPDValueChanged()
        {
            // Check if there are any subscribers.
            if (PDChanged != null)
            {
                PDChanged();
            }
        }

        public delegate void ChangedMCValueHandler();
        [Category("Action")]
        [Description("Fires when the calendar control text is changed")]

        // Define the event using custom delegate.
        public event ChangedPDValueHandler MCChanged;

        // This method will fire the MCChanged event when the calendar
        // date is changed.
        protected virtual void OnMCValueChanged()
        {
            // Check if there are any subscribers.
            if (MCChanged != null)
            {
                MCChanged();
            }
        }

        /// <summary>
        /// Only SelectionStart is stored; the end of a selected range is ignored.
        /// </summary>
        private void monthCalendar1_DateChanged(object sender, DateRangeEventArgs e)
        {
            description.assign_Date(monthCalendar1.SelectionStart);
            OnMCValueChanged();
        }

        /// <summary>
        /// Changes only the caption. The box still writes to the analysis name through assign_Name.
        /// </summary>
        public void change_Name_Label(String Name_Label) { lblname.Text = Name_Label; }
    }
}
