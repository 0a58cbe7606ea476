namespace BYOBServiceInputSets
{
    partial class Concrete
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
            this.Steel_Inputs = new System.Windows.Forms.GroupBox();
            this.ConcMix = new System.Windows.Forms.GroupBox();
            this.chkmanualSCMoverride = new System.Windows.Forms.CheckBox();
            this.SCMEntries = new System.Windows.Forms.FlowLayoutPanel();
            this.grpmaterialParameters = new System.Windows.Forms.GroupBox();
            this.chkMaterialParameters = new System.Windows.Forms.CheckBox();
            this.twlClth = new BYOBServiceLibrary.Textbox_with_Labels();
            this.twlD28 = new BYOBServiceLibrary.Textbox_with_Labels();
            this.twlm = new BYOBServiceLibrary.Textbox_with_Labels();
            this.cwlSteelType = new BYOBServiceLibrary.Combobox_w_Labels();
            this.cwlCorrosionInhibitors = new BYOBServiceLibrary.Combobox_w_Labels();
            this.nwlWtoCM = new BYOBServiceLibrary.Input_w_Labels();
            this.Steel_Inputs.SuspendLayout();
            this.ConcMix.SuspendLayout();
            this.grpmaterialParameters.SuspendLayout();
            this.SuspendLayout();
            // 
            // Steel_Inputs
            // 
            this.Steel_Inputs.Controls.Add(this.cwlSteelType);
            this.Steel_Inputs.Location = new System.Drawing.Point(346, 3);
            this.Steel_Inputs.Name = "Steel_Inputs";
            this.Steel_Inputs.Size = new System.Drawing.Size(328, 52);
            this.Steel_Inputs.TabIndex = 4;
            this.Steel_Inputs.TabStop = false;
            this.Steel_Inputs.Text = "Reinforcing Steel";
            // 
            // ConcMix
            // 
            this.ConcMix.Controls.Add(this.chkmanualSCMoverride);
            this.ConcMix.Controls.Add(this.cwlCorrosionInhibitors);
            this.ConcMix.Controls.Add(this.nwlWtoCM);
            this.ConcMix.Controls.Add(this.SCMEntries);
            this.ConcMix.Location = new System.Drawing.Point(12, 3);
            this.ConcMix.Name = "ConcMix";
            this.ConcMix.Size = new System.Drawing.Size(328, 334);
            this.ConcMix.TabIndex = 3;
            this.ConcMix.TabStop = false;
            this.ConcMix.Text = "Concrete Mixture";
            // 
            // chkmanualSCMoverride
            // 
            this.chkmanualSCMoverride.AutoSize = true;
            this.chkmanualSCMoverride.Location = new System.Drawing.Point(103, 310);
            this.chkmanualSCMoverride.Name = "chkmanualSCMoverride";
            this.chkmanualSCMoverride.Size = new System.Drawing.Size(132, 17);
            this.chkmanualSCMoverride.TabIndex = 3;
            this.chkmanualSCMoverride.Text = "Override SCM % Limits";
            this.chkmanualSCMoverride.UseVisualStyleBackColor = true;
            this.chkmanualSCMoverride.CheckedChanged += new System.EventHandler(this.chkmanualSCMoverride_CheckedChanged);
            // 
            // SCMEntries
            // 
            this.SCMEntries.AutoScroll = true;
            this.SCMEntries.Location = new System.Drawing.Point(6, 55);
            this.SCMEntries.Name = "SCMEntries";
            this.SCMEntries.Size = new System.Drawing.Size(312, 213);
            this.SCMEntries.TabIndex = 0;
            // 
            // grpmaterialParameters
            // 
            this.grpmaterialParameters.Controls.Add(this.twlClth);
            this.grpmaterialParameters.Controls.Add(this.twlD28);
            this.grpmaterialParameters.Controls.Add(this.twlm);
            this.grpmaterialParameters.Controls.Add(this.chkMaterialParameters);
            this.grpmaterialParameters.Location = new System.Drawing.Point(346, 69);
            this.grpmaterialParameters.Name = "grpmaterialParameters";
            this.grpmaterialParameters.Size = new System.Drawing.Size(328, 155);
            this.grpmaterialParameters.TabIndex = 6;
            this.grpmaterialParameters.TabStop = false;
            this.grpmaterialParameters.Text = "Material Simulation Parameters";
            // 
            // chkMaterialParameters
            // 
            this.chkMaterialParameters.AutoSize = true;
            this.chkMaterialParameters.Location = new System.Drawing.Point(15, 19);
            this.chkMaterialParameters.Name = "chkMaterialParameters";
            this.chkMaterialParameters.Size = new System.Drawing.Size(238, 17);
            this.chkMaterialParameters.TabIndex = 0;
            this.chkMaterialParameters.Text = "Check to Manually Enter Material Parameters";
            this.chkMaterialParameters.UseVisualStyleBackColor = true;
            this.chkMaterialParameters.CheckedChanged += new System.EventHandler(this.chkMaterialParameters_CheckedChanged);
            // 
            // twlClth
            // 
            this.twlClth.Enabled = false;
            this.twlClth.Location = new System.Drawing.Point(17, 114);
            this.twlClth.Name = "twlClth";
            this.twlClth.Size = new System.Drawing.Size(305, 30);
            this.twlClth.TabIndex = 3;
            this.twlClth.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twlClth_TXTChanged);
            // 
            // twlD28
            // 
            this.twlD28.Enabled = false;
            this.twlD28.Location = new System.Drawing.Point(17, 42);
            this.twlD28.Name = "twlD28";
            this.twlD28.Size = new System.Drawing.Size(305, 30);
            this.twlD28.TabIndex = 2;
            this.twlD28.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twlD28_TXTChanged);
            // 
            // twlm
            // 
            this.twlm.Enabled = false;
            this.twlm.Location = new System.Drawing.Point(17, 78);
            this.twlm.Name = "twlm";
            this.twlm.Size = new System.Drawing.Size(305, 30);
            this.twlm.TabIndex = 1;
            this.twlm.TXTChanged += new BYOBServiceLibrary.Textbox_with_Labels.ChangedTXTValueHandler(this.twlm_TXTChanged);
            // 
            // cwlSteelType
            // 
            this.cwlSteelType.Location = new System.Drawing.Point(13, 19);
            this.cwlSteelType.Name = "cwlSteelType";
            this.cwlSteelType.Size = new System.Drawing.Size(305, 31);
            this.cwlSteelType.TabIndex = 0;
            this.cwlSteelType.CBOChanged += new BYOBServiceLibrary.Combobox_w_Labels.ChangedCBOValueHandler(this.cwlSteelType_CBOChanged);
            // 
            // cwlCorrosionInhibitors
            // 
            this.cwlCorrosionInhibitors.Location = new System.Drawing.Point(13, 273);
            this.cwlCorrosionInhibitors.Name = "cwlCorrosionInhibitors";
            this.cwlCorrosionInhibitors.Size = new System.Drawing.Size(305, 31);
            this.cwlCorrosionInhibitors.TabIndex = 2;
            this.cwlCorrosionInhibitors.CBOChanged += new BYOBServiceLibrary.Combobox_w_Labels.ChangedCBOValueHandler(this.cwlCorrosionInhibitors_CBOChanged);
            // 
            // nwlWtoCM
            // 
            this.nwlWtoCM.Location = new System.Drawing.Point(6, 19);
            this.nwlWtoCM.Name = "nwlWtoCM";
            this.nwlWtoCM.Size = new System.Drawing.Size(296, 30);
            this.nwlWtoCM.TabIndex = 1;
            this.nwlWtoCM.NUDChanged += new BYOBServiceLibrary.ChangedNUDValueHandler(this.nwlWtoCM_NUDChanged);
            // 
            // Concrete
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.grpmaterialParameters);
            this.Controls.Add(this.Steel_Inputs);
            this.Controls.Add(this.ConcMix);
            this.Name = "Concrete";
            this.Size = new System.Drawing.Size(683, 346);
            this.Steel_Inputs.ResumeLayout(false);
            this.ConcMix.ResumeLayout(false);
            this.ConcMix.PerformLayout();
            this.grpmaterialParameters.ResumeLayout(false);
            this.grpmaterialParameters.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.GroupBox Steel_Inputs;
        private System.Windows.Forms.GroupBox ConcMix;
        private System.Windows.Forms.FlowLayoutPanel SCMEntries;
        private BYOBServiceLibrary.Input_w_Labels nwlWtoCM;
        private BYOBServiceLibrary.Combobox_w_Labels cwlSteelType;
        private BYOBServiceLibrary.Combobox_w_Labels cwlCorrosionInhibitors;
        private System.Windows.Forms.GroupBox grpmaterialParameters;
        private System.Windows.Forms.CheckBox chkMaterialParameters;
        private BYOBServiceLibrary.Textbox_with_Labels twlClth;
        private BYOBServiceLibrary.Textbox_with_Labels twlD28;
        private BYOBServiceLibrary.Textbox_with_Labels twlm;
        private System.Windows.Forms.CheckBox chkmanualSCMoverride;
    }
}
