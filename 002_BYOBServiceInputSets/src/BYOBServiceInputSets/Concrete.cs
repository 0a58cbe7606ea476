/*
 * A WinForms user control for editing a concrete mix, its reinforcing steel and a corrosion
 * inhibitor. It raises ConcChanged after edits so the host can react. The host calls
 * load_SCMdefaults to set the SCM count and per-SCM caps, then load_conc to copy in the current
 * values and fill the fields. Each handler updates concmix, Steel or Inhibitor. Most handlers then
 * recompute m, D28 and the chloride threshold in assign_Material_Parameters and write them back
 * with show_Material_Parameters. Values are kept in metric and percent form and converted for
 * display using metricselected and percentselected.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using BYOBServiceLibrary;
using BYOBServiceInputsSets;


namespace BYOBServiceInputSets
{
    public partial class Concrete : UserControl
    {
        public delegate void ChangedConcValueHandler();

        /// <summary>
        /// concmix is the working copy the controls edit. default_concmix holds what
        /// load_SCMdefaults supplied: its Cmlist count fixes how many SCM inputs exist, and its
        /// percents act as the per-SCM caps.
        /// </summary>
        public ConcreteMix concmix = new ConcreteMix();
        private ConcreteMix default_concmix = new ConcreteMix();
        public double defaultClth = 0;

        private string Clunittype = "";

        public Reinforcement Steel = new Reinforcement();
        /// <summary>
        /// Indexed by cwlSteelType.cboIndex, so its order must match the combo entries built in
        /// load_defaultSteel_Types.
        /// </summary>
        public List<Reinforcement> default_steel = new List<Reinforcement>();


        /// <summary>
        /// Entry i pairs with concmix.Cmlist.CMList[i] and default_concmix.Cmlist.CMList[i].
        /// </summary>
        private List<Input_w_Labels> SCMInputs = new List<Input_w_Labels>();

        public CorrosionInhibitor Inhibitor = new CorrosionInhibitor();
        /// <summary>
        /// Indexed by cwlCorrosionInhibitors.cboIndex, in the order the combo entries were built.
        /// </summary>
        public List<CorrosionInhibitor> default_Inhibit = new List<CorrosionInhibitor>();

        public bool metricselected = false;
        public bool percentselected = false;

        public Concrete()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Order matters here. Steel must be assigned before load_defaultSteel_Types, which selects
        /// the combo entry matching Steel's type. default_steel must be filled before
        /// assign_default_parameters indexes it. Setting a checkbox fires its CheckedChanged
        /// handler only when the value actually changes, and that handler copies the flag back into
        /// concmix.
        /// </summary>
        public void load_conc(ConcreteMix conc, Reinforcement steel, List<Reinforcement> def_steel, CorrosionInhibitor corrode, List<CorrosionInhibitor> list_inhibit, bool metric_selected, bool percent_selected, string unittype, string clunittype)
        {
            metricselected = metric_selected;
            percentselected = percent_selected;
            concmix.assign_ConcreteMix_mix(conc);
            chkMaterialParameters.Checked = conc.manualParameters;
            chkmanualSCMoverride.Checked = conc.overrideSCMlimits;
            nwlWtoCM.assign_Decimal(.01, 2);
            nwlWtoCM.InitializeControlValues("Water-to-cementitious ratio", "", concmix.W_to_cm.getpercent());

            Clunittype = clunittype;

            // Steel keeps its own instance; only the caller's field values are copied in.
            Steel.assign_Reinforcement(steel.ChlorideThreshold, steel.PropagationPeriod, steel.Type);
            default_steel.Clear();
            default_steel.AddRange(def_steel);
            load_defaultSteel_Types(def_steel);
            chkMaterialParameters.Checked = conc.manualParameters;
            chkmanualSCMoverride.Checked = conc.overrideSCMlimits;
            load_defaultInhibitor_Types(list_inhibit);
            Inhibitor.assignCorrosionInhibitor(corrode);
            cwlCorrosionInhibitors.Assign_By_Match(corrode.CorrosionInhibitorName);

            assign_default_parameters();

            UnitConversion conversion = new UnitConversion();

            twlm.AssignValues("m", "", concmix.get_m());
            // D28 is stored in metric, converted for display, and rounded to 13 decimals.
            twlD28.AssignValues("D28", unittype, Math.Round(conversion.ConvertToEnglish(metricselected, "diffusion", concmix.get_D28()), 13));
            twlClth.AssignValues("Chloride Threshold", clunittype, conversion.convertFromPercentCl(metricselected, percentselected, Steel.getChlorideThreshold()));
            addSCMStoUserControl();

        }

        /// <summary>
        /// The first call creates one input per default SCM. Later calls only refresh the values,
        /// so the count is fixed by the first call. For example, with 3 default SCMs, three inputs
        /// are added to the flow panel once and reused on every later load_conc.
        /// </summary>
        public void addSCMStoUserControl()
        {
            if (SCMInputs.Count > 0)
            {
                scminput_update_values();
            }
            else
            {
                for (int i = 0; i < default_concmix.Cmlist.getCount(); i++)
                {
                    Input_w_Labels cwl = new Input_w_Labels();
                    // The loop bound comes from default_concmix while the label and value come
                    // from concmix, so concmix needs at least as many SCMs.
                    cwl.InitializeControlValues(concmix.Cmlist.CMList[i].scm.getSCMType(), "%", concmix.Cmlist.CMList[i].getpercent());
                    SCMInputs.Add(cwl);
                    SCMEntries.Controls.Add(cwl);
                    // The handler is subscribed only here, so each input has exactly one
                    // subscription.
                    SCMInputs[i].NUDChanged += new ChangedNUDValueHandler(scminput_NUDChanged);

                }
            }
        }

        public void scminput_update_values()
        {
            for (int i = 0; i < default_concmix.Cmlist.getCount(); i++)
            {
                SCMInputs[i].AssignValue(concmix.Cmlist.CMList[i].getpercent());
            }
        }

        /// <summary>
        /// Validates all SCM inputs together whenever any one changes. Without the override, each
        /// value must not exceed its default cap and the total must stay at or below 70; with the
        /// override, only the total is checked, against 90. Example: caps 25 and 50, entries 20 and
        /// 55, no override, gives a rejection and both inputs revert to the last accepted concmix
        /// values. Entries 40 and 35 with the override on sum to 75 and are accepted.
        /// </summary>
        public void scminput_NUDChanged()
        {

            decimal sumofscm;
            sumofscm = 0;
            bool exceededscms = false;

            for (int i = 0; i < SCMInputs.Count; i++)
            {
                sumofscm += SCMInputs[i].Value;
                if (concmix.overrideSCMlimits == false)
                {
                    if (Convert.ToDouble(SCMInputs[i].Value) > default_concmix.Cmlist.CMList[i].getpercent() && concmix.overrideSCMlimits == false)
                    {
                        // Shown once per offending input, so two violations produce two message
                        // boxes.
                        MessageBox.Show("An SCM value exceeds the limit.");
                        exceededscms = true;
                    }
                }
            }

            if(concmix.overrideSCMlimits)
            {
                if(sumofscm > 90)
                {
                    exceededscms = true;
                    MessageBox.Show("The total SCM level exceeds 90%.");
                }
            }
            else
            {
                if (sumofscm > 70)
                {
                    exceededscms = true;
                    MessageBox.Show("The total SCM level exceeds 70%.");
                }
            }

            if (exceededscms)
            {
                for (int i = 0; i < SCMInputs.Count; i++)
                {
                    SCMInputs[i].AssignValue(concmix.Cmlist.CMList[i].getpercent());
                }

            }
            else
            {
                for (int i = 0; i < SCMInputs.Count; i++)
                {
                    concmix.Cmlist.CMList[i].assignPercent(Convert.ToDouble(SCMInputs[i].Value));
                }
            }

            // Runs whether the change was accepted or reverted.
            assign_Material_Parameters();

            show_Material_Parameters();

            OnConcValueChanged();
        }

        private void adddefaultinhibitor(List<CorrosionInhibitor> inhibit)
        {
            CorrosionInhibitor default_inhibit = new CorrosionInhibitor();
        }

        /// <summary>
        /// Builds the combo labels from the steel types. The selected index is the last entry whose
        /// type equals Steel's type, or 0 if none matches. Example: types A, B, A with Steel of
        /// type A gives start 2.
        /// </summary>
        public void load_defaultSteel_Types(List<Reinforcement> reinf)
        {
            if (default_steel.Count != 0)
            {
                default_steel.Clear();
            }

            int size = reinf.Count;
            string[] steel1 = new string[size];

            int start = 0;
            for (int i = 0; i < size; i++)
            {
                steel1[i] = reinf[i].getType();
                if (Steel.getType() == reinf[i].getType())
                {
                    start = i;
                    
                }
            }
            default_steel.AddRange(reinf);
            cwlSteelType.AssignValues(steel1, "Steel Type", start);
        }


        /// <summary>
        /// Rebuilds default_Inhibit and the combo labels in list order. The preselected index
        /// defaults to 0.
        /// </summary>
        public void load_defaultInhibitor_Types(List<CorrosionInhibitor> inhib)
        {


            if (default_Inhibit.Count != 0)
            {
                default_Inhibit.Clear();
            }
            int size = inhib.Count;
            string[] steel1 = new string[size];

            int start = 0;
            for (int i = 0; i < size; i++)
            {
                steel1[i] = inhib[i].getType();
                default_Inhibit.Add(inhib[i]);
                if (Steel.getType() == inhib[i].getType())
                {
                    start = i;
                }
            }

            cwlCorrosionInhibitors.AssignValues(steel1, "Corrosion Inhibitor", start);
        }

        /// <summary>
        /// Matches on this control's Steel field type. Returns the last matching index in stlist,
        /// or 0 if none matches.
        /// </summary>
        public int getSteelIndex(Reinforcement st, List<Reinforcement> stlist)
        {
            int start = 0;
            int sizesteel = stlist.Count;
            for (int i = 0; i < sizesteel; i++)
            {
                if (Steel.getType() == stlist[i].getType())
                {
                    start = i;
                }
            }
            return start;
        }


        public void load_inhibitors(List<CorrosionInhibitor> inhibit)
        {

        }

        /// <summary>
        /// Must run before load_conc so addSCMStoUserControl knows the SCM count and caps.
        /// </summary>
        public void load_SCMdefaults(ConcreteMix default_conc)
        {
            default_concmix.assign_ConcreteMix_mix(default_conc);
        }

        /// <summary>
        /// Only when neither override box is checked: computes m and D28 on default_concmix and
        /// takes defaultClth from the steel entry matching Steel's type.
        /// </summary>
        public void assign_default_parameters()
        {
            if (chkmanualSCMoverride.Checked == false)
            {
                CalcNodalValues calcobj = new CalcNodalValues();
                if (chkMaterialParameters.Checked == false)
                {
                    default_concmix.calc_m();
                    default_concmix.calc_D28();

                    int temp = getSteelIndex(Steel, default_steel);
                    defaultClth = default_steel[temp].getChlorideThreshold();
                }
            }
        }

        [Category("Action")]
        [Description("Fires when the DataGridView control value is changed")]

        public event ChangedConcValueHandler ConcChanged;

        /// <summary>
        /// The null check lets the control run with no subscribers.
        /// </summary>
        protected virtual void OnConcValueChanged()
        {
            if (ConcChanged != null) ConcChanged();
        }


        /// <summary>
        /// Checking the box only enables the three fields, which keep their current values.
        /// Unchecking recomputes the values from the mix, steel and inhibitor, which discards
        /// anything typed manually.
        /// </summary>
        private void chkMaterialParameters_CheckedChanged(object sender, EventArgs e)
        {
            concmix.assign_manualParameters(chkMaterialParameters.Checked);
            if (chkMaterialParameters.Checked == true)
            {
                twlD28.Enabled = true;
                twlm.Enabled = true;
                twlClth.Enabled = true;
            }
            else
            {
                twlD28.Enabled = false;
                twlm.Enabled = false;
                twlClth.Enabled = false;
                assign_Material_Parameters();
            }
            OnConcValueChanged();
        }

        /// <summary>
        /// The field holds D28 in display units, so it is converted to metric before storing.
        /// </summary>
        private void twlD28_TXTChanged()
        {
            UnitConversion conv = new UnitConversion();
            concmix.assign_dref(conv.ConvertToMetric(metricselected, "diffusion", twlD28.Value));

            OnConcValueChanged();
        }

        private void twlm_TXTChanged()
        {
            concmix.assign_m(twlm.Value);
            OnConcValueChanged();
        }

        private void twlClth_TXTChanged()
        {
            // The field shows the value in the selected units, so it is converted back to percent
            // before storing, as Chloride_Loading does for Csmax.
            Steel.assignChlorideThreshold(new UnitConversion().convertToPercentCl(metricselected, percentselected, twlClth.Value));
            OnConcValueChanged();
        }

        /// <summary>
        /// Turning the override off rechecks the current SCMs against the per-SCM caps and the 70
        /// total. On any failure, every SCM is set to zero, because the last accepted values are
        /// the ones over the limits. Turning it on needs no check, since the override only loosens
        /// the limits.
        /// </summary>
        private void chkmanualSCMoverride_CheckedChanged(object sender, EventArgs e)
        {
            concmix.assign_overrideSCMlimits(chkmanualSCMoverride.Checked);
            if (chkmanualSCMoverride.Checked == false)
            {

                decimal sumofscm;
                sumofscm = 0;
                bool exceededscms = false;

                for (int i = 0; i < SCMInputs.Count; i++)
                {
                    sumofscm += SCMInputs[i].Value;
                    if (concmix.overrideSCMlimits == false)
                    {
                        if (Convert.ToDouble(SCMInputs[i].Value) > default_concmix.Cmlist.CMList[i].getpercent() && concmix.overrideSCMlimits == false)
                        {
                            MessageBox.Show("An SCM value exceeds the limit.");
                            exceededscms = true;
                        }
                    }
                }
                if (sumofscm > 70)
                {
                    exceededscms = true;
                    MessageBox.Show("The total SCM level exceeds 70%.");
                }

                if (exceededscms)
                {
                    for (int i = 0; i < SCMInputs.Count; i++)
                    {
                        SCMInputs[i].AssignValue(0);
                        concmix.Cmlist.CMList[i].assignPercent(0);
                    }
                }
            }

            OnConcValueChanged();
        }


        /// <summary>
        /// Recomputes D28 and m on concmix. It then derives the steel values from the selected
        /// default steel scaled by the inhibitor's multipliers. Example: a default threshold of
        /// 0.05 with ClThreshMultiplier 2 stores 0.1.
        /// </summary>
        private void assign_Material_Parameters()
        {
            CalcNodalValues calcobj = new CalcNodalValues();
            concmix.calc_D28();
            concmix.calc_m();


            double holdvar = 0;
            Steel.assignPropagationPeriod(default_steel[cwlSteelType.cboIndex].getPropagationPeriod() * Inhibitor.propogationMultiplier);
            Steel.assignType(default_steel[cwlSteelType.cboIndex].getType());

            holdvar = default_steel[cwlSteelType.cboIndex].getChlorideThreshold() * Inhibitor.ClThreshMultiplier;

            Steel.assignChlorideThreshold(holdvar);


            show_Material_Parameters();
        }

        /// <summary>
        /// Writes the stored values back into the fields, converting D28 and the chloride threshold
        /// to display units.
        /// </summary>
        private void show_Material_Parameters()
        {

            UnitConversion conversion = new UnitConversion();
            
            twlm.AssignValue(concmix.get_m());
            twlD28.AssignValue(Math.Round(conversion.ConvertToEnglish(metricselected, "diffusion", concmix.get_D28()), 13));
            twlClth.AssignValue(conversion.convertFromPercentCl(metricselected, percentselected, Steel.getChlorideThreshold()));
        }

        /// <summary>
        /// In manual mode this keeps the typed parameters but still raises ConcChanged. Otherwise
        /// it recomputes everything from the newly selected steel.
        /// </summary>
        private void cwlSteelType_CBOChanged()
        {
            if (chkMaterialParameters.Checked == false)
            {
                Steel.assignPropagationPeriod(default_steel[cwlSteelType.cboIndex].getPropagationPeriod() * Inhibitor.propogationMultiplier);
                assign_Material_Parameters();
                show_Material_Parameters();

            }
            OnConcValueChanged();
        }

        /// <summary>
        /// In manual mode the selection is not copied into Inhibitor, and no event is raised.
        /// </summary>
        private void cwlCorrosionInhibitors_CBOChanged()
        {
            if (chkMaterialParameters.Checked == false)
            {
                Inhibitor.assignCorrosionInhibitor(default_Inhibit[cwlCorrosionInhibitors.cboIndex]);

                assign_Material_Parameters();
                show_Material_Parameters();
                OnConcValueChanged();
            }
        }

        /// <summary>
        /// Always recomputes the material parameters, even in manual mode, so a new ratio replaces
        /// manually entered m, D28 and threshold.
        /// </summary>
        private void nwlWtoCM_NUDChanged()
        {
            concmix.W_to_cm.assignPercent(Convert.ToDouble(nwlWtoCM.Value));
            assign_Material_Parameters();
            show_Material_Parameters();
            OnConcValueChanged();
        }
    }
}
