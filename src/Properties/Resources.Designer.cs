using System.Reflection;
using System.Diagnostics;
using System.Resources;
using System.Runtime.CompilerServices;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Globalization;
using System.Drawing;


namespace GALRITIX.Properties;

/// <summary>
///   A strongly-typed resource class, for looking up localized strings, etc.
/// </summary>
[GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
[DebuggerNonUserCode]
internal class Resources {
    private static ResourceManager resourceMan;

    private static CultureInfo resourceCulture;

    internal Resources() {
    }

    /// <summary>
    ///   Returns the cached ResourceManager instance used by this class.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static ResourceManager ResourceManager {
        get {
            if (resourceMan == null) {
                resourceMan = new ResourceManager("GALRITIX.Properties.Resources", typeof(Resources).Assembly);
            }

            return resourceMan;
        }
    }

    /// <summary>
    ///   Overrides the current thread's CurrentUICulture property for all
    ///   resource lookups using this strongly typed resource class.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static CultureInfo Culture {
        get => resourceCulture;
        set => resourceCulture = value;
    }

    internal static Bitmap NeedsReload {
        get => (Bitmap)ResourceManager.GetObject("NeedsReload", resourceCulture);
    }

    internal static Bitmap Picture {
        get => (Bitmap)ResourceManager.GetObject("Picture", resourceCulture);
    }

    internal static Icon warningIcon {
        get => (Icon)ResourceManager.GetObject("warningIcon", resourceCulture);
    }
}
