using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using TurboVUi;

namespace GALRITIX
{
	/// <summary>
	/// Settings panel; the properties read and write the child controls directly and keep no
	/// separate copy.
	/// </summary>
	public class MultiSpeakCtrl : UserControl
	{
		private IContainer components;

		private CheckBox enableMultiSpeak;

		private TableLayoutPanel tableLayoutPanel5;

		private Label label34;

		private Label label35;

		private Label label36;

		private TextBox multiSpeakUrl;

		private TextBox multiSpeakUserId;

		private TextBox multiSpeakPass;

		private Panel panel1;

		private RadioButton version41;

		private RadioButton version410;

		private RadioButton version3;

		public bool EnableMultiSpeak
		{
			get
			{
				return enableMultiSpeak.Checked;
			}
			set
			{
				enableMultiSpeak.Checked = value;
			}
		}

		public string Url
		{
			get
			{
				return multiSpeakUrl.Text;
			}
			set
			{
				multiSpeakUrl.Text = value;
			}
		}

		public string UserId
		{
			get
			{
				return multiSpeakUserId.Text;
			}
			set
			{
				multiSpeakUserId.Text = value;
			}
		}

		public string Password
		{
			get
			{
				return multiSpeakPass.Text;
			}
			set
			{
				multiSpeakPass.Text = value;
			}
		}

		/// <summary>
		/// Only enables or disables the radio button, leaving it visible, unlike AllowVersion410.
		/// </summary>
		public bool AllowVersion41
		{
			get
			{
				return version41.Enabled;
			}
			set
			{
				version41.Enabled = value;
			}
		}

		public bool AllowVersion410
		{
			get
			{
				return version410.Enabled;
			}
			set
			{
				version410.Enabled = value;
				// Hiding the option as well keeps it from being shown at all when not allowed.
				version410.Visible = value;
			}
		}

		/// <summary>
		/// Throws when no radio button is checked; version3 starts checked, so this happens only if
		/// code clears all three.
		/// </summary>
		public MultiSpeakVersion Version
		{
			get
			{
				if (version3.Checked)
				{
					return MultiSpeakVersion.v3_0;
				}
				if (version41.Checked)
				{
					return MultiSpeakVersion.v4_1;
				}
				if (version410.Checked)
				{
					return MultiSpeakVersion.v4_1_0;
				}
				throw new Exception("No version picked in this MultiSpeakCtrl");
			}
			set
			{
				if (value == MultiSpeakVersion.v3_0)
				{
					version3.Checked = true;
				}
				else if (value == MultiSpeakVersion.v4_1)
				{
					version41.Checked = true;
				}
				else
				{
					// Any value besides the three handled ones throws and leaves the current
					// choice unchanged.
					if (value != MultiSpeakVersion.v4_1_0)
					{
						throw new Exception("No version picked in this MultiSpeakCtrl");
					}
					version410.Checked = true;
				}
			}
		}

		public MultiSpeakCtrl()
		{
			InitializeComponent();
			// Applies the initial checkbox state, unchecked by default, because CheckedChanged
			// does not fire for the designer default; the field table starts disabled.
			enableMultiSpeak_CheckedChanged(null, null);
		}

