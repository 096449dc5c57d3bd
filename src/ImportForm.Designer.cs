namespace GALRITIX
{
    partial class ImportForm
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImportForm));
            this.allSettings = new System.Windows.Forms.RadioButton();
            this.generalCheckbox = new System.Windows.Forms.CheckBox();
            this.accountsCheckbox = new System.Windows.Forms.CheckBox();
            this.radioAliasesCheckbox = new System.Windows.Forms.CheckBox();
            this.importButton = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.zoneChanCheckbox = new System.Windows.Forms.CheckBox();
            this.enhancedUICheckbox = new System.Windows.Forms.CheckBox();
            this.SuspendLayout();
            // 
            // allSettings
            // 
            this.allSettings.AutoSize = true;
            this.allSettings.Checked = true;
            this.allSettings.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.allSettings.Location = new System.Drawing.Point(72, 26);
            this.allSettings.Name = "allSettings";
            this.allSettings.Size = new System.Drawing.Size(83, 18);
            this.allSettings.TabIndex = 0;
            this.allSettings.TabStop = true;
            this.allSettings.Text = "";
            this.allSettings.UseVisualStyleBackColor = true;
            this.allSettings.CheckedChanged += new System.EventHandler(this.allSettings_CheckedChanged);
            // 
            // generalCheckbox
            // 
            this.generalCheckbox.AutoSize = true;
            this.generalCheckbox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.generalCheckbox.Location = new System.Drawing.Point(72, 67);
            this.generalCheckbox.Name = "generalCheckbox";
            this.generalCheckbox.Size = new System.Drawing.Size(120, 18);
            this.generalCheckbox.TabIndex = 1;
            this.generalCheckbox.Text = "";
            this.generalCheckbox.UseVisualStyleBackColor = true;
            this.generalCheckbox.CheckedChanged += new System.EventHandler(this.generalCheckbox_CheckedChanged);
            // 
            // accountsCheckbox
            // 
            this.accountsCheckbox.AutoSize = true;
            this.accountsCheckbox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.accountsCheckbox.Location = new System.Drawing.Point(72, 90);
            this.accountsCheckbox.Name = "accountsCheckbox";
            this.accountsCheckbox.Size = new System.Drawing.Size(106, 18);
            this.accountsCheckbox.TabIndex = 1;
            this.accountsCheckbox.Text = "";
            this.accountsCheckbox.UseVisualStyleBackColor = true;
            this.accountsCheckbox.CheckedChanged += new System.EventHandler(this.generalCheckbox_CheckedChanged);
            // 
            // radioAliasesCheckbox
            // 
            this.radioAliasesCheckbox.AutoSize = true;
            this.radioAliasesCheckbox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.radioAliasesCheckbox.Location = new System.Drawing.Point(72, 113);
            this.radioAliasesCheckbox.Name = "radioAliasesCheckbox";
            this.radioAliasesCheckbox.Size = new System.Drawing.Size(96, 18);
            this.radioAliasesCheckbox.TabIndex = 1;
            this.radioAliasesCheckbox.Text = "";
            this.radioAliasesCheckbox.UseVisualStyleBackColor = true;
            this.radioAliasesCheckbox.CheckedChanged += new System.EventHandler(this.generalCheckbox_CheckedChanged);
            // 
            // importButton
            // 
            this.importButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.importButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.importButton.Location = new System.Drawing.Point(72, 250);
            this.importButton.Name = "importButton";
            this.importButton.Size = new System.Drawing.Size(88, 23);
            this.importButton.TabIndex = 2;
            this.importButton.Text = "";
            this.importButton.UseVisualStyleBackColor = true;
            this.importButton.Click += new System.EventHandler(this.importButton_Click);
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.label1.Location = new System.Drawing.Point(12, 200);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(217, 42);
            this.label1.TabIndex = 3;
            this.label1.Text = "";
            // 
            // zoneChanCheckbox
            // 
            this.zoneChanCheckbox.AutoSize = true;
            this.zoneChanCheckbox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.zoneChanCheckbox.Location = new System.Drawing.Point(72, 136);
            this.zoneChanCheckbox.Name = "zoneChanCheckbox";
            this.zoneChanCheckbox.Size = new System.Drawing.Size(117, 18);
            this.zoneChanCheckbox.TabIndex = 1;
            this.zoneChanCheckbox.Text = "";
            this.zoneChanCheckbox.UseVisualStyleBackColor = true;
            this.zoneChanCheckbox.CheckedChanged += new System.EventHandler(this.generalCheckbox_CheckedChanged);
            // 
            // enhancedUICheckbox
            // 
            this.enhancedUICheckbox.AutoSize = true;
            this.enhancedUICheckbox.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.enhancedUICheckbox.Location = new System.Drawing.Point(72, 160);
            this.enhancedUICheckbox.Name = "enhancedUICheckbox";
            this.enhancedUICheckbox.Size = new System.Drawing.Size(129, 18);
            this.enhancedUICheckbox.TabIndex = 4;
            this.enhancedUICheckbox.Text = "";
            this.enhancedUICheckbox.UseVisualStyleBackColor = true;
            this.enhancedUICheckbox.CheckedChanged += new System.EventHandler(this.generalCheckbox_CheckedChanged);
            // 
            // ImportForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(241, 285);
            this.Controls.Add(this.enhancedUICheckbox);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.importButton);
            this.Controls.Add(this.zoneChanCheckbox);
            this.Controls.Add(this.radioAliasesCheckbox);
            this.Controls.Add(this.accountsCheckbox);
            this.Controls.Add(this.generalCheckbox);
            this.Controls.Add(this.allSettings);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ImportForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.RadioButton allSettings;
        private System.Windows.Forms.CheckBox generalCheckbox;
        private System.Windows.Forms.CheckBox accountsCheckbox;
        private System.Windows.Forms.CheckBox radioAliasesCheckbox;
        private System.Windows.Forms.Button importButton;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox zoneChanCheckbox;
        private System.Windows.Forms.CheckBox enhancedUICheckbox;
    }
}
