using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    /// <summary>
    /// A caption, a text box holding a number, and a unit label. TXTChanged fires only when the
    /// user edits the text to a valid number, never for assigned values.
    /// </summary>
    public class Textbox_with_Labels : UserControl
    {
        public delegate void ChangedTXTValueHandler();
        public event ChangedTXTValueHandler TXTChanged;

        private readonly Label lbl = new Label { AutoSize = true, Location = new System.Drawing.Point(3, 5) };
        private readonly TextBox txt = new TextBox();
        private readonly Label lblunit = new Label { AutoSize = true, Location = new System.Drawing.Point(252, 5) };
        private double value;
        private bool assigning;

        public Textbox_with_Labels()
        {
            txt.SetBounds(146, 3, 100, 20);
            txt.TextChanged += txt_TextChanged;
            Controls.AddRange(new Control[] { lbl, txt, lblunit });
            Size = new System.Drawing.Size(305, 30);
        }

        /// <summary>The last valid number; text that does not parse leaves it unchanged.</summary>
        public double Value { get { return value; } }

        public void AssignValues(string label, string unit, double value)
        {
            lbl.Text = label;
            lblunit.Text = unit;
            AssignValue(value);
        }

        public void AssignValue(double value)
        {
            this.value = value;
            assigning = true;
            // "R" keeps small magnitudes such as 1E-12 exact.
            txt.Text = value.ToString("R");
            assigning = false;
        }

        public void AssignUnitLabel(string unit)
        {
            lblunit.Text = unit;
        }

        public void Assign_Description_Label(string label)
        {
            lbl.Text = label;
        }

        private void txt_TextChanged(object sender, System.EventArgs e)
        {
            double parsed;
            if (assigning || !double.TryParse(txt.Text, out parsed)) return;
            value = parsed;
            if (TXTChanged != null) TXTChanged();
        }
    }
}
