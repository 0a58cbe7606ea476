/*
 * Lets the user pick a unit system, metric or English, and a chloride unit from two labelled
 * drop-downs. The choice is kept in current_unittypes, and UnitChanged is raised after each
 * change. A change of unit system sets the metric flag, relabels the chloride list through
 * load_Units, then notifies. A change of chloride unit only sets the Cl flag and notifies.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using BYOBServiceLibrary;

namespace BYOBServiceInputSets
{
    public class SelectUnits : UserControl
    {
        /// <summary>
        /// Raised only after current_unittypes has been updated, so handlers can read the new
        /// flags.
        /// </summary>
        [Category("Action")]
        [Description("Fires when the TextBox control text is changed")]
        public event ChangedUnitValueHandler UnitChanged;
        public delegate void ChangedUnitValueHandler();

        private System.ComponentModel.IContainer components;
        private Combobox_w_Labels cwlMetric;
        private Combobox_w_Labels cwlClpercent;
            
        /// <summary>
        /// Shared record of the selection; index 0 in each list means metric or percent.
        /// </summary>
        public Units current_unittypes= new Units();

        public SelectUnits()
        {
            InitializeComponent();
            String[] items = new String[]{"Metric","English"};
            // Defaults to metric and percent before the lists are filled, so load_Units selects
            // index 0 in both.
            current_unittypes.assign_metric(true);
            current_unittypes.assign_Cl(true);
            cwlMetric.AssignValues(items, "Select Unit Type", 0);
            current_unittypes.assign_metric(true);
            load_Units(current_unittypes);
        }

        /// <summary>Reloads values in the combobox labels.</summary>
        public void load_Units(Units unittypes)
        {
            // The second chloride label follows the unit system, kg/m³ for metric and lb/yd³ for
            // English; the selected index comes from the Cl flag, 0 for percent.
            String[] clItems = new String[]{"% weight conc.","kg/m³"};
            int clindex = 0;
            if (current_unittypes.get_Cl() == false)
            {
                clindex = 1;
            }
            else
            {
                clindex = 0;
            }
            if (current_unittypes.get_metric() == true)
            {
                clItems[1] = "kg/m³";
                // The unit-system list is reassigned only when its index differs from the flag.
                if (cwlMetric.cboIndex != 0)
                {
                    cwlMetric.AssignValue(0);
                }
            }
            else
            {
                clItems[1] = "lb/yd³";
                if (cwlMetric.cboIndex != 1)
                {
                    cwlMetric.AssignValue(1);
                }
            }
            this.cwlClpercent.AssignValues(clItems, "Cl units", clindex);

        }

        //Annouce a Unit Value change
        protected virtual void OnUnitValueChanged()
        {
            if (UnitChanged != null) // If anyone subscribed
                UnitChanged();   //Tell them the value has been changed
        }

        /// <summary>Reload units labels when changed in any combobox.
        /// </summary>
        private void cwlMetric_CBOChanged()
        {
            if (cwlMetric.cboIndex == 0)
            {
                current_unittypes.assign_metric(true);
            }
            else
            {
                current_unittypes.assign_metric(false);
            }
            load_Units(current_unittypes);
            OnUnitValueChanged();
        }
        /// <summary>Reload units labels when changed in any combobox.
        /// </summary>
        private void cwlClpercent_CBOChanged()
        {
            // A chloride-unit change needs no relabel, since the labels depend only on the unit
            // system.
            if (cwlClpercent.cboIndex == 0)
            {
                current_unittypes.assign_Cl(true);
            }
            else
            {
                current_unittypes.assign_Cl(false);
            }
            OnUnitValueChanged();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.cwlClpercent = new Combobox_w_Labels();
            this.cwlMetric = new Combobox_w_Labels();
            this.SuspendLayout();
            // 
            // cwlClpercent
            // 
            this.cwlClpercent.Location = new System.Drawing.Point(3, 40);
            this.cwlClpercent.Name = "cwlClpercent";
            this.cwlClpercent.Size = new System.Drawing.Size(305, 31);
            this.cwlClpercent.TabIndex = 1;
            this.cwlClpercent.CBOChanged += new Combobox_w_Labels.ChangedCBOValueHandler(this.cwlClpercent_CBOChanged);
            // 
            // cwlMetric
            // 
            this.cwlMetric.Location = new System.Drawing.Point(3, 3);
            this.cwlMetric.Name = "cwlMetric";
            this.cwlMetric.Size = new System.Drawing.Size(305, 31);
            this.cwlMetric.TabIndex = 0;
            this.cwlMetric.CBOChanged += new Combobox_w_Labels.ChangedCBOValueHandler(this.cwlMetric_CBOChanged);
            // 
            // SelectUnits
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cwlClpercent);
            this.Controls.Add(this.cwlMetric);
            this.Name = "SelectUnits";
            this.Size = new System.Drawing.Size(313, 83);
            this.ResumeLayout(false);
        }

    }

}
