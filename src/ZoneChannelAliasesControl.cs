/*
 * Shows a gateway's zones and channels in one editable tree, plus a title node with its scan
 * groups and their channels when the enhanced UI is available. init keeps the response's own zone,
 * channel and scan group objects in node Tags or wrapper nodes. Label edits and the visibility
 * checkbox therefore write into those objects, and the get methods return the same arrays. When
 * picture attachments are available and licensed, init also adds a picture control for the title
 * and for each scan group. The attachment IDs are then read back from those controls.
 */
using System.Windows.Forms;
using GALRITIX.Attachments;
using TurboVUi;


namespace GALRITIX; 

/// <summary>
/// The MOTOTRBO zones and channels by alias, and the enhanced UI title and scan groups with their
/// pictures. Labels are edited in place; the edits go into the settings objects that init was given.
/// </summary>
public partial class ZoneChannelAliasesControl : UserControl {
    public bool EnhancedUIAvailable { get; set; }
    public bool EnhancedUILicensed { get; set; }
    public string EnhancedUITitle { get; set; }
    public bool PictureAttachmentsAvailable { get; set; }
    public bool PictureAttachmentsLicensed { get; set; }
    public EnhancedUIScanGroup[] scanGroups { get; set; }
    public GALRITIXZone[] Zones { get; set; }

    private AttachmentID enhancedUIAttachmentId;
    private ImageAttachment titleImage;
    private TreeNode titleNode;

    public ZoneChannelAliasesControl() {
        InitializeComponent();
    }

    /// <summary>
    /// init can be called again with a new response: the tree, the picture controls and the title
    /// references from the previous call are dropped first.
    /// </summary>
    public void init(GALRITIXGetSettingsResponse resp, ImageFetcher imageFetcher) {
        EnhancedUIAvailable = resp.EnhancedUIAvailable;
        EnhancedUILicensed = resp.EnhancedUILicensed;
        EnhancedUITitle = resp.EnhancedUITitle;
        PictureAttachmentsAvailable = resp.PictureAttachmentsAvailable;
        PictureAttachmentsLicensed = resp.PictureAttachmentsLicensed;
        scanGroups = resp.EnhancedUIScanGroups;
        Zones = resp.Zones;
        enhancedUIAttachmentId = resp.EnhancedUIAttachmentId;

        ZonesChannelsTree.Nodes.Clear();
        // Disposing a control removes it from its parent, so each pass shrinks the panel by one
        // control.
        while (picturesPanel.Controls.Count > 0) {
            picturesPanel.Controls[0].Dispose();
        }
        titleImage = null;
        titleNode = null;

        // Null arrays in the response are treated as empty, both here and for the channels and
        // scan groups below.
        foreach (GALRITIXZone zone in Zones ?? new GALRITIXZone[0]) {
            TreeNode zoneNode = new TreeNode(zone.Alias) { Tag = zone };
            foreach (GALRITIXChannel chan in zone.Channels ?? new GALRITIXChannel[0]) {
                zoneNode.Nodes.Add(new TreeNode(chan.Alias) { Tag = chan });
            }
            ZonesChannelsTree.Nodes.Add(zoneNode);
        }

        bool pictures = PictureAttachmentsAvailable && PictureAttachmentsLicensed;
        // The title node is added whenever the enhanced UI is available, even when it is
        // unlicensed; BeforeLabelEdit then blocks editing it.
        if (EnhancedUIAvailable) {
            titleNode = new TreeNode(EnhancedUITitle);
            if (pictures) {
                titleImage = new ImageAttachment(enhancedUIAttachmentId, 0, imageFetcher, true, EnhancedUITitle, "Enhanced UI title");
                picturesPanel.Controls.Add(titleImage);
            }
            // The title picture takes order 0, and scan group pictures are numbered from 1. The
            // counter advances only when a group gets a picture.
            int orderIndex = 1;
            foreach (EnhancedUIScanGroup group in scanGroups ?? new EnhancedUIScanGroup[0]) {
                TreeNodeEnhancedGroup groupNode = new TreeNodeEnhancedGroup(group);
                if (pictures) {
                    groupNode.imageAttachment = new ImageAttachment(group.attachmentId, orderIndex++, imageFetcher, true, group.name, "Scan group");
                    picturesPanel.Controls.Add(groupNode.imageAttachment);
                }
                foreach (EnhancedUIScanChannel chan in group.channels ?? new EnhancedUIScanChannel[0]) {
                    groupNode.Nodes.Add(new TreeNodeEnhancedChan(chan));
                }
                titleNode.Nodes.Add(groupNode);
            }
            ZonesChannelsTree.Nodes.Add(titleNode);
        }
        picturesPanel.Visible = pictures;
        ZonesChannelsTree.ExpandAll();
        // Called with no event arguments so the checkbox matches whatever is selected after the
        // rebuild.
        ZonesChannelsTree_AfterSelect(ZonesChannelsTree, null);
    }

