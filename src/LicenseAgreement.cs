using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace GALRITIX
{
	/// <summary>
	/// Modal dialog; the caller reads DialogResult, which is OK only after Agree. Decline or
	/// closing the window yields Cancel.
	/// </summary>
	public class LicenseAgreement : Form
	{
		private string resourceName;

		private IContainer components;

		private RichTextBox richTextBox1;

		private Button cancel;

		private Button agree;

		public LicenseAgreement()
		{
			InitializeComponent();
			Assembly executingAssembly = Assembly.GetExecutingAssembly();
			// First throws if no embedded resource name contains "license" (any case) and ends
			// with "rtf"; if several match, the first listed wins.
			resourceName = executingAssembly.GetManifestResourceNames().First(s => s.ToLower().Contains("license") && s.EndsWith("rtf"));
			using (Stream input = executingAssembly.GetManifestResourceStream(resourceName))
			{
				using (StreamReader streamReader = new StreamReader(input))
				{
					// Loads from the raw stream, so the reader adds no text decoding; disposing
					// the reader also closes the resource stream.
					richTextBox1.LoadFile(streamReader.BaseStream, RichTextBoxStreamType.RichText);
				}
			}
		}

		private void Agree_Click(object sender, EventArgs e)
		{
			DialogResult = DialogResult.OK;
		}

		private void Cancel_Click(object sender, EventArgs e)
		{
			DialogResult = DialogResult.Cancel;
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(LicenseAgreement));
			richTextBox1 = new System.Windows.Forms.RichTextBox();
			cancel = new System.Windows.Forms.Button();
			agree = new System.Windows.Forms.Button();
			SuspendLayout();
			richTextBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			richTextBox1.BackColor = System.Drawing.Color.White;
			richTextBox1.Location = new System.Drawing.Point(16, 18);
			richTextBox1.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
			richTextBox1.Name = "richTextBox1";
			richTextBox1.ReadOnly = true;
			richTextBox1.Size = new System.Drawing.Size(705, 475);
			richTextBox1.TabIndex = 0;
			richTextBox1.Text = "";
			cancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
			cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			cancel.FlatStyle = System.Windows.Forms.FlatStyle.System;
			cancel.Location = new System.Drawing.Point(623, 505);
			cancel.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
			cancel.Name = "cancel";
			cancel.Size = new System.Drawing.Size(100, 35);
			cancel.TabIndex = 1;
			cancel.Text = "Decline";
			cancel.UseVisualStyleBackColor = true;
			cancel.Click += new System.EventHandler(Cancel_Click);
			agree.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
			agree.FlatStyle = System.Windows.Forms.FlatStyle.System;
			agree.Location = new System.Drawing.Point(484, 505);
			agree.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
			agree.Name = "agree";
			agree.Size = new System.Drawing.Size(100, 35);
			agree.TabIndex = 1;
			agree.Text = "Agree";
			agree.UseVisualStyleBackColor = true;
			agree.Click += new System.EventHandler(Agree_Click);
			base.AutoScaleDimensions = new System.Drawing.SizeF(8f, 20f);
			base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			base.ClientSize = new System.Drawing.Size(739, 558);
			base.Controls.Add(agree);
			base.Controls.Add(cancel);
			base.Controls.Add(richTextBox1);
			base.Icon = (System.Drawing.Icon)componentResourceManager.GetObject("$this.Icon");
			base.Margin = new System.Windows.Forms.Padding(4, 5, 4, 5);
			base.Name = "LicenseAgreement";
			base.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			Text = "License Agreement";
			ResumeLayout(false);
		}
	}
}
