namespace GALRITIX
{
    partial class GPSConfigHelp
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

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.helpText = new System.Windows.Forms.Label();
            this.okButton = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // helpText
            // 
            this.helpText.Location = new System.Drawing.Point(12, 12);
            this.helpText.Name = "helpText";
            this.helpText.Size = new System.Drawing.Size(396, 160);
            this.helpText.TabIndex = 0;
            this.helpText.Text = "The location server is the program that the radios send their GPS positions to. " +
                "With MOTOTRBO GPS enabled, the gateway takes that role for the radios attached to it.\r\n\r\n" +
                "1. In each subscriber radio's programming, enable GPS and set the location server (ARS) ID " +
                "to the radio ID of a radio attached to the gateway.\r\n" +
                "2. Connect each attached radio's data port to the gateway and program the radio to pass data messages on.\r\n" +
                "3. On this tab, tick Enable MOTOTRBO GPS and set the poll rate (point at a field to read what it means).\r\n" +
                "4. Store the change with Gateway > Write Settings.";
            // 
            // okButton
            // 
            this.okButton.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.okButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.okButton.Location = new System.Drawing.Point(333, 180);
            this.okButton.Name = "okButton";
            this.okButton.Size = new System.Drawing.Size(75, 23);
            this.okButton.TabIndex = 1;
            this.okButton.Text = "OK";
            this.okButton.UseVisualStyleBackColor = true;
            // 
            // GPSConfigHelp
            // 
            this.AcceptButton = this.okButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.okButton;
            this.ClientSize = new System.Drawing.Size(420, 215);
            this.Controls.Add(this.okButton);
            this.Controls.Add(this.helpText);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "GPSConfigHelp";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "What is Location Server?";
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.Label helpText;
        private System.Windows.Forms.Button okButton;
    }
}
