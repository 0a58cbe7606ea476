namespace BYOBServiceInputSets
{
    partial class Weather
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea4 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend2 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series2 = new System.Windows.Forms.DataVisualization.Charting.Series();
            this.chart1 = new System.Windows.Forms.DataVisualization.Charting.Chart();
            this.manually_Editable_Table1 = new BYOBServiceLibrary.Manually_Editable_Table();
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).BeginInit();
            this.SuspendLayout();
            // 
            // chart1
            // 
            chartArea4.Name = "ChartArea1";
            this.chart1.ChartAreas.Add(chartArea4);
            legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom;
            legend2.Name = "Legend1";
            this.chart1.Legends.Add(legend2);
            this.chart1.Location = new System.Drawing.Point(299, 3);
            this.chart1.Name = "chart1";
            series2.ChartArea = "ChartArea1";
            series2.Legend = "Legend1";
            series2.Name = "Series1";
            this.chart1.Series.Add(series2);
            this.chart1.Size = new System.Drawing.Size(571, 360);
            this.chart1.TabIndex = 1;
            this.chart1.Text = "chart1";
            // 
            // manually_Editable_Table1
            // 
            this.manually_Editable_Table1.Location = new System.Drawing.Point(3, 3);
            this.manually_Editable_Table1.Name = "manually_Editable_Table1";
            this.manually_Editable_Table1.Size = new System.Drawing.Size(301, 369);
            this.manually_Editable_Table1.TabIndex = 0;
            this.manually_Editable_Table1.DGChanged += new BYOBServiceLibrary.Manually_Editable_Table.ChangedDGValueHandler(this.manually_Editable_Table1_DGChanged_1);
            // 
            // Weather
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chart1);
            this.Controls.Add(this.manually_Editable_Table1);
            this.Name = "Weather";
            this.Size = new System.Drawing.Size(873, 371);
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private BYOBServiceLibrary.Manually_Editable_Table manually_Editable_Table1;
        private System.Windows.Forms.DataVisualization.Charting.Chart chart1;
    }
}
