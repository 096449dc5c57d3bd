using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;


namespace GALRITIX;

/// <summary>
/// An ErrorProvider that remembers which controls hold an error, so that a form can ask whether
/// any is left before it writes.
/// </summary>
public class ErrorProviderEx : ErrorProvider {
    private readonly HashSet<Control> controlsWithError = new HashSet<Control>();

    public ErrorProviderEx(IContainer container) : base(container) {
    }

    public new void SetError(Control control, string value) {
        base.SetError(control, value);
        if (string.IsNullOrEmpty(value)) {
            controlsWithError.Remove(control);
        } else {
            controlsWithError.Add(control);
        }
    }

    public bool HasErrors() {
        return controlsWithError.Count > 0;
    }
}
