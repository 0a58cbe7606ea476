namespace BYOBServiceInputSets
{
    partial class CircularColumnAnimation
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea1 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend1 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            this.chtCLconc = new System.Windows.Forms.DataVisualization.Charting.Chart();
            ((System.ComponentModel.ISupportInitialize)(this.chtCLconc)).BeginInit();
            this.SuspendLayout();
            // 
            // chtCLconc
            // 
            chartArea1.Name = "ChartArea1";
            this.chtCLconc.ChartAreas.Add(chartArea1);
            legend1.Name = "Legend1";
            this.chtCLconc.Legends.Add(legend1);
            this.chtCLconc.Location = new System.Drawing.Point(558, 0);
            this.chtCLconc.Name = "chtCLconc";
            series1.ChartArea = "ChartArea1";
            series1.Legend = "Legend1";
            series1.Name = "Series1";
            this.chtCLconc.Series.Add(series1);
            this.chtCLconc.Size = new System.Drawing.Size(477, 340);
            this.chtCLconc.TabIndex = 2;
            this.chtCLconc.Text = "chart1";
            // 
            // CircularColumnAnimation
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chtCLconc);
            this.Name = "CircularColumnAnimation";
            this.Size = new System.Drawing.Size(1179, 414);
            ((System.ComponentModel.ISupportInitialize)(this.chtCLconc)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.DataVisualization.Charting.Chart chtCLconc;
    }
}