		private void enableMultiSpeak_CheckedChanged(object sender, EventArgs e)
		{
			tableLayoutPanel5.Enabled = enableMultiSpeak.Checked;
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
			enableMultiSpeak = new System.Windows.Forms.CheckBox();
			tableLayoutPanel5 = new System.Windows.Forms.TableLayoutPanel();
			label34 = new System.Windows.Forms.Label();
			label35 = new System.Windows.Forms.Label();
			label36 = new System.Windows.Forms.Label();
			multiSpeakUrl = new System.Windows.Forms.TextBox();
			multiSpeakUserId = new System.Windows.Forms.TextBox();
			multiSpeakPass = new System.Windows.Forms.TextBox();
			panel1 = new System.Windows.Forms.Panel();
			version41 = new System.Windows.Forms.RadioButton();
			version410 = new System.Windows.Forms.RadioButton();
			version3 = new System.Windows.Forms.RadioButton();
			tableLayoutPanel5.SuspendLayout();
			panel1.SuspendLayout();
			SuspendLayout();
			enableMultiSpeak.AutoSize = true;
			enableMultiSpeak.FlatStyle = System.Windows.Forms.FlatStyle.System;
			enableMultiSpeak.Location = new System.Drawing.Point(12, 12);
			enableMultiSpeak.Name = "enableMultiSpeak";
			enableMultiSpeak.Size = new System.Drawing.Size(222, 27);
			enableMultiSpeak.TabIndex = 3;
			enableMultiSpeak.Text = "Enable MultiSpeak";
			enableMultiSpeak.UseVisualStyleBackColor = true;
			enableMultiSpeak.CheckedChanged += new System.EventHandler(enableMultiSpeak_CheckedChanged);
			tableLayoutPanel5.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			tableLayoutPanel5.ColumnCount = 2;
			tableLayoutPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113f));
			tableLayoutPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100f));
			tableLayoutPanel5.Controls.Add(label34, 0, 0);
			tableLayoutPanel5.Controls.Add(label35, 0, 1);
			tableLayoutPanel5.Controls.Add(label36, 0, 2);
			tableLayoutPanel5.Controls.Add(multiSpeakUrl, 1, 0);
			tableLayoutPanel5.Controls.Add(multiSpeakUserId, 1, 1);
			tableLayoutPanel5.Controls.Add(multiSpeakPass, 1, 2);
			tableLayoutPanel5.Controls.Add(panel1, 1, 3);
			tableLayoutPanel5.Location = new System.Drawing.Point(35, 35);
			tableLayoutPanel5.Name = "tableLayoutPanel5";
			tableLayoutPanel5.RowCount = 4;
			tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25f));
			tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25f));
			tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25f));
			tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25f));
			tableLayoutPanel5.Size = new System.Drawing.Size(510, 156);
			tableLayoutPanel5.TabIndex = 2;
			label34.Anchor = System.Windows.Forms.AnchorStyles.Left;
			label34.AutoSize = true;
			label34.Location = new System.Drawing.Point(3, 13);
			label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			label34.Name = "label34";
			label34.Size = new System.Drawing.Size(29, 13);
			label34.TabIndex = 0;
			label34.Text = "URL:";
			label35.Anchor = System.Windows.Forms.AnchorStyles.Left;
			label35.AutoSize = true;
			label35.Location = new System.Drawing.Point(3, 52);
			label35.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			label35.Name = "label35";
			label35.Size = new System.Drawing.Size(38, 13);
			label35.TabIndex = 1;
			label35.Text = "UserID:";
			label36.Anchor = System.Windows.Forms.AnchorStyles.Left;
			label36.AutoSize = true;
			label36.Location = new System.Drawing.Point(3, 91);
			label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			label36.Name = "label36";
			label36.Size = new System.Drawing.Size(53, 13);
			label36.TabIndex = 2;
			label36.Text = "Password:";
			multiSpeakUrl.Anchor = (System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			multiSpeakUrl.Location = new System.Drawing.Point(116, 9);
			multiSpeakUrl.Name = "multiSpeakUrl";
			multiSpeakUrl.Size = new System.Drawing.Size(391, 20);
			multiSpeakUrl.TabIndex = 3;
			multiSpeakUrl.Text = "http://localhost/TurboLite2/TurboServices.asmx";
			multiSpeakUserId.Anchor = (System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			multiSpeakUserId.Location = new System.Drawing.Point(116, 48);
			multiSpeakUserId.Name = "multiSpeakUserId";
			multiSpeakUserId.Size = new System.Drawing.Size(391, 20);
			multiSpeakUserId.TabIndex = 3;
			multiSpeakPass.Anchor = (System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			multiSpeakPass.Location = new System.Drawing.Point(116, 87);
			multiSpeakPass.Name = "multiSpeakPass";
			multiSpeakPass.Size = new System.Drawing.Size(391, 20);
			multiSpeakPass.TabIndex = 3;
			panel1.Controls.Add(version41);
			panel1.Controls.Add(version410);
			panel1.Controls.Add(version3);
			panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			panel1.Location = new System.Drawing.Point(116, 120);
			panel1.Name = "panel1";
			panel1.Size = new System.Drawing.Size(391, 33);
			panel1.TabIndex = 4;
			version41.AutoSize = true;
			version41.FlatStyle = System.Windows.Forms.FlatStyle.System;
			version41.Location = new System.Drawing.Point(220, 4);
			version41.Name = "version41";
			version41.Size = new System.Drawing.Size(91, 26);
			version41.TabIndex = 0;
			version41.Text = "Version 4.1";
			version41.UseVisualStyleBackColor = true;
			version410.AutoSize = true;
			version410.FlatStyle = System.Windows.Forms.FlatStyle.System;
			version410.Location = new System.Drawing.Point(100, 4);
			version410.Name = "version410";
			version410.Size = new System.Drawing.Size(91, 26);
			version410.TabIndex = 1;
			version410.Text = "Version 4.1.0";
			version410.UseVisualStyleBackColor = true;
			version3.AutoSize = true;
			version3.Checked = true;
			version3.FlatStyle = System.Windows.Forms.FlatStyle.System;
			version3.Location = new System.Drawing.Point(3, 4);
			version3.Name = "version3";
			version3.Size = new System.Drawing.Size(82, 26);
			version3.TabIndex = 0;
			version3.TabStop = true;
			version3.Text = "Version 3.0";
			version3.UseVisualStyleBackColor = true;
			base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
			base.Controls.Add(enableMultiSpeak);
			base.Controls.Add(tableLayoutPanel5);
			base.Name = "MultiSpeakCtrl";
			base.Size = new System.Drawing.Size(557, 204);
			tableLayoutPanel5.ResumeLayout(false);
			tableLayoutPanel5.PerformLayout();
			panel1.ResumeLayout(false);
			panel1.PerformLayout();
			ResumeLayout(false);
			PerformLayout();
		}
	}
}
