namespace GALRITIX.Nexedge
{
    partial class NexedgeGPS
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
            this.label22 = new System.Windows.Forms.Label();
            this.spnMinPollRate = new System.Windows.Forms.NumericUpDown();
            this.pollRateLabel = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.chkEnableGps = new System.Windows.Forms.CheckBox();
            this.label2 = new System.Windows.Forms.Label();
            this.gpsPanel = new System.Windows.Forms.Panel();
            ((System.ComponentModel.ISupportInitialize)(this.spnMinPollRate)).BeginInit();
            this.gpsPanel.SuspendLayout();
            this.SuspendLayout();
            // 
            // label22
            // 
            this.label22.AutoSize = true;
            this.label22.Location = new System.Drawing.Point(239, 72);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(47, 13);
            this.label22.TabIndex = 18;
            this.label22.Text = "seconds";
            // 
            // spnMinPollRate
            // 
            this.spnMinPollRate.Location = new System.Drawing.Point(148, 70);
            this.spnMinPollRate.Maximum = new decimal(new int[] {
            3600,
            0,
            0,
            0});
            this.spnMinPollRate.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.spnMinPollRate.Name = "spnMinPollRate";
            this.spnMinPollRate.Size = new System.Drawing.Size(85, 20);
            this.spnMinPollRate.TabIndex = 16;
            this.spnMinPollRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.spnMinPollRate.Value = new decimal(new int[] {
            30,
            0,
            0,
            0});
            // 
            // pollRateLabel
            // 
            this.pollRateLabel.Location = new System.Drawing.Point(14, 70);
            this.pollRateLabel.Name = "pollRateLabel";
            this.pollRateLabel.Size = new System.Drawing.Size(128, 16);
            this.pollRateLabel.TabIndex = 14;
            this.pollRateLabel.Text = "Poll Rate";
            this.pollRateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(31, 14);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(342, 13);
            this.label1.TabIndex = 12;
            this.label1.Text = "Actual Poll Rate is limited by current location tracking interval.";
            // 
            // chkEnableGps
            // 
            this.chkEnableGps.AutoSize = true;
            this.chkEnableGps.Location = new System.Drawing.Point(16, 16);
            this.chkEnableGps.Name = "chkEnableGps";
            this.chkEnableGps.Size = new System.Drawing.Size(241, 17);
            this.chkEnableGps.TabIndex = 11;
            this.chkEnableGps.Text = "Enable Current Location State Transmission";
            this.chkEnableGps.UseVisualStyleBackColor = true;
            this.chkEnableGps.CheckedChanged += new System.EventHandler(this.chkEnableGps_CheckedChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(31, 33);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(346, 13);
            this.label2.TabIndex = 19;
            this.label2.Text = "This state is only sent if Roam and Current Location tracking are enabled.";
            // 
            // gpsPanel
            // 
            this.gpsPanel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.gpsPanel.Controls.Add(this.label1);
            this.gpsPanel.Controls.Add(this.label2);
            this.gpsPanel.Controls.Add(this.pollRateLabel);
            this.gpsPanel.Controls.Add(this.label22);
            this.gpsPanel.Controls.Add(this.spnMinPollRate);
            this.gpsPanel.Location = new System.Drawing.Point(16, 39);
            this.gpsPanel.Name = "gpsPanel";
            this.gpsPanel.Size = new System.Drawing.Size(475, 106);
            this.gpsPanel.TabIndex = 20;
            // 
            // NexedgeGPS
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.Controls.Add(this.gpsPanel);
            this.Controls.Add(this.chkEnableGps);
            this.Name = "NexedgeGPS";
            this.Size = new System.Drawing.Size(507, 171);
            ((System.ComponentModel.ISupportInitialize)(this.spnMinPollRate)).EndInit();
            this.gpsPanel.ResumeLayout(false);
            this.gpsPanel.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label label22;
        private System.Windows.Forms.NumericUpDown spnMinPollRate;
        private System.Windows.Forms.Label pollRateLabel;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox chkEnableGps;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Panel gpsPanel;
    }
}
