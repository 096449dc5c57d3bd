namespace GALRITIX; 

partial class ZoneChannelAliasesControl {
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    protected override void Dispose(bool disposing) {
        if (disposing && (components != null)) {
            components.Dispose();
        }
        base.Dispose(disposing);
    }

    #region Component Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent() {
        this.ZonesChannelsTree = new System.Windows.Forms.TreeView();
        this.VisibleCheckBox = new System.Windows.Forms.CheckBox();
        this.picturesPanel = new System.Windows.Forms.FlowLayoutPanel();
        this.SuspendLayout();
        // 
        // ZonesChannelsTree
        // 
        this.ZonesChannelsTree.Dock = System.Windows.Forms.DockStyle.Fill;
        this.ZonesChannelsTree.HideSelection = false;
        this.ZonesChannelsTree.LabelEdit = true;
        this.ZonesChannelsTree.Name = "ZonesChannelsTree";
        this.ZonesChannelsTree.TabIndex = 0;
        this.ZonesChannelsTree.BeforeLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.ZonesChannelsTree_BeforeLabelEdit);
        this.ZonesChannelsTree.AfterLabelEdit += new System.Windows.Forms.NodeLabelEditEventHandler(this.ZonesChannelsTree_AfterLabelEdit);
        this.ZonesChannelsTree.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.ZonesChannelsTree_AfterSelect);
        // 
        // VisibleCheckBox
        // 
        this.VisibleCheckBox.Dock = System.Windows.Forms.DockStyle.Bottom;
        this.VisibleCheckBox.Enabled = false;
        this.VisibleCheckBox.Name = "VisibleCheckBox";
        this.VisibleCheckBox.Size = new System.Drawing.Size(400, 24);
        this.VisibleCheckBox.TabIndex = 1;
        this.VisibleCheckBox.Text = "Channel visible";
        this.VisibleCheckBox.UseVisualStyleBackColor = true;
        this.VisibleCheckBox.CheckedChanged += new System.EventHandler(this.VisibleCheckBox_CheckedChanged);
        // 
        // picturesPanel
        // 
        this.picturesPanel.AutoScroll = true;
        this.picturesPanel.Dock = System.Windows.Forms.DockStyle.Right;
        this.picturesPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
        this.picturesPanel.Name = "picturesPanel";
        this.picturesPanel.Size = new System.Drawing.Size(530, 400);
        this.picturesPanel.TabIndex = 2;
        this.picturesPanel.Visible = false;
        this.picturesPanel.WrapContents = false;
        // 
        // ZoneChannelAliasesControl
        // 
        this.Controls.Add(this.ZonesChannelsTree);
        this.Controls.Add(this.VisibleCheckBox);
        this.Controls.Add(this.picturesPanel);
        this.Name = "ZoneChannelAliasesControl";
        this.Size = new System.Drawing.Size(940, 400);
        this.ResumeLayout(false);
    }

    #endregion

    public System.Windows.Forms.TreeView ZonesChannelsTree;
    public System.Windows.Forms.CheckBox VisibleCheckBox;
    private System.Windows.Forms.FlowLayoutPanel picturesPanel;
}
