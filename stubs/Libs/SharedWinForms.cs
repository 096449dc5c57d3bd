// Stand-in for the maker's "SharedWinForms" library (not available): the Windows Forms ISystem
// adapter that ClientAttachmentManager hands to the gateway client.
using TurboVUi;

namespace SharedWinForms;

public class WindowsSystemAdapter : ISystem
{
}
