/*
 * Lets the user choose which groups of imported gateway settings are copied onto the current
 * settings. The "all settings" radio button and the group check boxes are kept mutually exclusive
 * by the two change handlers. On import, each public field of the imported object is copied to the
 * current object's field of the same name when AllowImportField allows its group, and the dialog
 * result becomes OK. The current settings are changed in place, so the caller sees the result
 * through the object it passed in.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using TurboVUi;

namespace GALRITIX
{
    public partial class ImportForm : Form
    {
        private GALRITIXSetSettings importedSettings;
        private GALRITIXGetSettingsResponse currentSettings;

        public ImportForm()
        {
            InitializeComponent();
        }

        public ImportForm(GALRITIXSetSettings importedSettings, GALRITIXGetSettingsResponse currentSettings, bool EnhancedUIAvailable, bool EnhancedUILicensed)
            : this()
        {
            this.importedSettings = importedSettings;
            this.currentSettings = currentSettings;

            // Starts unchecked; it is hidden when the feature is unavailable and disabled when it
            // is not licensed.
            this.enhancedUICheckbox.Checked = false;
            this.enhancedUICheckbox.Visible = EnhancedUIAvailable;
            this.enhancedUICheckbox.Enabled = EnhancedUILicensed;
        }

        private void allSettings_CheckedChanged(object sender, EventArgs e)
        {
            if (allSettings.Checked)
            {
                // Clearing the boxes fires generalCheckbox_CheckedChanged for each of them, and
                // that handler restores allSettings once none are checked; the line after the loop
                // reasserts it anyway.
                foreach (CheckBox cb in Controls.OfType<CheckBox>())
                {
                    cb.Checked = false;
                }
                allSettings.Checked = true;
            }
        }

        private void generalCheckbox_CheckedChanged(object sender, EventArgs e)
        {
            // Any checked box switches off "all settings", and clearing the last one switches it
            // back on, so one import mode is always selected.
            if (Controls.OfType<CheckBox>().Any(c => c.Checked))
                allSettings.Checked = false;
            else if (Controls.OfType<CheckBox>().All(c => !c.Checked))
                allSettings.Checked = true;
        }

        private void importButton_Click(object sender, EventArgs e)
        {
            foreach (FieldInfo field in importedSettings.GetType().GetFields(BindingFlags.Public | BindingFlags.Instance))
            {
                FieldInfo currentField = currentSettings.GetType().GetField(field.Name);
                // The group attribute is read from the current-settings field, not the imported
                // one. Same-named fields must have compatible types, or SetValue throws.
                if (currentField != null && AllowImportField(currentField))
                {
                    object val = field.GetValue(importedSettings);
                    currentField.SetValue(currentSettings, val);
                }
            }

            DialogResult = DialogResult.OK;
        }

        private bool AllowImportField(FieldInfo field)
        {
            // With "all settings", untagged fields and every group except INTERNAL are imported.
            // Otherwise untagged fields are skipped, INTERNAL never passes, and each other group
            // follows its own box; for example, a field tagged ACCOUNTS passes only if
            // accountsCheckbox is checked. A group not handled here throws.
            ImportSettingGroupAttribute attrib = field.GetCustomAttributes(typeof(ImportSettingGroupAttribute), true).FirstOrDefault() as ImportSettingGroupAttribute;

            if (allSettings.Checked)
            {
                if (attrib == null)
                    return true;

                return attrib.SettingsGroup != ImportSettingGroup.INTERNAL;
            }

            if (attrib == null)
                return false;

            if (attrib.SettingsGroup == ImportSettingGroup.INTERNAL)
                return false;
            
            if (attrib.SettingsGroup == ImportSettingGroup.GENERAL)
                return generalCheckbox.Checked;
            
            if (attrib.SettingsGroup == ImportSettingGroup.ACCOUNTS)
                return accountsCheckbox.Checked;

            if (attrib.SettingsGroup == ImportSettingGroup.RADIO_ALIAS)
                return radioAliasesCheckbox.Checked;

            if (attrib.SettingsGroup == ImportSettingGroup.ZONE_CHAN)
                return zoneChanCheckbox.Checked;

            if (attrib.SettingsGroup == ImportSettingGroup.ENHANCED_UI)
                return enhancedUICheckbox.Checked;

            throw new Exception("Unknown import setting group: " + attrib.SettingsGroup.ToString());
        }
    }
}
