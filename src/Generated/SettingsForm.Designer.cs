using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Resources;


namespace Generated.GALRITIX;

/// <summary>
///   The settings form's texts, read from Generated/SettingsForm.resx. Ctiadmin has no entry there: it reads null.
/// </summary>
[GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
[DebuggerNonUserCode]
internal class SettingsForm {
    private static ResourceManager resourceMan;

    private static CultureInfo resourceCulture;

    internal SettingsForm() {
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static ResourceManager ResourceManager {
        get {
            if (resourceMan == null) {
                resourceMan = new ResourceManager("GALRITIX.Generated.SettingsForm", typeof(SettingsForm).Assembly);
            }

            return resourceMan;
        }
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static CultureInfo Culture {
        get => resourceCulture;
        set => resourceCulture = value;
    }

    internal static string AgwFileFilter {
        get => ResourceManager.GetString("AgwFileFilter", resourceCulture);
    }

    internal static string Cannot_import_because_radio_types_are_different__ {
        get => ResourceManager.GetString("Cannot_import_because_radio_types_are_different__", resourceCulture);
    }

    internal static string Cannot_save_uninitialised_or_invalid_data_ {
        get => ResourceManager.GetString("Cannot_save_uninitialised_or_invalid_data_", resourceCulture);
    }

    internal static string Communication_error_Invalid_response_from_gateway_ {
        get => ResourceManager.GetString("Communication_error_Invalid_response_from_gateway_", resourceCulture);
    }

    internal static string Communication_error_with_gateway_ {
        get => ResourceManager.GetString("Communication_error_with_gateway_", resourceCulture);
    }

    internal static string Contact_VELTATIA_support_for_access {
        get => ResourceManager.GetString("Contact_VELTATIA_support_for_access", resourceCulture);
    }

    internal static string Ctiadmin {
        get => ResourceManager.GetString("Ctiadmin", resourceCulture);
    }

    internal static string DHCPMessage {
        get => ResourceManager.GetString("DHCPMessage", resourceCulture);
    }

    internal static string Error_IP_address_class {
        get => ResourceManager.GetString("Error_IP_address_class", resourceCulture);
    }

    internal static string Export_Failed {
        get => ResourceManager.GetString("Export_Failed", resourceCulture);
    }

    internal static string Export_license_string_ {
        get => ResourceManager.GetString("Export_license_string_", resourceCulture);
    }

    internal static string GALRITIXFileFilter {
        get => ResourceManager.GetString("GALRITIXFileFilter", resourceCulture);
    }

    internal static string Gateway_did_not_respond_ {
        get => ResourceManager.GetString("Gateway_did_not_respond_", resourceCulture);
    }

    internal static string Gateway_update_successful_ {
        get => ResourceManager.GetString("Gateway_update_successful_", resourceCulture);
    }

    internal static string Import_Failed {
        get => ResourceManager.GetString("Import_Failed", resourceCulture);
    }

    internal static string Incorrect_password_ {
        get => ResourceManager.GetString("Incorrect_password_", resourceCulture);
    }

    internal static string Not_enabled_for_this_gateway_type_ {
        get => ResourceManager.GetString("Not_enabled_for_this_gateway_type_", resourceCulture);
    }

    internal static string Password_incorrect_or_gateway_is_restarting__Last_error_ {
        get => ResourceManager.GetString("Password_incorrect_or_gateway_is_restarting__Last_error_", resourceCulture);
    }

    internal static string Please_enter_a_NTP_server_address_ {
        get => ResourceManager.GetString("Please_enter_a_NTP_server_address_", resourceCulture);
    }

    internal static string Please_enter_a_name_for_this_device_ {
        get => ResourceManager.GetString("Please_enter_a_name_for_this_device_", resourceCulture);
    }

    internal static string Please_enter_a_valid_IP_address_ {
        get => ResourceManager.GetString("Please_enter_a_valid_IP_address_", resourceCulture);
    }

    internal static string Setting_of_60_seconds_or_more_is_advised_ {
        get => ResourceManager.GetString("Setting_of_60_seconds_or_more_is_advised_", resourceCulture);
    }

    internal static string System_cannot_be_found {
        get => ResourceManager.GetString("System_cannot_be_found", resourceCulture);
    }

    internal static string The_gateway_restart_failed {
        get => ResourceManager.GetString("The_gateway_restart_failed", resourceCulture);
    }

    internal static string The_gateway_will_now_be_restarted_ {
        get => ResourceManager.GetString("The_gateway_will_now_be_restarted_", resourceCulture);
    }

    internal static string Unable_to_read_file_ {
        get => ResourceManager.GetString("Unable_to_read_file_", resourceCulture);
    }

    internal static string Unable_to_write_file_ {
        get => ResourceManager.GetString("Unable_to_write_file_", resourceCulture);
    }

    internal static string Unknown_error_ {
        get => ResourceManager.GetString("Unknown_error_", resourceCulture);
    }

    internal static string WarningPollMessage {
        get => ResourceManager.GetString("WarningPollMessage", resourceCulture);
    }

    internal static string Wrong_password_ {
        get => ResourceManager.GetString("Wrong_password_", resourceCulture);
    }

    internal static string LogUrlFormat {
        get => ResourceManager.GetString("LogUrlFormat", resourceCulture);
    }

    internal static string LogFolderPath {
        get => ResourceManager.GetString("LogFolderPath", resourceCulture);
    }
}
