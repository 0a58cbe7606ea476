/*
 * Shows a [2][n] day/value table in a grid, converting the stored metric values for display and
 * converting user edits back to metric before storing them in data_for_table. load_data must run
 * before any edit or check-box toggle, since both handlers index data_for_table and
 * original_table_data. The loading flag makes the handlers skip changes the code makes itself, so
 * DGChanged is raised only for a valid user edit or a toggle of the check box.
 */
using System.Linq;
using System.Windows.Forms;

namespace BYOBServiceLibrary
{
    /// <summary>
    /// A two-column table (day, value) with a check box that allows editing the values. The
    /// arrays are [2][n] and always metric; the table shows them in the selected unit system.
    /// After an edit, data_for_table is updated and DGChanged fires.
    /// </summary>
    public class Manually_Editable_Table : UserControl
    {
        public delegate void ChangedDGValueHandler();
        public event ChangedDGValueHandler DGChanged;

        public double[][] original_table_data;
        public double[][] data_for_table;
        public bool manuallyselected;

        private readonly CheckBox chk = new CheckBox();
        private readonly DataGridView dgv = new DataGridView();
        private readonly UnitConversion convert = new UnitConversion();
        private bool metric;
        private string measurement = "";
        private bool loading;

        public Manually_Editable_Table()
        {
            chk.SetBounds(3, 3, 295, 20);
            dgv.SetBounds(3, 26, 295, 340);
            dgv.AllowUserToAddRows = false;
            dgv.AllowUserToDeleteRows = false;
            dgv.RowHeadersVisible = false;
            dgv.ColumnCount = 2;
            dgv.Columns[0].ReadOnly = true;
            dgv.CellValueChanged += dgv_CellValueChanged;
            chk.CheckedChanged += chk_CheckedChanged;
            Controls.Add(chk);
            Controls.Add(dgv);
            Size = new System.Drawing.Size(301, 369);
        }

        public void load_data(string name, double[][] original, double[][] updated, string[] columnHeaders, bool metricSelected, string measurementType, bool manuallyChanged)
        {
            loading = true;
            original_table_data = original;
            // Each row is cloned, so edits change data_for_table but never the caller's updated
            // array; updated must hold two rows, days in row 0 and values in row 1.
            data_for_table = updated.Select(r => (double[])r.Clone()).ToArray();
            metric = metricSelected;
            measurement = measurementType;
            manuallyselected = manuallyChanged;
            chk.Text = "Edit " + name + " Manually";
            // Set while loading is true, so chk_CheckedChanged returns at once and neither resets
            // the data nor raises DGChanged.
            chk.Checked = manuallyChanged;
            dgv.Columns[0].HeaderText = columnHeaders[0];
            dgv.Columns[1].HeaderText = columnHeaders[1];
            fill_table();
            loading = false;
        }

        private void fill_table()
        {
            // The value column can be edited only in manual mode; the day column stays read-only
            // from the constructor.
            dgv.Columns[1].ReadOnly = !manuallyselected;
            dgv.Rows.Clear();
            for (int i = 0; i < data_for_table[0].Length; i++)
            {
                dgv.Rows.Add(data_for_table[0][i], convert.ConvertToEnglish(metric, measurement, data_for_table[1][i]));
            }
        }

        private void dgv_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            double value;
            // Skips changes made while loading, header cells (row -1) and the day column.
            if (loading || e.RowIndex < 0 || e.ColumnIndex != 1) return;
            if (double.TryParse(System.Convert.ToString(dgv[1, e.RowIndex].Value), out value))
            {
                // The grid shows the chosen unit system, so the typed value is converted back and
                // the stored array stays metric.
                data_for_table[1][e.RowIndex] = convert.ConvertToMetric(metric, measurement, value);
                if (DGChanged != null) DGChanged();
            }
            else
            {
                // Text that is not a number is put back to the stored value.
                loading = true;
                dgv[1, e.RowIndex].Value = convert.ConvertToEnglish(metric, measurement, data_for_table[1][e.RowIndex]);
                loading = false;
            }
        }

        private void chk_CheckedChanged(object sender, System.EventArgs e)
        {
            if (loading) return;
            manuallyselected = chk.Checked;
            // Leaving manual mode returns to the values read from the weather file.
            if (!manuallyselected) data_for_table = original_table_data.Select(r => (double[])r.Clone()).ToArray();
            // Any CellValueChanged raised during the refill is ignored.
            loading = true;
            fill_table();
            loading = false;
            if (DGChanged != null) DGChanged();
        }
    }
}
