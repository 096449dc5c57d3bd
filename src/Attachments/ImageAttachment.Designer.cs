namespace GALRITIX.Attachments
{
    partial class ImageAttachment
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImageAttachment));
            this.picBoxImageDisplay = new System.Windows.Forms.PictureBox();
            this.mainTableLayoutPanel = new System.Windows.Forms.TableLayoutPanel();
            this.buttonPanel = new System.Windows.Forms.Panel();
            this.btnSaveImage = new System.Windows.Forms.Button();
            this.btnRemoveImage = new System.Windows.Forms.Button();
            this.btnSetImage = new System.Windows.Forms.Button();
            this.imageTableLayoutPanel = new System.Windows.Forms.TableLayoutPanel();
            this.lblImageName = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.picBoxImageDisplay)).BeginInit();
            this.mainTableLayoutPanel.SuspendLayout();
            this.buttonPanel.SuspendLayout();
            this.imageTableLayoutPanel.SuspendLayout();
            this.SuspendLayout();
            // 
            // picBoxImageDisplay
            // 
            this.picBoxImageDisplay.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.picBoxImageDisplay.Image = ((System.Drawing.Image)(resources.GetObject("picBoxImageDisplay.Image")));
            this.picBoxImageDisplay.InitialImage = null;
            this.picBoxImageDisplay.Location = new System.Drawing.Point(4, 35);
            this.picBoxImageDisplay.Margin = new System.Windows.Forms.Padding(4);
            this.picBoxImageDisplay.Name = "picBoxImageDisplay";
            this.picBoxImageDisplay.Size = new System.Drawing.Size(226, 112);
            this.picBoxImageDisplay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picBoxImageDisplay.TabIndex = 0;
            this.picBoxImageDisplay.TabStop = false;
            // 
            // mainTableLayoutPanel
            // 
            this.mainTableLayoutPanel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.mainTableLayoutPanel.ColumnCount = 2;
            this.mainTableLayoutPanel.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.mainTableLayoutPanel.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250F));
            this.mainTableLayoutPanel.Controls.Add(this.buttonPanel, 1, 0);
            this.mainTableLayoutPanel.Controls.Add(this.imageTableLayoutPanel, 0, 0);
            this.mainTableLayoutPanel.Location = new System.Drawing.Point(4, 4);
            this.mainTableLayoutPanel.Margin = new System.Windows.Forms.Padding(4);
            this.mainTableLayoutPanel.Name = "mainTableLayoutPanel";
            this.mainTableLayoutPanel.RowCount = 1;
            this.mainTableLayoutPanel.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.mainTableLayoutPanel.Size = new System.Drawing.Size(492, 159);
            this.mainTableLayoutPanel.TabIndex = 1;
            // 
            // buttonPanel
            // 
            this.buttonPanel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonPanel.Controls.Add(this.btnSaveImage);
            this.buttonPanel.Controls.Add(this.btnRemoveImage);
            this.buttonPanel.Controls.Add(this.btnSetImage);
            this.buttonPanel.Location = new System.Drawing.Point(246, 4);
            this.buttonPanel.Margin = new System.Windows.Forms.Padding(4);
            this.buttonPanel.Name = "buttonPanel";
            this.buttonPanel.Size = new System.Drawing.Size(242, 151);
            this.buttonPanel.TabIndex = 1;
            // 
            // btnSaveImage
            // 
            this.btnSaveImage.Location = new System.Drawing.Point(8, 103);
            this.btnSaveImage.Margin = new System.Windows.Forms.Padding(4);
            this.btnSaveImage.Name = "btnSaveImage";
            this.btnSaveImage.Size = new System.Drawing.Size(230, 41);
            this.btnSaveImage.TabIndex = 2;
            this.btnSaveImage.Text = "Save Image";
            this.btnSaveImage.UseVisualStyleBackColor = true;
            this.btnSaveImage.Visible = false;
            this.btnSaveImage.Click += new System.EventHandler(this.btnSaveImage_Click);
            // 
            // btnRemoveImage
            // 
            this.btnRemoveImage.Location = new System.Drawing.Point(8, 55);
            this.btnRemoveImage.Margin = new System.Windows.Forms.Padding(4);
            this.btnRemoveImage.Name = "btnRemoveImage";
            this.btnRemoveImage.Size = new System.Drawing.Size(230, 41);
            this.btnRemoveImage.TabIndex = 1;
            this.btnRemoveImage.Text = "Remove Image";
            this.btnRemoveImage.UseVisualStyleBackColor = true;
            this.btnRemoveImage.Visible = false;
            this.btnRemoveImage.Click += new System.EventHandler(this.btnRemoveImage_Click);
            // 
            // btnSetImage
            // 
            this.btnSetImage.Location = new System.Drawing.Point(8, 7);
            this.btnSetImage.Margin = new System.Windows.Forms.Padding(4);
            this.btnSetImage.Name = "btnSetImage";
            this.btnSetImage.Size = new System.Drawing.Size(230, 41);
            this.btnSetImage.TabIndex = 0;
            this.btnSetImage.Text = "Set/Change Image";
            this.btnSetImage.UseVisualStyleBackColor = true;
            this.btnSetImage.Click += new System.EventHandler(this.btnSetImage_Click);
            // 
            // imageTableLayoutPanel
            // 
            this.imageTableLayoutPanel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.imageTableLayoutPanel.ColumnCount = 1;
            this.imageTableLayoutPanel.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.imageTableLayoutPanel.Controls.Add(this.picBoxImageDisplay, 0, 1);
            this.imageTableLayoutPanel.Controls.Add(this.lblImageName, 0, 0);
            this.imageTableLayoutPanel.Location = new System.Drawing.Point(4, 4);
            this.imageTableLayoutPanel.Margin = new System.Windows.Forms.Padding(4);
            this.imageTableLayoutPanel.Name = "imageTableLayoutPanel";
            this.imageTableLayoutPanel.RowCount = 2;
            this.imageTableLayoutPanel.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31F));
            this.imageTableLayoutPanel.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.imageTableLayoutPanel.Size = new System.Drawing.Size(234, 151);
            this.imageTableLayoutPanel.TabIndex = 2;
            // 
            // lblImageName
            // 
            this.lblImageName.AutoSize = true;
            this.lblImageName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblImageName.Location = new System.Drawing.Point(4, 0);
            this.lblImageName.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblImageName.Name = "lblImageName";
            this.lblImageName.Size = new System.Drawing.Size(226, 31);
            this.lblImageName.TabIndex = 1;
            this.lblImageName.Text = "Image Name";
            this.lblImageName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // ImageAttachment
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.mainTableLayoutPanel);
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MinimumSize = new System.Drawing.Size(333, 162);
            this.Name = "ImageAttachment";
            this.Size = new System.Drawing.Size(500, 162);
            ((System.ComponentModel.ISupportInitialize)(this.picBoxImageDisplay)).EndInit();
            this.mainTableLayoutPanel.ResumeLayout(false);
            this.buttonPanel.ResumeLayout(false);
            this.imageTableLayoutPanel.ResumeLayout(false);
            this.imageTableLayoutPanel.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.PictureBox picBoxImageDisplay;
        private System.Windows.Forms.TableLayoutPanel mainTableLayoutPanel;
        private System.Windows.Forms.Panel buttonPanel;
        private System.Windows.Forms.Button btnSaveImage;
        private System.Windows.Forms.Button btnRemoveImage;
        private System.Windows.Forms.Button btnSetImage;
        private System.Windows.Forms.TableLayoutPanel imageTableLayoutPanel;
        private System.Windows.Forms.Label lblImageName;
    }
}
