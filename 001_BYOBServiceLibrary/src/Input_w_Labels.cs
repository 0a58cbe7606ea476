using System;
using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    /// <summary>
    /// A caption, a spinner that ignores the mouse wheel, and a unit label. NUDChanged fires when
    /// the user changes the value, not for InitializeControlValues or AssignValue: callers assign
    /// values before the lists their handlers index are loaded (Concrete.load_conc).
    /// </summary>
    public class Input_w_Labels : UserControl
    {
        public event ChangedNUDValueHandler NUDChanged;

        private readonly Label lbl = new Label { AutoSize = true, Location = new System.Drawing.Point(3, 5) };
        private readonly NumericUpDownNoMouseWheel nud = new NumericUpDownNoMouseWheel();
        private readonly Label lblunit = new Label { AutoSize = true, Location = new System.Drawing.Point(252, 5) };
        private bool assigning;

        public Input_w_Labels()
        {
            nud.SetBounds(146, 3, 100, 20);
            // Wide enough for every value the callers assign: years, 1000000 "never", percents, b.
            nud.Maximum = 1000000;
            nud.ValueChanged += (s, e) => { if (!assigning && NUDChanged != null) NUDChanged(); };
            Controls.AddRange(new Control[] { lbl, nud, lblunit });
            Size = new System.Drawing.Size(305, 30);
        }

        public decimal Value { get { return nud.Value; } }

        public void InitializeControlValues(string label, string unit, double value)
        {
            lbl.Text = label;
            lblunit.Text = unit;
            AssignValue(value);
        }

        public void AssignValue(double value)
        {
            assigning = true;
            nud.Value = Convert.ToDecimal(value);
            assigning = false;
        }

        public void assign_Decimal(double increment, int decimalPlaces)
        {
            nud.DecimalPlaces = decimalPlaces;
            nud.Increment = Convert.ToDecimal(increment);
        }
    }
}
