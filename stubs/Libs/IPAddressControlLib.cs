// Stand-in for IPAddressControlLib (an IPv4 address box, not available): a text box whose Text is
// the dotted address, with the designer properties that SettingsForm sets.
using System.Windows.Forms;

namespace IPAddressControlLib;

public class IPAddressControl : TextBox
{
    /// <summary>Whether Tab moves between the four parts; this plain box has no parts.</summary>
    public bool AllowInternalTab { get; set; }

    public bool AutoHeight
    {
        get => AutoSize;
        set => AutoSize = value;
    }

    /// <summary>The dotted address; an address with no digits at all ("..." or blanks) reads as "".</summary>
    public override string Text
    {
        get => base.Text.Replace(".", "").Trim() == "" ? "" : base.Text.Trim();
        set => base.Text = value;
    }
}
