namespace BYOBServiceInputSets
{
    partial class MemberDescription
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
            this.nwlyears = new BYOBServiceLibrary.Input_w_Labels();
            this.twldepth = new BYOBServiceLibrary.Textbox_with_Labels();
            this.twlcover = new BYOBServiceLibrary.Textbox_with_Labels();
            this.cwlMemberType = new BYOBServiceLibrary.Combobox_w_Labels();
            this.citySelector1 = new BYOBServiceLibrary.CitySelector();
            this.SuspendLayout();
            // 
            // nwlyears
            // 
            this.nwlyears.Location = new System.Drawing.Point(3, 222);
            this.nwlyears.Name = "nwlyears";
            this.nwlyears.Size = new System.Drawing.Size(305, 30);
            this.nwlyears.TabIndex = 3;
            this.nwlyears.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.nwlyears_NUDChanged);
            // 
            // twldepth
            // 
            this.twldepth.Location = new System.Drawing.Point(3, 322);
            this.twldepth.Name = "twldepth";
            this.twldepth.Size = new System.Drawing.Size(305, 30);
            this.twldepth.TabIndex = 2;
            this.twldepth.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twldepth_TXTChanged);
            // 
            // twlcover
            // 
            this.twlcover.Location = new System.Drawing.Point(3, 285);
            this.twlcover.Name = "twlcover";
            this.twlcover.Size = new System.Drawing.Size(305, 30);
            this.twlcover.TabIndex = 1;
            this.twlcover.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twlcover_TXTChanged);
            // 
            // cwlMemberType
            // 
            this.cwlMemberType.Location = new System.Drawing.Point(3, 258);
            this.cwlMemberType.Name = "cwlMemberType";
            this.cwlMemberType.Size = new System.Drawing.Size(305, 31);
            this.cwlMemberType.TabIndex = 0;
            this.cwlMemberType.CBOChanged += new BYOBServiceLibrary.Combobox_w_Labels.ChangedCBOValueHandler(this.cwlMemberType_CBOChanged);
            // 
            // citySelector1
            // 
            this.citySelector1.Location = new System.Drawing.Point(0, 3);
            this.citySelector1.Name = "citySelector1";
            this.citySelector1.Size = new System.Drawing.Size(820, 440);
            this.citySelector1.TabIndex = 4;
            this.citySelector1.CSChanged += new BYOBServiceLibrary.CitySelector.ChangedCSValueHandler(this.citySelector1_CSChanged);
            // 
            // MemberDescription
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.nwlyears);
            this.Controls.Add(this.twldepth);
            this.Controls.Add(this.twlcover);
            this.Controls.Add(this.cwlMemberType);
            this.Controls.Add(this.citySelector1);
            this.Name = "MemberDescription";
            this.Size = new System.Drawing.Size(820, 446);
            this.ResumeLayout(false);
        }

        #endregion

        private BYOBServiceLibrary.Combobox_w_Labels cwlMemberType;
        private BYOBServiceLibrary.Textbox_with_Labels twlcover;
        private BYOBServiceLibrary.Textbox_with_Labels twldepth;
        private BYOBServiceLibrary.Input_w_Labels nwlyears;
        private BYOBServiceLibrary.CitySelector citySelector1;
    }
}
