using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX.Attachments;
using IPAddressControlLib;
using Shared;
using TurboVUi;

namespace GALRITIX
{
    public partial class SettingsForm : Form
    {
        private void WriteSettingsToGateway(GALRITIXSetSettings settings)
        {
            // Validation runs again right before writing. The error state then reflects the
            // current field values, not whatever the last timer tick or focus change left behind.
            controls_Validating();
            // Any error on errorProvider1 blocks the write. Entries on warningProvider, such as
            // poll rate, DHCP and PTT timeout advice, do not block it.
            if (!errorProvider1.HasErrors())
            {
                LoginPasswordForm loginForm = new LoginPasswordForm();
                if (DialogResult.OK == loginForm.ShowDialog())
                {
                    // A null response means the gateway never replied. A non-null response still
                    // has to be checked for error codes before it counts as a success.
                    GALRITIXSetSettingsResponse response = StaticGalritixProtocol.Instance.SetSettings(this.targetIp, this.targetMac, loginForm.Password, settings);
                    if (response != null)
                    {
                        if( response.error == GALRITIX_ERROR.INVALID_PASSWORD)
                        {
                            MessageBox.Show(Generated.GALRITIX.SettingsForm.Incorrect_password_, "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        else if (response.error == GALRITIX_ERROR.INVALID_MAC)
                        {
                            MessageBox.Show(Generated.GALRITIX.SettingsForm.System_cannot_be_found, "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        else if (response.error == GALRITIX_ERROR.NO_RESPONSE)
                        {
                            MessageBox.Show(Generated.GALRITIX.SettingsForm.Communication_error_with_gateway_, "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        else if (response.error == GALRITIX_ERROR.NONE)
                        {
                            // A successful write has sent the imported licence, so the "imported"
                            // marker is hidden.
                            importLicenseLbl.Visible = false; // In case we imported a license from file
                            MessageBox.Show(Generated.GALRITIX.SettingsForm.Gateway_update_successful_, "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.None);
                        }
                        else
                        {
                            MessageBox.Show(Generated.GALRITIX.SettingsForm.Unknown_error_ + response.error.ToString(), "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                    }
                    else
                    {
                        MessageBox.Show(Generated.GALRITIX.SettingsForm.Gateway_did_not_respond_, "GALRITIX", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                }
            }
            else
            {
                DisplayError(Generated.GALRITIX.SettingsForm.Cannot_save_uninitialised_or_invalid_data_);
            }
        }

        private void ReadLicenseSettings()
        {
            LoginPasswordForm loginForm = new LoginPasswordForm();
            if (DialogResult.OK == loginForm.ShowDialog())
            {
                String password = loginForm.Password;

                GALRITIXGetSettingsResponse response = StaticGalritixProtocol.Instance.GetSettings(this.targetIp, this.targetMac, password,
                    true);

                if (response == null)
                {
                    DisplayError(Generated.GALRITIX.SettingsForm.Gateway_did_not_respond_);
                }
                else
                {
                    this.windowsProductName.Text = response.OsProductName;
                    this.windowsVersionNumber.Text = response.OsVersion;
                    this.windowsLicenseStatus.Text = response.OsLicenseStatus;
                }

                // The protocol keeps the last password it used. Clearing it straight after the
                // call keeps the password from lingering in the singleton.
                StaticGalritixProtocol.Instance.ResetLastPass(); // don't securely retain password
            }
        }

        private void refreshToolStripMenuItem_Click(object sender, EventArgs e)
        {
            toolStripStatusLabel1.Text = "";
            GALRITIXGetSettingsResponse response = StaticGalritixProtocol.Instance.GetSettings(targetIp, this.targetMac, true);

            // The address, MAC and password have to be read before ResetLastPass below, because
            // the reset clears the stored password. ImageFetcher gets these copied values, not the
            // singleton's state.
            string ip = StaticGalritixProtocol.Instance.Lastip;
            string mac = StaticGalritixProtocol.Instance.Lastmac;
            string password = StaticGalritixProtocol.Instance.Lastpassword;

            StaticGalritixProtocol.Instance.ResetLastPass();  //  don't securely retain password

            ImageFetcher imageFetcher = new ImageFetcher(ip, mac, ICUCONSTANTS.TURBOUISERVER_USERNAME, password);
            refreshScreen(response, imageFetcher);
        }

        private void refreshScreen(GALRITIXGetSettingsResponse resp, ImageFetcher imageFetcher)
        {
            // A null response means the gateway is unreachable, so writing is disabled. Writing is
            // only turned back on once a response has been displayed without throwing.
            if (resp == null)
            {
                DisplayError(Generated.GALRITIX.SettingsForm.Communication_error_Invalid_response_from_gateway_);
                this.writeSettingsToolStripMenuItem1.Enabled = false;
            }
            else if (resp.error == GALRITIX_ERROR.INVALID_PASSWORD)
            {
                // For a wrong password, the write menu's enabled state is left as it was, and no
                // settings are shown.
                DisplayError(Generated.GALRITIX.SettingsForm.Wrong_password_);
            }
            else
            {
                // Any exception while filling the controls is treated as a malformed gateway
                // response. The form stays open with writing disabled.
                try
                {
                    DisplayGALRITIXSettings(resp, imageFetcher);
                    this.writeSettingsToolStripMenuItem1.Enabled = true;
                }
                catch
                {
                    DisplayError(Generated.GALRITIX.SettingsForm.Communication_error_Invalid_response_from_gateway_);
                    this.writeSettingsToolStripMenuItem1.Enabled = false;
                }
                // Validation runs after the display, so error icons match the values just loaded
                // from the gateway.
                controls_Validating();
            }
        }

        private void closeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void panel1_MouseMove(object sender, MouseEventArgs e)
        {
            Control c = (Control)sender;
            // Only controls registered in descriptionHash show help text. Moving over anything
            // else clears the label.
            if (c != null && descriptionHash.ContainsKey(c))
            {
                // The label is rewritten only when the hovered control changes, not on every mouse
                // move.
                if (lastControlDescription != c)
                {
                    lastControlDescription = c;
                    this.descriptionLabel.Text = descriptionHash[c];
                }
            }
            else
            {
                lastControlDescription = null;
                this.descriptionLabel.Text = "";
            }
        }


        private void control_MouseMove(object sender, MouseEventArgs e)
        {
            // MouseEventArgs coordinates are relative to the child control. Adding its Left and
            // Top turns them into the parent's coordinate space before relaying, so the shared
            // handler sees the same position the panel would.
            Control c = (Control)sender;
            // relay to panel mousemove
            panel1_MouseMove(c, new MouseEventArgs(e.Button, e.Clicks, e.X + c.Left, e.Y + c.Top, e.Delta));
        }

        private void dhcpCheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // With DHCP on, the gateway gets its addressing automatically, so the static address
            // fields are greyed out. Their errors are cleared in controls_Validating.
            this.ipaddressTxt.Enabled = !this.dhcpCheckBox.Checked;
            this.subnetTxt.Enabled = !this.dhcpCheckBox.Checked;
            this.gatewayTxt.Enabled = !this.dhcpCheckBox.Checked;
            this.dnsServerTxt.Enabled = !this.dhcpCheckBox.Checked;
            if (this.dhcpCheckBox.Checked)
            {
                this.warningProvider.SetError(this.dhcpCheckBox, Generated.GALRITIX.SettingsForm.DHCPMessage);
            }
            else
            {
                this.warningProvider.SetError(this.dhcpCheckBox, "");
            }
            controls_Validating();
        }

        private void controls_Validating(object sender, CancelEventArgs e)
        {
            controls_Validating();
        }

        private void controls_Validating()
        {

            // Blinking is turned off because validation also runs on a timer. Otherwise the icons
            // would restart their blink on every tick.
            this.errorProvider1.BlinkStyle = ErrorBlinkStyle.NeverBlink;
            if (this.nameTxt.Text.Trim() == "")
            {
                errorProvider1.SetError(this.nameTxt, Generated.GALRITIX.SettingsForm.Please_enter_a_name_for_this_device_);
            }
            else
            {
                errorProvider1.SetError(this.nameTxt, "");
            }
            // The NTP address is required only when ntpRadioButton (NTP mode) is selected. Manual
            // date and time mode needs no server.
            if (ntpRadioButton.Checked && String.IsNullOrEmpty(this.ntpTextBox.Text.Trim()))
            {
                errorProvider1.SetError(this.ntpTextBox, Generated.GALRITIX.SettingsForm.Please_enter_a_NTP_server_address_);
            }
            else
            {
                errorProvider1.SetError(this.ntpTextBox, "");
            }
            if (!dhcpCheckBox.Checked)
            {
                if (ValidateIPAddressCtrl(this.ipaddressTxt, false, true) &&
                    ValidateIPAddressCtrl(this.subnetTxt, false, false) &&
                    ValidateIPAddressCtrl(this.gatewayTxt, true, true) &&
                    ValidateIPAddressCtrl(this.dnsServerTxt, true, true))
                {

                }
            }
            else
            {
                errorProvider1.SetError(this.ipaddressTxt, "");
                errorProvider1.SetError(this.subnetTxt, "");
                errorProvider1.SetError(this.gatewayTxt, "");
                errorProvider1.SetError(this.dnsServerTxt, "");
            }

            // The poll rate is only advised to be one of these values. For example, 90 shows a
            // warning but does not stop the write.
            List<int> validPolls = new List<int>(new int[] { 30, 60, 120, 240, 480 });
            if (validPolls.Contains((int)this.minPollRate.Value))
            {
                warningProvider.SetError(minPollRate, "");
            }
            else
            {
                warningProvider.SetError(minPollRate, Generated.GALRITIX.SettingsForm.WarningPollMessage);
            }
            
        }


        private bool ValidateIPAddressCtrl(IPAddressControl ipctrl, bool isAllowedNull, bool checkFirstOctetRange)
        {
            string error = "";
            // An empty control, or one holding only zeros, counts as "not entered". That is
            // accepted only when isAllowedNull is true, as for the gateway and DNS.
            if ((ipctrl.Text == null) || (ipctrl.Text == "") || (ipctrl.Text == "0.0.0.0") || (ipctrl.Text == "0.00.00.00"))
            {
                if (!isAllowedNull)
                    error = Generated.GALRITIX.SettingsForm.Please_enter_a_valid_IP_address_;
            }
            else
            {
                try
                {
                    byte[] ipbytes = System.Net.IPAddress.Parse(ipctrl.Text).GetAddressBytes();
                    if(checkFirstOctetRange)
                    {
                        if (ipbytes[0] < 1 || ipbytes[0] > 223)
                            error = Generated.GALRITIX.SettingsForm.Error_IP_address_class;
                    }
                }
                catch
                {
                    // Any text that IPAddress.Parse rejects gets the generic invalid-address
                    // message.
                    error = Generated.GALRITIX.SettingsForm.Please_enter_a_valid_IP_address_;
                }
            }

            errorProvider1.SetError(ipctrl, error);
            // An empty error string means the control passed. SetError with an empty string also
            // clears any icon that was showing.
            return error == "";
        }
        private void GPSEnabled_CheckedChanged(object sender, EventArgs e)
        {
            this.GPSEnablePanel.Enabled = this.GPSEnabled.Checked;
        }


        private void setClockRadioButton_CheckedChanged(object sender, EventArgs e)
        {
            this.ntpTextBox.Enabled = this.ntpRadioButton.Checked;
            this.datePicker.Enabled = !this.ntpRadioButton.Checked;
            this.timePicker.Enabled = !this.ntpRadioButton.Checked;
        }

        private void linkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            GPSConfigHelp gpshelp = new GPSConfigHelp();
            gpshelp.ShowDialog();
        }

        private void validateTimer_Tick(object sender, EventArgs e)
        {
            controls_Validating();
        }

        private void exportLicense_Click(object sender, EventArgs e)
        {
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.DefaultExt = ".txt";
            dlg.FileName = "gw_license.txt";
            dlg.AddExtension = true;
            dlg.Title = Generated.GALRITIX.SettingsForm.Export_license_string_;
            if (dlg.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    System.IO.File.WriteAllText(dlg.FileName, this.exportedLicenseKey);
                }
                catch
                {
                    MessageBox.Show(Generated.GALRITIX.SettingsForm.Unable_to_write_file_, Generated.GALRITIX.SettingsForm.Export_Failed, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        private void importLicense_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            if (dlg.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    importedLicenseKey = File.ReadAllText(dlg.FileName);
                    // The key is only held in memory here. It reaches the gateway with the next
                    // successful settings write, which hides this label again.
                    this.importLicenseLbl.Visible = true;
                }
                catch
                {
                    MessageBox.Show(Generated.GALRITIX.SettingsForm.Unable_to_read_file_, Generated.GALRITIX.SettingsForm.Import_Failed, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        private void rtpEnabled_CheckedChanged(object sender, EventArgs e)
        {
            this.rtpGroup.Enabled = this.rtpEnabled.Checked;
        }

        private void exportToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                GALRITIXSetSettings galritixSetting = this.GetGALRITIXSettingsFromForm();
                string saveFileName = string.Format("{0}_{1}_ICUsettings", galritixSetting.Name, galritixSetting.NetworkInfo.IpAddress);
                SaveFileDialog dlg = new SaveFileDialog();
                dlg.FileName = saveFileName;
                dlg.DefaultExt = ".txt";
                dlg.Filter = "TurboVUI Device Settings Files (.txt)|*.txt";

                if (dlg.ShowDialog(this) == DialogResult.OK)
                {
                    FileSettingsSerializer.SaveSettings(galritixSetting, dlg.FileName);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void importToolStripMenuItem_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.DefaultExt = ".txt";
            dlg.Filter = "TurboVUI Device Settings Files (.txt)|*.txt";
            if (dlg.ShowDialog(this) == DialogResult.OK)
            {
                GALRITIXSetSettings export = new GALRITIXSetSettings();
                FileSettingsSerializer.LoadSettings(dlg.FileName, export);
                // Settings can only be imported onto a gateway with the same radio type as the one
                // currently displayed.
                if (export.RadioType != this.lastDisplayedSettings.RadioType)
                {
                    MessageBox.Show(this, Generated.GALRITIX.SettingsForm.Cannot_import_because_radio_types_are_different__);
                    return;
                }
                ImportForm importform = new ImportForm(export, this.lastDisplayedSettings, this.EnhancedUIAvailable, this.EnhancedUILicensed);
                if (importform.ShowDialog(this) == DialogResult.OK)
                {
                    // The display is refreshed from lastDisplayedSettings with no image fetcher.
                    // Nothing is sent to the gateway until the user writes.
                    DisplayGALRITIXSettings(this.lastDisplayedSettings, null);
                }
            }
        }


        private void wuDownloadInstall_Click(object sender, EventArgs e)
        {
            GALRITIXSetSettings settings = GetGALRITIXSettingsFromForm();
            // The ordinary write path carries the action flag together with the current form
            // values. The same password prompt and validation therefore apply.
            settings.WUDownloadAndInstallUpdates = true;
            WriteSettingsToGateway(settings);
        }

        private void restartGateway_Click(object sender, EventArgs e)
        {
            GALRITIXSetSettings settings = GetGALRITIXSettingsFromForm();
            settings.RestartGateway = true;
            WriteSettingsToGateway(settings);
        }

        private void refreshLicenseStatus_Click(object sender, EventArgs e)
        {
            ReadLicenseSettings();
        }

        private void enableVOX_CheckedChanged(object sender, EventArgs e)
        {
            // With VOX on, audio level starts transmission, so the RX active-state input is
            // disabled and the VOX level and hang time become editable.
            this.rxActiveState.Enabled = !this.enableVOX.Checked;
            this.voxLevel.Enabled = this.enableVOX.Checked;
            this.voxHangtime.Enabled = this.enableVOX.Checked;
        }

        private void restartGatewayToolStripMenuItem_Click(object sender, EventArgs e)
        {
            this.RestartGatewayAfterPassword();
        }

        private void RestartGatewayAfterPassword()
        {           
            LoginPasswordForm loginForm = new LoginPasswordForm();
            if (DialogResult.OK == loginForm.ShowDialog())
            {
                if (StaticGalritixProtocol.Instance.ResetGateway(this.targetIp, this.targetMac, loginForm.Password))
                {
                    // A successful restart makes any pending reboot-required state out of date.
                    this._rebootRequired = false;
                    MessageBox.Show(this, Generated.GALRITIX.SettingsForm.The_gateway_will_now_be_restarted_);                   
                }
                else
                {
                    MessageBox.Show(this, Generated.GALRITIX.SettingsForm.The_gateway_restart_failed);
                }
            }        
        }

        private void openLogFolderToolStripMenuItem_Click(object sender, EventArgs e)
        {

            // Logs are only available from TurboVUiServer gateways.
            if (this.lastDisplayedSettings.SystemType == SystemType.TurboVUiServer)
            {
                LoginPasswordForm loginForm = new LoginPasswordForm();
                if (DialogResult.OK == loginForm.ShowDialog())
                {
                    this.DisplayShowLogsForm(loginForm.Password, false);
                }
            }
            else
            {
                MessageBox.Show(this, Generated.GALRITIX.SettingsForm.Not_enabled_for_this_gateway_type_);
            }
        }
     
        private void openLogAudioAndArchiveFoldersToolStripMenuItem_Click(object sender, EventArgs e)
        {
            if (this.lastDisplayedSettings.SystemType == SystemType.TurboVUiServer)
            {
                LoginPasswordForm password = new LoginPasswordForm();
                if (DialogResult.OK == password.ShowDialog())
                {
                    if (badPasswordCount == 0 && password.Password == Generated.GALRITIX.SettingsForm.Ctiadmin)
                    {
                        this.DisplayShowLogsForm(password.Password, true);
                    }
                    else
                    {
                        badPasswordCount++;
                        MessageBox.Show(this, Generated.GALRITIX.SettingsForm.Contact_VELTATIA_support_for_access);
                    }
                }
            }
            else
            {
                MessageBox.Show(this, Generated.GALRITIX.SettingsForm.Not_enabled_for_this_gateway_type_);
            }

        }

        private void DisplayShowLogsForm(string password, bool useAdminPort)
        {
            int defaultPortIndex = 1;
            string port = ":" + ICUCONSTANTS.TURBOUI_SERVER_PORT;
            // The admin port is used only when it is both requested and supported by the gateway.
            // Otherwise the standard server port and index 1 are kept.
            if (useAdminPort && this.HasAdminWebLogging)
            {
                port = ":" + ICUCONSTANTS.TURBOUI_SERVER_ADMIN_PORT;
                defaultPortIndex = 2; 
            }
            string defaultLogURL = string.Format(Generated.GALRITIX.SettingsForm.LogUrlFormat, this.targetIp, port, Generated.GALRITIX.SettingsForm.LogFolderPath);
            
            ShowLogsForm logForm = new ShowLogsForm(this.targetIp, this.targetMac, password, defaultLogURL, defaultPortIndex);
            logForm.ShowDialog(this);  
            
        }

        private void upgradeFirmware_Click(object sender, EventArgs e)
        {
            LoginPasswordForm pdlg = new LoginPasswordForm();
            if (pdlg.ShowDialog(this) == DialogResult.OK)
            {               
                string password = pdlg.Password;
                OpenFileDialog dlg = new OpenFileDialog();
                // The file filter follows the system type. For any other type, the dialog opens
                // with no filter.
                if (this.lastDisplayedSettings.SystemType == SystemType.GALRITIX)
                {
                    dlg.Filter = Generated.GALRITIX.SettingsForm.GALRITIXFileFilter;
                }
                else if (this.lastDisplayedSettings.SystemType == SystemType.TurboVUiServer)
                {
                    dlg.Filter = Generated.GALRITIX.SettingsForm.AgwFileFilter;
                }
                if (dlg.ShowDialog() == DialogResult.OK)
                {
                    string filename = dlg.FileName;
                    TurboVUiEndPoint endPoint = new TurboVUiEndPoint(System.Net.IPAddress.Parse(this.lastDisplayedSettings.NetworkInfo.IpAddress), this.lastDisplayedSettings.ServerPort);
                    // The using block disposes the client after the upgrade dialog closes, or
                    // after the failure message.
                    using (TurboVUi_Gateway_Client client = new TurboVUi_Gateway_Client(LICENSE_TYPE.ALPHA_B, endPoint, ICUCONSTANTS.TURBOUISERVER_USERNAME, password, null, new NullAudio(),null))
                    {
                        client.DispatchLicenseIdInst = "GALRITIX";
                        // Version checking is switched off so the upgrade client can connect even
                        // to a gateway whose firmware version differs.
                        client.override_ignoreVersion = true;
                        client.Connect();
                        // Connect does not block until login completes. The two-second wait gives
                        // the login time to finish before IsConnected is checked.
                        System.Threading.Thread.Sleep(2000);
                        if (client.IsConnected())
                        {
                            UpgradeGatewayForm upDlg = new UpgradeGatewayForm(new TurboVUi_Gateway_Client[] { client }, password, filename);
                            upDlg.ShowDialog();
                        }
                        else
                        {
                            MessageBox.Show(this, Generated.GALRITIX.SettingsForm.Password_incorrect_or_gateway_is_restarting__Last_error_ + client.LoginReply.response.ToString());
                        }
                    }
                }
            }
        }

        private void enablePttTimeoutTimer_CheckedChanged(object sender, EventArgs e)
        {
            // Any change to the PTT timeout sets the reboot-required flag. It is cleared only
            // after a successful restart.
            this._rebootRequired = true;  // any change is noted
            this.pttTimeoutSeconds.Enabled = this.enablePttTimeoutTimer.Checked;
            this.validatePttTimeoutTimer();
        }

        private void pttTimeoutSeconds_ValueChanged(object sender, EventArgs e)
        {
            this._rebootRequired = true;
            this.validatePttTimeoutTimer();
        }

        private void validatePttTimeoutTimer()
        {
            this.pttTimeoutNotification.Visible = this.enablePttTimeoutTimer.Checked;

            // Below 60 seconds only a warning is shown, and only while the timer is enabled.
            // Unchecking it clears the warning.
            if ( this.enablePttTimeoutTimer.Checked && this.pttTimeoutSeconds.Value < 60 )
            {
                warningProvider.SetError(this.pttTimeoutSeconds, Generated.GALRITIX.SettingsForm.Setting_of_60_seconds_or_more_is_advised_);
            }
            else
            {
                warningProvider.SetError(this.pttTimeoutSeconds, "");
            }
        }

        private void transmitTimeout_ValueChanged(object sender, EventArgs e)
        {
             if (this.transmitTimeout.Value < 60)
            {
                warningProvider.SetError(this.transmitTimeout, Generated.GALRITIX.SettingsForm.Setting_of_60_seconds_or_more_is_advised_);
            }
            else
            {
                warningProvider.SetError(this.transmitTimeout, "");
            }
        }

        private void rtpFormat_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.setStandardFrameRate();
        }

        private void setStandardFrameRate()
        {
            // A default frame size is picked only when the frame-size feature is in use and no
            // meaningful size is chosen yet. An empty Description counts as none chosen.
            if (this.rtpFormat.SelectedItem != null && this.UseFrameSizeFeature)
            {
                if (this.rtpCboFrameSize.SelectedItem == null || ((RTPFrameSize)this.rtpCboFrameSize.SelectedItem).Description == "")
                {
                    switch ( ((RTPFormat)this.rtpFormat.SelectedItem).Format )
                    {
                        case RTPEncodingType.ULAW:
                        case RTPEncodingType.G722:
                        case RTPEncodingType.BV32:
                        case RTPEncodingType.ALAW:                        
                        case RTPEncodingType.PCM16:
                        case RTPEncodingType.Opus20K_40ms:
                            {
                                // For these codecs the frame-size list moves to its second entry.
                                // Any other codec keeps the current selection.
                                this.rtpCboFrameSize.SelectedIndex = 1;
                            }
                            break;
                        default:
                            {
                                // Leave at default           
                            }
                            break;   
                    }
                }
            }
        }
    }
}
