using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Resources;


namespace GALRITIX;

/// <summary>
///   The settings tool's texts, read from Strings.resx.
/// </summary>
[GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
[DebuggerNonUserCode]
internal class Strings {
    private static ResourceManager resourceMan;

    private static CultureInfo resourceCulture;

    internal Strings() {
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static ResourceManager ResourceManager {
        get {
            if (resourceMan == null) {
                resourceMan = new ResourceManager("GALRITIX.Strings", typeof(Strings).Assembly);
            }

            return resourceMan;
        }
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static CultureInfo Culture {
        get => resourceCulture;
        set => resourceCulture = value;
    }

    internal static string GALRITIXSettingsRestart {
        get => ResourceManager.GetString("GALRITIXSettingsRestart", resourceCulture);
    }

    internal static string RestartGALRITIX {
        get => ResourceManager.GetString("RestartGALRITIX", resourceCulture);
    }

    internal static string MobileMappingOptionLicensed {
        get => ResourceManager.GetString("MobileMappingOptionLicensed", resourceCulture);
    }

    internal static string MobileMappingOptionUnlicensed {
        get => ResourceManager.GetString("MobileMappingOptionUnlicensed", resourceCulture);
    }

    internal static string MobileEnhancedUILicensed {
        get => ResourceManager.GetString("MobileEnhancedUILicensed", resourceCulture);
    }

    internal static string MobileEnhancedUIUnlicensed {
        get => ResourceManager.GetString("MobileEnhancedUIUnlicensed", resourceCulture);
    }

    internal static string MobileChannelScanLicensed {
        get => ResourceManager.GetString("MobileChannelScanLicensed", resourceCulture);
    }

    internal static string MobileChannelScanUnlicensed {
        get => ResourceManager.GetString("MobileChannelScanUnlicensed", resourceCulture);
    }

    internal static string MobilePictureAttachmentsLicensed {
        get => ResourceManager.GetString("MobilePictureAttachmentsLicensed", resourceCulture);
    }

    internal static string MobilePictureAttachmentsUnlicensed {
        get => ResourceManager.GetString("MobilePictureAttachmentsUnlicensed", resourceCulture);
    }
}
