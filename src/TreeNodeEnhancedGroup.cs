using System.Windows.Forms;
using GALRITIX.Attachments;
using TurboVUi;


namespace GALRITIX; 

public class TreeNodeEnhancedGroup : TreeNode {
    public EnhancedUIScanGroup scanGroup;
    public ImageAttachment imageAttachment;

    public TreeNodeEnhancedGroup(EnhancedUIScanGroup scanGroup) {
        this.scanGroup = scanGroup;
        Name = scanGroup.name;
    }

    /// <summary>
    /// Hides TreeNode.Name, so the node key always mirrors the scan group's name; the setter also
    /// keeps the node text and any attached image title in step.
    /// </summary>
    public string Name {
        get => scanGroup.name;
        set {
            scanGroup.name = value;
            base.Name = value;
            if (imageAttachment != null) {
                imageAttachment.Title = value;
            }

            Text = value;
        }
    }
}
