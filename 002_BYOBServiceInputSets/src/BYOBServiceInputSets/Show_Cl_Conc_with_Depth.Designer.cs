namespace BYOBServiceInputSets
{
    partial class Show_Cl_Conc_with_Depth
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
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea2 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend legend1 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            this.lblageselected = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.trackBar1 = new System.Windows.Forms.TrackBar();
            this.lbltotaltime = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.chtdepth = new System.Windows.Forms.DataVisualization.Charting.Chart();
            this.button1 = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.chtdepth)).BeginInit();
            this.SuspendLayout();
            // 
            // lblageselected
            // 
            this.lblageselected.AutoSize = true;
            this.lblageselected.Location = new System.Drawing.Point(150, 370);
            this.lblageselected.Name = "lblageselected";
            this.lblageselected.Size = new System.Drawing.Size(13, 13);
            this.lblageselected.TabIndex = 10;
            this.lblageselected.Text = "0";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(37, 370);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(107, 13);
            this.label3.TabIndex = 9;
            this.label3.Text = "Age Selected (Years)";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(218, 354);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(108, 13);
            this.label1.TabIndex = 8;
            this.label1.Text = "Concrete Age (Years)";
            // 
            // trackBar1
            // 
            this.trackBar1.Location = new System.Drawing.Point(203, 370);
            this.trackBar1.Maximum = 100;
            this.trackBar1.Name = "trackBar1";
            this.trackBar1.Size = new System.Drawing.Size(299, 45);
            this.trackBar1.TabIndex = 7;
            this.trackBar1.TickFrequency = 5;
            this.trackBar1.Scroll += new System.EventHandler(this.trackBar1_Scroll);
            // 
            // lbltotaltime
            // 
            this.lbltotaltime.AutoSize = true;
            this.lbltotaltime.Location = new System.Drawing.Point(480, 402);
            this.lbltotaltime.Name = "lbltotaltime";
            this.lbltotaltime.Size = new System.Drawing.Size(13, 13);
            this.lbltotaltime.TabIndex = 12;
            this.lbltotaltime.Text = "0";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(209, 402);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(13, 13);
            this.label2.TabIndex = 11;
            this.label2.Text = "0";
            // 
            // chtdepth
            // 
            chartArea2.Name = "ChartArea1";
            this.chtdepth.ChartAreas.Add(chartArea2);
            legend1.Name = "Legend1";
            this.chtdepth.Legends.Add(legend1);
            this.chtdepth.Location = new System.Drawing.Point(3, 3);
            this.chtdepth.Name = "chtdepth";
            series1.ChartArea = "ChartArea1";
            series1.Legend = "Legend1";
            series1.Name = "Series1";
            this.chtdepth.Series.Add(series1);
            this.chtdepth.Size = new System.Drawing.Size(665, 344);
            this.chtdepth.TabIndex = 13;
            this.chtdepth.Text = "chart1";
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(532, 370);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(136, 37);
            this.button1.TabIndex = 14;
            this.button1.Text = "Export Cl. Conc. w/ Depth";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // Show_Cl_Conc_with_Depth
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.button1);
            this.Controls.Add(this.chtdepth);
            this.Controls.Add(this.lbltotaltime);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.lblageselected);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.trackBar1);
            this.Name = "Show_Cl_Conc_with_Depth";
            this.Size = new System.Drawing.Size(671, 414);
            ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.chtdepth)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblageselected;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TrackBar trackBar1;
        private System.Windows.Forms.Label lbltotaltime;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DataVisualization.Charting.Chart chtdepth;
        private System.Windows.Forms.Button button1;
    }
}
