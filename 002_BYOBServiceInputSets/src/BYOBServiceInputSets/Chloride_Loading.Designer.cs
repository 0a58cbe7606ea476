namespace BYOBServiceInputSets
{
    partial class Chloride_Loading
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

        private void InitializeComponent()
        {
            System.Windows.Forms.DataVisualization.Charting.ChartArea chartArea1 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Series series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            System.Windows.Forms.DataVisualization.Charting.Title title1 = new System.Windows.Forms.DataVisualization.Charting.Title();
            this.chart1 = new System.Windows.Forms.DataVisualization.Charting.Chart();
            this.ProtectiveMethods = new System.Windows.Forms.GroupBox();
            this.chkmanualbarrier = new System.Windows.Forms.CheckBox();
            this.iwlWarranty = new BYOBServiceLibrary.Input_w_Labels();
            this.iwlReapplication = new BYOBServiceLibrary.Input_w_Labels();
            this.iwlDegredation = new BYOBServiceLibrary.Input_w_Labels();
            this.cwlBarrier = new BYOBServiceLibrary.Combobox_w_Labels();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.cwlChlorideLoadingTypes = new BYOBServiceLibrary.Combobox_w_Labels();
            this.chkmanualcoefficients = new System.Windows.Forms.CheckBox();
            this.twlcsmax = new BYOBServiceLibrary.Textbox_with_Labels();
            this.nwlb = new BYOBServiceLibrary.Input_w_Labels();
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).BeginInit();
            this.ProtectiveMethods.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // chart1
            // 
            chartArea1.AxisX.Minimum = 0D;
            chartArea1.AxisY.Minimum = 0D;
            chartArea1.Name = "ChartArea1";
            this.chart1.ChartAreas.Add(chartArea1);
            this.chart1.Location = new System.Drawing.Point(3, 3);
            this.chart1.Name = "chart1";
            series1.ChartArea = "ChartArea1";
            series1.Name = "Series1";
            this.chart1.Series.Add(series1);
            this.chart1.Size = new System.Drawing.Size(394, 319);
            this.chart1.TabIndex = 0;
            this.chart1.Text = "chart1";
            title1.Name = "Chloride Surface Concentration";
            title1.Text = "Chloride Surface Concentration";
            this.chart1.Titles.Add(title1);
            // 
            // ProtectiveMethods
            // 
            this.ProtectiveMethods.Controls.Add(this.chkmanualbarrier);
            this.ProtectiveMethods.Controls.Add(this.iwlWarranty);
            this.ProtectiveMethods.Controls.Add(this.iwlReapplication);
            this.ProtectiveMethods.Controls.Add(this.iwlDegredation);
            this.ProtectiveMethods.Controls.Add(this.cwlBarrier);
            this.ProtectiveMethods.Location = new System.Drawing.Point(403, 149);
            this.ProtectiveMethods.Name = "ProtectiveMethods";
            this.ProtectiveMethods.Size = new System.Drawing.Size(378, 173);
            this.ProtectiveMethods.TabIndex = 6;
            this.ProtectiveMethods.TabStop = false;
            this.ProtectiveMethods.Text = "Barrier Protection Methods";
            // 
            // chkmanualbarrier
            // 
            this.chkmanualbarrier.AutoSize = true;
            this.chkmanualbarrier.Location = new System.Drawing.Point(6, 47);
            this.chkmanualbarrier.Name = "chkmanualbarrier";
            this.chkmanualbarrier.Size = new System.Drawing.Size(241, 17);
            this.chkmanualbarrier.TabIndex = 4;
            this.chkmanualbarrier.Text = "Check to manually change barrier coefficients";
            this.chkmanualbarrier.UseVisualStyleBackColor = true;
            this.chkmanualbarrier.CheckedChanged += new System.EventHandler(this.checkBox2_CheckedChanged);
            // 
            // iwlWarranty
            // 
            this.iwlWarranty.Enabled = false;
            this.iwlWarranty.Location = new System.Drawing.Point(6, 61);
            this.iwlWarranty.Name = "iwlWarranty";
            this.iwlWarranty.Size = new System.Drawing.Size(305, 30);
            this.iwlWarranty.TabIndex = 2;
            this.iwlWarranty.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.iwlWarranty_NUDChanged);
            // 
            // iwlReapplication
            // 
            this.iwlReapplication.Enabled = false;
            this.iwlReapplication.Location = new System.Drawing.Point(6, 133);
            this.iwlReapplication.Name = "iwlReapplication";
            this.iwlReapplication.Size = new System.Drawing.Size(305, 30);
            this.iwlReapplication.TabIndex = 3;
            this.iwlReapplication.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.iwlReapplication_NUDChanged);
            // 
            // iwlDegredation
            // 
            this.iwlDegredation.Enabled = false;
            this.iwlDegredation.Location = new System.Drawing.Point(6, 97);
            this.iwlDegredation.Name = "iwlDegredation";
            this.iwlDegredation.Size = new System.Drawing.Size(305, 30);
            this.iwlDegredation.TabIndex = 1;
            this.iwlDegredation.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.iwlDegredation_NUDChanged);
            // 
            // cwlBarrier
            // 
            this.cwlBarrier.Location = new System.Drawing.Point(6, 19);
            this.cwlBarrier.Name = "cwlBarrier";
            this.cwlBarrier.Size = new System.Drawing.Size(305, 31);
            this.cwlBarrier.TabIndex = 0;
            this.cwlBarrier.CBOChanged += new BYOBServiceLibrary.Combobox_w_Labels.ChangedCBOValueHandler(this.cwlBarrier_CBOChanged);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.cwlChlorideLoadingTypes);
            this.groupBox1.Controls.Add(this.chkmanualcoefficients);
            this.groupBox1.Controls.Add(this.twlcsmax);
            this.groupBox1.Controls.Add(this.nwlb);
            this.groupBox1.Location = new System.Drawing.Point(403, 5);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(378, 138);
            this.groupBox1.TabIndex = 7;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Chloride Exposure";
            // 
            // cwlChlorideLoadingTypes
            // 
            this.cwlChlorideLoadingTypes.Location = new System.Drawing.Point(6, 19);
            this.cwlChlorideLoadingTypes.Name = "cwlChlorideLoadingTypes";
            this.cwlChlorideLoadingTypes.Size = new System.Drawing.Size(305, 31);
            this.cwlChlorideLoadingTypes.TabIndex = 4;
            this.cwlChlorideLoadingTypes.CBOChanged += new BYOBServiceLibrary.Combobox_w_Labels.ChangedCBOValueHandler(this.cwlChlorideLoadingTypes_CBOChanged);
            // 
            // chkmanualcoefficients
            // 
            this.chkmanualcoefficients.AutoSize = true;
            this.chkmanualcoefficients.Location = new System.Drawing.Point(6, 56);
            this.chkmanualcoefficients.Name = "chkmanualcoefficients";
            this.chkmanualcoefficients.Size = new System.Drawing.Size(255, 17);
            this.chkmanualcoefficients.TabIndex = 3;
            this.chkmanualcoefficients.Text = "Check to manually change exposure coefficients";
            this.chkmanualcoefficients.UseVisualStyleBackColor = true;
            this.chkmanualcoefficients.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
            // 
            // twlcsmax
            // 
            this.twlcsmax.Enabled = false;
            this.twlcsmax.Location = new System.Drawing.Point(6, 75);
            this.twlcsmax.Name = "twlcsmax";
            this.twlcsmax.Size = new System.Drawing.Size(305, 30);
            this.twlcsmax.TabIndex = 1;
            this.twlcsmax.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twlcsmax_TXTChanged);
            // 
            // nwlb
            // 
            this.nwlb.Enabled = false;
            this.nwlb.Location = new System.Drawing.Point(6, 102);
            this.nwlb.Name = "nwlb";
            this.nwlb.Size = new System.Drawing.Size(305, 30);
            this.nwlb.TabIndex = 2;
            this.nwlb.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.nwlb_NUDChanged);
            // 
            // Chloride_Loading
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.ProtectiveMethods);
            this.Controls.Add(this.chart1);
            this.Name = "Chloride_Loading";
            this.Size = new System.Drawing.Size(796, 329);
            this.Load += new System.EventHandler(this.Chloride_Loading_Load);
            ((System.ComponentModel.ISupportInitialize)(this.chart1)).EndInit();
            this.ProtectiveMethods.ResumeLayout(false);
            this.ProtectiveMethods.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.DataVisualization.Charting.Chart chart1;
        private BYOBServiceLibrary.Textbox_with_Labels twlcsmax;
        private BYOBServiceLibrary.Input_w_Labels nwlb;
        private System.Windows.Forms.GroupBox ProtectiveMethods;
        private BYOBServiceLibrary.Combobox_w_Labels cwlBarrier;
        private BYOBServiceLibrary.Input_w_Labels iwlWarranty;
        private BYOBServiceLibrary.Input_w_Labels iwlReapplication;
        private BYOBServiceLibrary.Input_w_Labels iwlDegredation;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox chkmanualcoefficients;
        private System.Windows.Forms.CheckBox chkmanualbarrier;
        private BYOBServiceLibrary.Combobox_w_Labels cwlChlorideLoadingTypes;
    }
}
