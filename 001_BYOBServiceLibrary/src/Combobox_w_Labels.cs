using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    /// <summary>
    /// A caption label beside a drop-down list. CBOChanged fires on every selection change,
    /// including those made by AssignValues, AssignValue and Assign_By_Match.
    /// </summary>
    public class Combobox_w_Labels : UserControl
    {
        public delegate void ChangedCBOValueHandler();
        public event ChangedCBOValueHandler CBOChanged;

        private readonly Label lbl = new Label { AutoSize = true, Location = new System.Drawing.Point(3, 6) };
        private readonly ComboBox cbo = new ComboBox();

        public Combobox_w_Labels()
        {
            cbo.SetBounds(146, 3, 156, 21);
            cbo.DropDownStyle = ComboBoxStyle.DropDownList;
            cbo.SelectedIndexChanged += (s, e) => { if (CBOChanged != null) CBOChanged(); };
            Controls.Add(lbl);
            Controls.Add(cbo);
            Size = new System.Drawing.Size(305, 31);
        }

        public int cboIndex { get { return cbo.SelectedIndex; } }

        /// <summary>The selected item's text, or null when nothing is selected.</summary>
        public string cboText { get { return (string)cbo.SelectedItem; } }

        public void AssignValues(string[] items, string label, int selectedIndex)
        {
            lbl.Text = label;
            cbo.Items.Clear();
            cbo.Items.AddRange(items);
            cbo.SelectedIndex = selectedIndex;
        }

        public void AssignValue(int index)
        {
            cbo.SelectedIndex = index;
        }

        /// <summary>Selects the item whose text equals text; with no such item the selection stays.</summary>
        public void Assign_By_Match(string text)
        {
            int index = cbo.Items.IndexOf(text);
            if (index >= 0) cbo.SelectedIndex = index;
        }
    }
}