    public GALRITIXZone[] getZoneChannelAliasList() {
        return Zones;
    }

    public string getEnhancedUITitle() {
        return EnhancedUITitle;
    }

    public EnhancedUIScanGroup[] getEnhancedUIScanGroups() {
        if (titleNode != null) {
            foreach (TreeNode node in titleNode.Nodes) {
                TreeNodeEnhancedGroup groupNode = (TreeNodeEnhancedGroup)node;
                if (groupNode.imageAttachment != null) {
                    // Copies each picture control's current ID into its scan group. The cast holds
                    // because init adds only TreeNodeEnhancedGroup nodes under the title.
                    groupNode.scanGroup.attachmentId = groupNode.imageAttachment.AttachmentId;
                }
            }
        }
        return scanGroups;
    }

    public AttachmentID getEnhancedUIAttachmentId() {
        // Without a title picture, this returns the ID from the last init unchanged.
        return titleImage != null ? titleImage.AttachmentId : enhancedUIAttachmentId;
    }

    private bool isEnhancedUINode(TreeNode node) {
        // Matches the title, its scan groups (children) and their channels (grandchildren). Zone
        // and channel nodes are top-level or children of top-level zone nodes, so they never
        // match.
        return titleNode != null && (node == titleNode || node.Parent == titleNode || node.Parent?.Parent == titleNode);
    }

    private void ZonesChannelsTree_BeforeLabelEdit(object sender, NodeLabelEditEventArgs e) {
        // Without the licence, enhanced UI labels are read-only; zone and channel aliases stay
        // editable.
        if (isEnhancedUINode(e.Node) && !EnhancedUILicensed) {
            e.CancelEdit = true;
        }
    }

    private void ZonesChannelsTree_AfterLabelEdit(object sender, NodeLabelEditEventArgs e) {
        // A null label means the edit was cancelled or left unchanged.
        if (e.Label == null) {
            return;
        }
        // Each node kind stores the label into what it stands for. The title updates
        // EnhancedUITitle and its picture, wrapper nodes update their Name, and zone and channel
        // nodes update the object in their Tag.
        if (e.Node == titleNode) {
            EnhancedUITitle = e.Label;
            if (titleImage != null) {
                titleImage.Title = e.Label;
            }
        } else if (e.Node is TreeNodeEnhancedGroup groupNode) {
            groupNode.Name = e.Label;
        } else if (e.Node is TreeNodeEnhancedChan chanNode) {
            chanNode.Name = e.Label;
        } else if (e.Node.Tag is GALRITIXZone zone) {
            zone.Alias = e.Label;
        } else if (e.Node.Tag is GALRITIXChannel chan) {
            chan.Alias = e.Label;
        }
    }

    private void ZonesChannelsTree_AfterSelect(object sender, TreeViewEventArgs e) {
        // Only channel nodes enable the checkbox; for any other node, or no selection, it is
        // unchecked and disabled.
        GALRITIXChannel chan = ZonesChannelsTree.SelectedNode?.Tag as GALRITIXChannel;
        VisibleCheckBox.Enabled = chan != null;
        VisibleCheckBox.Checked = chan != null && chan.Visible;
    }

    private void VisibleCheckBox_CheckedChanged(object sender, System.EventArgs e) {
        // Setting Checked in AfterSelect also raises this handler, which writes the channel's own
        // value back, so nothing changes.
        if (ZonesChannelsTree.SelectedNode?.Tag is GALRITIXChannel chan) {
            chan.Visible = VisibleCheckBox.Checked;
        }
    }
}
