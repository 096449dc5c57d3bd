using System.Windows.Forms;
using TurboVUi;


namespace GALRITIX; 

internal class TreeNodeEnhancedChan : TreeNode {
    public EnhancedUIScanChannel enhancedUIScanChannel;

    public TreeNodeEnhancedChan(EnhancedUIScanChannel enhancedUIScanChannel) {
        this.enhancedUIScanChannel = enhancedUIScanChannel;
        Name = enhancedUIScanChannel.name;
    }

    /// <summary>
    /// Hides TreeNode.Name so the tree text and the underlying channel name always change together
    /// through this setter.
    /// </summary>
    public string Name {
        get => enhancedUIScanChannel.name;
        set {
            enhancedUIScanChannel.name = value;
            base.Name = value;
            Text = value;
        }
    }
}
