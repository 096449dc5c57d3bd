using System.CodeDom.Compiler;
using System.Configuration;


namespace GALRITIX.Properties;

[GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.4.0.0")]
internal sealed class Settings : ApplicationSettingsBase {
    private static Settings defaultInstance;

    public static Settings Default {
        get => defaultInstance;
    }

    public Settings() {
    }

    static Settings() {
        defaultInstance = (Settings)Synchronized(new Settings());
    }
}
