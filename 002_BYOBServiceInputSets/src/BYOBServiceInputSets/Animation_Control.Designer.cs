namespace BYOBServiceInputSets
{
    partial class Animation_Control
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


        private BYOBServiceLibrary.Deck_Drawing deck_Drawing1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TrackBar trackBar1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label lbltotaltime;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label lblageselected;
        private RectColumn rectColumn1;
        private CircularColumnAnimation circularColumnAnimation1;

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.label1 = new System.Windows.Forms.Label();
            this.trackBar1 = new System.Windows.Forms.TrackBar();
            this.label2 = new System.Windows.Forms.Label();
            this.lbltotaltime = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.lblageselected = new System.Windows.Forms.Label();
            this.deck_Drawing1 = new BYOBServiceLibrary.Deck_Drawing();
            this.rectColumn1 = new RectColumn();
            this.circularColumnAnimation1 = new CircularColumnAnimation();
            ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(782, 332);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(108, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "Concrete Age (Years)";
            // 
            // trackBar1
            // 
            this.trackBar1.Location = new System.Drawing.Point(754, 348);
            this.trackBar1.Name = "trackBar1";
            this.trackBar1.Size = new System.Drawing.Size(299, 45);
            this.trackBar1.TabIndex = 1;
            this.trackBar1.TickFrequency = 5;
            this.trackBar1.Scroll += new System.EventHandler(this.trackBar1_Scroll);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(761, 380);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(13, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "0";
            // 
            // lbltotaltime
            // 
            this.lbltotaltime.AutoSize = true;
            this.lbltotaltime.Location = new System.Drawing.Point(1037, 380);
            this.lbltotaltime.Name = "lbltotaltime";
            this.lbltotaltime.Size = new System.Drawing.Size(13, 13);
            this.lbltotaltime.TabIndex = 4;
            this.lbltotaltime.Text = "0";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(601, 348);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(107, 13);
            this.label3.TabIndex = 5;
            this.label3.Text = "Age Selected (Years)";
            // 
            // lblageselected
            // 
            this.lblageselected.AutoSize = true;
            this.lblageselected.Location = new System.Drawing.Point(714, 348);
            this.lblageselected.Name = "lblageselected";
            this.lblageselected.Size = new System.Drawing.Size(13, 13);
            this.lblageselected.TabIndex = 6;
            this.lblageselected.Text = "0";
            // 
            // deck_Drawing1
            // 
            this.deck_Drawing1.BackColor = System.Drawing.Color.White;
            this.deck_Drawing1.Location = new System.Drawing.Point(3, 0);
            this.deck_Drawing1.Name = "deck_Drawing1";
            this.deck_Drawing1.Size = new System.Drawing.Size(1081, 399);
            this.deck_Drawing1.TabIndex = 0;
            // 
            // rectColumn1
            // 
            this.rectColumn1.Location = new System.Drawing.Point(3, 3);
            this.rectColumn1.Name = "rectColumn1";
            this.rectColumn1.Size = new System.Drawing.Size(1179, 399);
            this.rectColumn1.TabIndex = 7;
            // 
            // circularColumnAnimation1
            // 
            this.circularColumnAnimation1.Location = new System.Drawing.Point(3, 0);
            this.circularColumnAnimation1.Name = "circularColumnAnimation1";
            this.circularColumnAnimation1.Size = new System.Drawing.Size(1081, 399);
            this.circularColumnAnimation1.TabIndex = 8;
            // 
            // Animation_Control
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblageselected);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.lbltotaltime);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.trackBar1);
            this.Controls.Add(this.deck_Drawing1);
            this.Controls.Add(this.rectColumn1);
            this.Controls.Add(this.circularColumnAnimation1);
            this.Name = "Animation_Control";
            this.Size = new System.Drawing.Size(1087, 405);
            ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
