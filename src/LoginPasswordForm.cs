using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace GALRITIX
{
    /// <summary>
    /// Password prompt; DialogResult becomes OK only through Continue or Enter, so closing the
    /// window leaves it unset for the caller.
    /// </summary>
    public class LoginPasswordForm : System.Windows.Forms.Form
    {
        public LoginPasswordForm()
        {
            this.InitializeComponent();
            // Repeats the designer's AcceptButton assignment; Enter can also reach continueButton_Click
            // through the KeyPress handler.
            AcceptButton = continueButton;
        }
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TextBox passwordBox;
        private System.Windows.Forms.Button continueButton;
        private System.Windows.Forms.Label passwordLabel;

        /// <summary>
        /// Returns the typed text as entered, empty if nothing was typed; no check is made here.
        /// </summary>
        public string Password
        {
            get
            {
                return passwordBox.Text;
            }
        }

        private void passwordBox_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            // Enter arrives as a carriage return; the handler is called directly with null
            // arguments, so it must not use sender or e.
            if (e.KeyChar == '\r')
                continueButton_Click(null, null);
        }

        private void continueButton_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = System.Windows.Forms.DialogResult.OK;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(LoginPasswordForm));
            this.passwordBox = new System.Windows.Forms.TextBox();
            this.continueButton = new System.Windows.Forms.Button();
            this.passwordLabel = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // passwordBox
            // 
            this.passwordBox.Location = new System.Drawing.Point(116, 21);
            this.passwordBox.Name = "passwordBox";
            this.passwordBox.PasswordChar = '*';
            this.passwordBox.Size = new System.Drawing.Size(111, 20);
            this.passwordBox.TabIndex = 0;
            this.passwordBox.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.passwordBox_KeyPress);
            // 
            // continueButton
            // 
            this.continueButton.Location = new System.Drawing.Point(55, 53);
            this.continueButton.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.continueButton.Name = "continueButton";
            this.continueButton.Size = new System.Drawing.Size(137, 24);
            this.continueButton.TabIndex = 1;
            this.continueButton.Text = "Continue";
            this.continueButton.UseVisualStyleBackColor = true;
            this.continueButton.Click += new System.EventHandler(this.continueButton_Click);
            // 
            // passwordLabel
            // 
            this.passwordLabel.AutoSize = true;
            this.passwordLabel.Location = new System.Drawing.Point(12, 24);
            this.passwordLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.passwordLabel.Name = "passwordLabel";
            this.passwordLabel.Size = new System.Drawing.Size(98, 13);
            this.passwordLabel.TabIndex = 2;
            this.passwordLabel.Text = "Enter Password:";
            // 
            // LoginPasswordForm
            // 
            this.AcceptButton = this.continueButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(238, 89);
            this.Controls.Add(this.passwordLabel);
            this.Controls.Add(this.continueButton);
            this.Controls.Add(this.passwordBox);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "LoginPasswordForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Enter Login Password";
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
