using Shared;
using System;
using System.Linq;
using System.Net.Http;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Timer = System.Threading.Timer;
using TurboVUi;
using GALRITIX.Attachments;
namespace GALRITIX
{
    public partial class SettingsForm : Form
    {

        private bool UseFrameSizeFeature
        {
            get
            {
                bool result = false;
                // Frame sizing counts as in use only when a frame size above 0 ms is selected; the
                // 0 ms item means it is off.
                if ((rtpCboFrameSize.SelectedItem != null) && ((RTPFrameSize) rtpCboFrameSize.SelectedItem).FrameSizeMs > 0)
                {
                    result = true;
                }
                return result;
            }
        }

        private void DisplayGALRITIXSettings(GALRITIXGetSettingsResponse resp, ImageFetcher imageFetcher)
        {
            EnhancedUIAvailable = resp.EnhancedUIAvailable;
            EnhancedUILicensed = resp.EnhancedUILicensed;
            
            lastDisplayedSettings = resp;
            
            // radioType is copied before the version-based rewrite further down, and
            // GetGALRITIXSettingsFromForm sends this copied value back.
            radioType = resp.RadioType;
            // The tabs are rebuilt from scratch on every display, so their order is the order of
            // the Add calls below. A tab whose feature is absent simply never comes back. Focus
            // moves to the tab strip first: Mono fails to clear pages that hold the focused control.
            ActiveControl = tabControl;
            tabControl.TabPages.Clear();
            tabControl.TabPages.Add(generalTab);

            if (!string.IsNullOrWhiteSpace(resp.LicenseKey))
            {
                tabControl.TabPages.Add(licenseKeyTab);
            }

            if (resp.WUServiceEnabled == true)
            {
                this.tabControl.TabPages.Add(this.osUpdatesTab);
                this.wuStatus.Text = resp.WUState;
                this.wuLastInstall.Text = resp.WULastInstallationSuccessDate.ToString();
                this.wuLastSearch.Text = resp.WULastSearchSuccessDate.ToString();
                this.wuAvailUpdates.Text = resp.WUAvailableUpdates.ToString();
                this.wuDownloadInstall.Enabled = (resp.WUAvailableUpdates > 0);
            }

            this.windowsProductName.Text = resp.OsProductName.ToString();
            this.windowsVersionNumber.Text = resp.OsVersion.ToString();
            this.windowsLicenseStatus.Text = resp.OsLicenseStatus.ToString();

            // The accounts tab appears only when the device returns at least one account. A single
            // account the control rejects is skipped rather than aborting the display.
            if (resp.Accounts != null && resp.Accounts.Length > 0)
            {
                tabControl.TabPages.Add(accountsTab);
                accountsCtrl.ClearAccounts();
                foreach (GALRITIXUserAccount acct in resp.Accounts)
                {
                    try
                    {
                        accountsCtrl.AddAccount(acct.User, acct.Pass);
                    }
                    catch { }
                }
            }
            tabControl.TabPages.Add(networkTab);

            if (resp.CanConfigRadioAliases)
            {
                tabControl.TabPages.Add(this.radioAliasesTab);
                radioAliasesCtrl.ClearAliases();
                // Aliases are listed sorted by alias text. This assumes RadioAliases is not null
                // whenever CanConfigRadioAliases is set.
                foreach (GALRITIXRadioAlias alias in resp.RadioAliases.OrderBy((a) => a.RadioAlias))
                {
                    try
                    {
                        radioAliasesCtrl.AddAlias(alias);
                    }
                    catch { }
                }
            }

            zoneChannelAliasesControl1.init(resp, imageFetcher);
            if ((resp.mobileMappingOptionAvailable)
                || (resp.EnhancedUIAvailable)
                || (resp.MobileChannelScanAvailable)
                || (resp.PictureAttachmentsAvailable))
            {
                tabControl.TabPages.Add(talkMobileApp);

                if (resp.mobileMappingOptionAvailable)
                {
                    mobileMappingGroup.Visible = true;
                    if (resp.mobileMappingLicensed)
                    {
                        mobileMappingGroup.Enabled = true;
                        mobileMappingGroup.Text = Strings.MobileMappingOptionLicensed;
                    }
                    else
                    {
                        mobileMappingGroup.Enabled = false;
                        mobileMappingGroup.Text = Strings.MobileMappingOptionUnlicensed;
                    }
                    mobileHighAccuracy.Checked = (resp.MobileMappingMode == MobileMappingMode.High);

                    mobileLowAccuracy.Checked = (resp.MobileMappingMode == MobileMappingMode.Low);
                }
                else
                {
                    mobileMappingGroup.Visible = false;
                }

                if (resp.EnhancedUIAvailable)
                {
                    mobileEnhancedUIGroup.Visible = true;
                    if (resp.EnhancedUILicensed)
                    {
                        mobileEnhancedUIGroup.Enabled = true;
                        mobileEnhancedUIGroup.Text = Strings.MobileEnhancedUILicensed;
                        mobileViewChannelBased.Enabled = true;
                        mobileViewChannelBased.Enabled = true;

                        mobileViewChannelBased.Checked = false;
                        mobileViewSubscriberBased.Checked = false;
                        // Both channel-based modes show as channel-based, but saving always writes
                        // plain ChannelBased, so a ChannelBasedV2 device is written back as
                        // ChannelBased. Any other mode shows as subscriber-based.
                        switch (resp.MobileViewMode)
                        {
                            case MobileViewMode.ChannelBasedV2:
                            case MobileViewMode.ChannelBased:
                                mobileViewChannelBased.Checked = true;
                                break;
                            default:
                                mobileViewSubscriberBased.Checked = true;
                                break;
                        }

                        mobileShowPttButton.Enabled = true;
                        mobileShowPttButton.Checked = !resp.MobileHidePttButton;

                        mobileEnhancedUIGroupChannelSteeringOnly.Visible = true;
                        mobileEnhancedUIGroupChannelSteeringOnly.Enabled = true;
                        // The checkbox is the inverse of the clickable flag: checked means channel
                        // steering only. On save it is inverted back.
                        mobileEnhancedUIGroupChannelSteeringOnly.Checked =
                            !resp.MobileEnhancedScanChannelsClickable;
                    }
                    else
                    {
                        mobileEnhancedUIGroup.Enabled = false;
                        mobileEnhancedUIGroup.Text = Strings.MobileEnhancedUIUnlicensed;
                        mobileViewChannelBased.Enabled = false;
                        mobileViewChannelBased.Enabled = false;
                        // Without a licence the options are forced to subscriber view, the PTT
                        // button shown and steering only. These values are what
                        // GetGALRITIXSettingsFromForm then sends.
                        mobileViewSubscriberBased.Checked = true;
                        mobileViewChannelBased.Checked = false;

                        mobileShowPttButton.Enabled = false;
                        mobileShowPttButton.Checked = true;

                        mobileEnhancedUIGroupChannelSteeringOnly.Visible = false;
                        mobileEnhancedUIGroupChannelSteeringOnly.Enabled = false;
                        mobileEnhancedUIGroupChannelSteeringOnly.Checked = true;
                    }
                }
                else
                {
                    mobileEnhancedUIGroup.Visible = false;
                }

                if (resp.MobileChannelScanAvailable)
                {
                    mobileChannelScanGroup.Visible = true;
                    if (resp.MobileChannelScanLicensed)
                    {
                        mobileChannelScanGroup.Enabled = true;
                        mobileChannelScanGroup.Text = Strings.MobileChannelScanLicensed;
                        mobileChannelScanToggle.Enabled = true;
                        mobileChannelScanToggle.Checked = resp.MobileShowChannelScanButton;
                    }
                    else
                    {
                        mobileChannelScanGroup.Enabled = false;
                        mobileChannelScanGroup.Text = Strings.MobileChannelScanUnlicensed;
                        mobileChannelScanToggle.Enabled = false;
                        mobileChannelScanToggle.Checked = false;
                    }
                }
                else
                {
                    mobileChannelScanGroup.Visible = false;
                }

                if (resp.PictureAttachmentsAvailable)
                {
                    mobilePictureAttachmentsGroup.Visible = true;
                    if (resp.PictureAttachmentsLicensed)
                    {
                        mobilePictureAttachmentsGroup.Enabled = true;
                        mobilePictureAttachmentsGroup.Text = Strings.MobilePictureAttachmentsLicensed;
                        // When licensed, picture attachments are always shown as on and cannot be
                        // changed here. Nothing in GetGALRITIXSettingsFromForm reads this checkbox.
                        mobilePictureAttachmentsCheckbox.Enabled = false;
                        mobilePictureAttachmentsCheckbox.Checked = true;
                    }
                    else
                    {
                        mobilePictureAttachmentsGroup.Enabled = false;
                        mobilePictureAttachmentsGroup.Text = Strings.MobilePictureAttachmentsUnlicensed;
                        mobilePictureAttachmentsCheckbox.Enabled = false;
                        mobilePictureAttachmentsCheckbox.Checked = false;
                    }
                }
                else
                {
                    mobilePictureAttachmentsGroup.Visible = false;
                }
            }

            if (resp.HasRTPOption)
            {
                tabControl.TabPages.Add(RTPTab);
            }

            if (resp.HasMultiSpeakOption)
            {
                tabControl.TabPages.Add(multiSpeakTab);
            }

            if (resp.HasPermPatchFeature)
            {
                tabControl.TabPages.Add(patchPage);
            }

            // The version string is split on dots; missing or non-numeric parts leave majVers,
            // minVers or buildVers unchanged, since TryParse failures are ignored. For "2.5.17"
            // this gives 2, 5 and 17.
            string[] fields = resp.SoftwareVersion.Split('.');
            if (fields.Length >= 1)
            {
                int.TryParse(fields[0], out majVers);
            }
            if (fields.Length >= 2)
            {
                int.TryParse(fields[1], out minVers);
            }
            if (fields.Length >= 3)
            {
                int.TryParse(fields[2], out buildVers);
            }

            if(this.HasAdminWebLogging)
            {
                this.toolStripSeparator3.Visible = true;
                this.openLogAudioAndArchiveFoldersToolStripMenuItem.Visible = true;
                this.openLogAudioAndArchiveFoldersToolStripMenuItem.Enabled = true;
            }
            else
            {
                this.toolStripSeparator3.Visible = false;
                this.openLogAudioAndArchiveFoldersToolStripMenuItem.Visible = false;
                this.openLogAudioAndArchiveFoldersToolStripMenuItem.Enabled = false;
            }

            // Only the first dot-separated field is compared, so "2.0" and "2.9.1" both match "2".
            // A gateway that reports no radio type on a major version 2 is shown and handled as a
            // MOTOTRBO Capacity Plus unit, which also decides the radio tabs added below.
            string sver = resp.SoftwareVersion.Split('.')[0];
            if ((resp.RadioType == RadioConnectionType.RCT_NONE) && (sver == "2"))
            {
                // This changes the response object itself, so lastDisplayedSettings, which holds
                // the same reference, also sees the rewritten radio type. The radioType field was
                // already copied above and keeps RCT_NONE.
                resp.RadioType = RadioConnectionType.RCT_MOTOTRBO_CAPACITY_PLUS;
            }
            radioTypeLbl.Text = resp.RadioType.ToString();

            if (string.IsNullOrEmpty(resp.GatewaySerialNumber) == true)
            {
                serialNumberLbl.Text = "N/A";
            }
            else
            {
                serialNumberLbl.Text = resp.GatewaySerialNumber;
            }

            if (resp.RadioType == RadioConnectionType.RCT_MOTOTRBO_CAPACITY_PLUS)
            {
                tabControl.TabPages.Add(mototrboRadioTab);
                tabControl.TabPages.Add(mototrboZoneChanTab);
                tabControl.TabPages.Add(gpsTab);
            }
            else if (resp.RadioType == RadioConnectionType.RCT_NEXEDGE)
            {
                tabControl.TabPages.Add(nexedgeRadioTab);
                tabControl.TabPages.Add(kenwoodGPSTab);
            }
            else if (resp.RadioType == RadioConnectionType.RCT_L3HARRIS_ANALOG_4WIRE)
            {
                tabControl.TabPages.Add(analog4WireTab);
            }

            {
                importLicenseLbl.Visible = false;
                versLabel.Text = resp.SoftwareVersion;
                operatingSystemLbl.Text = resp.OsProductName;
                nameTxt.Text = resp.Name;

                dispatchPasswordTxt.Text = resp.UserPassword;

                ipaddressTxt.Text = resp.NetworkInfo.IpAddress;
                subnetTxt.Text = resp.NetworkInfo.Subnet;
                gatewayTxt.Text = resp.NetworkInfo.Gateway;
                dhcpCheckBox.Checked = resp.NetworkInfo.DHCP;
                dnsServerTxt.Text = resp.NetworkInfo.DNSServer;
                ntpTextBox.Text = resp.NTPServer;
                // Each NumericUpDown assignment is wrapped on its own because setting a value
                // outside the control's Minimum/Maximum throws. One bad device value then leaves
                // only that control unchanged, and the rest still load.
                try
                {
                    serverPort.Value = resp.ServerPort;
                }
                catch { }
                try
                {
                    minPollRate.Value = resp.GPSMinPollRate;
                }
                catch { }
                try
                {
                    caiNetwork.Value = resp.CAINetwork;
                }
                catch { }
                try
                {
                    caiGroupNetwork.Value = resp.CAIGroupNetwork;
                }
                catch { }
                try
                {
                    arsPort.Value = resp.ARSPort;
                }
                catch { }
                try
                {
                    tmsPort.Value = resp.TMSPort;
                }
                catch { }
                try
                {
                    // The device time is converted to local time for display.
                    // GetGALRITIXSettingsFromForm joins the date and time pickers and converts back to
                    // UTC.
                    timePicker.Value = resp.time.ToLocalTime();
                    datePicker.Value = resp.time.ToLocalTime();
                }
                catch { }

                // A non-empty NTP server selects NTP mode; otherwise manual time is selected. On
                // save, manual mode sends an empty NTP server together with the picked time.
                if (string.IsNullOrEmpty(resp.NTPServer) == false)
                {
                    this.ntpRadioButton.Checked = true;
                }
                else
                {
                    this.setClockRadioButton.Checked = true;
                }

                if (resp.error == GALRITIX_ERROR.GALRITIX_ERROR_RADIO_BUSY)
                {
                    toolStripStatusLabel1.Text = "Radio is busy.";
                }
                else if (resp.error == GALRITIX_ERROR.GALRITIX_ERROR_RADIO_SCANNING)
                {
                    toolStripStatusLabel1.Text = "Radio is scanning.";
                }
                else
                {
                    toolStripStatusLabel1.Text = "";
                }

                GPSEnabled.Checked = resp.GPSEnabled;
                try
                {
                    // The device stores the ARS refresh rate in half-units; the form shows half of
                    // it. A stored 30 appears as 15, and GetGALRITIXSettingsFromForm multiplies by 2
                    // again. An odd stored value like 31 shows as 15.5.
                    ARSRefreshRate.Value = ((decimal)resp.ARSRefreshRate) / 2;
                }
                catch { }

                try
                {
                    ownAnalogFleet.Value = resp.OwnAnalogFleet;
                }
                catch { }
                try
                {
                    ownAnalogId.Value = resp.OwnAnalogId;
                }
                catch { }
                try
                {
                    ownDigitalId.Value = resp.OwnDigitalId;
                }
                catch { }
                try
                {
                    fleetsyncResetTimer.Value = resp.FleetsyncResetTimer;
                }
                catch { }
                try
                {
                    nxdnResetTimer.Value = resp.NxdnResetTimer;
                }
                catch { }
                try
                {
                    receivePttIdWaitTimeoutMs.Value = resp.ReceivePttIdWaitTimeoutMs;
                }
                catch { }
                try
                {
                    analogOnlineStatus.Value = resp.AnalogOnlineStatus;
                }
                catch { }
                try
                {
                    analogOfflineStatus.Value = resp.AnalogOfflineStatus;
                }
                catch { }
                try
                {
                    digitalOnlineStatus.Value = resp.DigitalOnlineStatus;
                }
                catch { }
                try
                {
                    digitalOfflineStatus.Value = resp.DigitalOfflineStatus;
                }
                catch { }
                try
                {
                    digitalHornAlertStatus.Value = resp.DigitalHornAlertStatus;
                }
                catch { }

                nexedgeZoneChanCtrl1.SetZones(resp.NexedgeZones);

                nexedgeGPS.GPSEnabled = resp.GPSEnabled;
                nexedgeGPS.GPSPollInterval = resp.GPSMinPollRate;

                exportedLicenseKey = resp.LicenseKey;

                txActiveState.DataSource = EnumHelper.ToStringList(typeof(IOActiveState));
                rxActiveState.DataSource = EnumHelper.ToStringList(typeof(IOActiveState));

                // The TX active state always shows ActiveLow, whatever the device reports, so
                // saving always sends ActiveLow. RX shows the device value.
                this.txActiveState.Text = EnumHelper.EnumToDescription(IOActiveState.ActiveLow);
                this.rxActiveState.Text = EnumHelper.EnumToDescription(resp.RxActiveState);

                transmitInterupt.Checked = resp.BasicRxTx_TransmitInterrupt;

                enableVOX.Enabled = resp.HasVOXOption;
                enableVOX.Checked = resp.EnableVOX;
                try
                {
                    voxLevel.Value = resp.VOXActicationLevel;
                }
                catch { }
                try
                {
                    voxHangtime.Value = resp.VOXDeactivationHangtime;
                }
                catch { }

                if (resp.SupportsTimeoutTimerSettings)
                {
                    this.transmitTimeout.Visible = true;
                    this.transmitTimeout.Enabled = true;
                    this.transmitTimeoutLabel.Visible = true;
                    this.transmitTimeoutLabel2.Visible = true;
                    this.transmitTimeoutNotification.Visible = true;

                    this.enablePttTimeoutTimer.Visible = true;
                    this.enablePttTimeoutTimer.Enabled = true;

                    this.enableCorTimeoutTimer.Visible = false;
                    this.enableCorTimeoutTimer.Enabled = false;

                    this.pttTimeoutSeconds.Visible = true;
                    this.corTimeoutSeconds.Visible = false;
                    this.pttTimeoutLabel.Visible = true;
                    this.corTimeoutLabel.Visible = false;

                    // A zero or negative timeout from the device is replaced by 180 seconds. The
                    // same fallback is applied on save, so an unset timeout is written back as
                    // 180.
                    if (resp.TransmitTimeout > 0)
                    {
                        try
                        {
                            transmitTimeout.Value = resp.TransmitTimeout;
                        }
                        catch { }
                    }
                    else
                    {
                        transmitTimeout.Value = 180;
                    }
                    enablePttTimeoutTimer.Checked = resp.PttTimeoutTimerEnabled;
                    this.pttTimeoutSeconds.Enabled = resp.PttTimeoutTimerEnabled;
                    this.pttTimeoutNotification.Visible = resp.PttTimeoutTimerEnabled;

                    // A zero or negative PTT timeout falls back to 60 seconds, matching the
                    // fallback on save.
                    if (resp.PttTimeoutTimerSeconds > 0)
                    {
                        try
                        {
                            pttTimeoutSeconds.Value = resp.PttTimeoutTimerSeconds;
                        }
                        catch { }
                    }
                    else
                    {
                        pttTimeoutSeconds.Value = 60;
                    }
                    // The COR timer is hidden and reset here, so on save it is always sent as
                    // disabled with 60 seconds.
                    enableCorTimeoutTimer.Checked = false;
                    corTimeoutSeconds.Value = 60;
                }
                else // The old way...
                {
                    this.transmitTimeout.Visible = false;
                    this.transmitTimeout.Enabled = false;
                    this.transmitTimeoutLabel.Visible = false;
                    this.transmitTimeoutLabel2.Visible = false;
                    this.transmitTimeoutNotification.Visible = false;

                    this.enablePttTimeoutTimer.Visible = false;
                    this.enablePttTimeoutTimer.Enabled = false;

                    this.enableCorTimeoutTimer.Visible = false;
                    this.enableCorTimeoutTimer.Enabled = false;

                    this.pttTimeoutSeconds.Visible = false;
                    this.pttTimeoutNotification.Visible = false;
                    this.corTimeoutSeconds.Visible = false;
                    this.pttTimeoutLabel.Visible = false;
                    this.corTimeoutLabel.Visible = false;
                }

                if (resp.hasSoloLicensesParam)
                {
                    this.clientLicenses.Visible = true;
                    this.clientLicensesMsg.Visible = true;
                    this.clientLicenses.Text = resp.SoloLicenses.ToString();
                }
                else
                {
                    this.clientLicenses.Visible = false;
                    this.clientLicensesMsg.Visible = false;
                }

                // Any failure while parsing RTP settings, such as no destination, a destination
                // without ":" or a non-numeric port, disables RTP on the form. A later save then
                // writes RTP as disabled.
                try
                {
                    # region "RTP Settings"
                    rtpEnabled.Checked = resp.RTPSettings.RTPEnabled;
                    // FirstOrDefault gives null when there are no destinations, and the next line
                    // then throws into the catch below.
                    var rtpdest = resp.RTPSettings.Desintations.FirstOrDefault();
                    var rtpinfo = rtpdest.DestinationIPAndPort.Split(':');
                    rtpAddress.Text = rtpinfo[0];
                    rtpPort.Value = decimal.Parse(rtpinfo[1]);
                    bool bHasAudioSize = resp.HasRTPFrameSizeFeature;
                    // Reserved3 == 1 marks that the destination carries a frame size, held in
                    // Reserved4 in milliseconds.
                    bool bHasAudioSizeSetting = rtpdest.Reserved3 == 1;


                    foreach (RTPFormat item in rtpFormat.Items)
                    {
                        if (item.Format == rtpdest.EncodingType)
                        {
                            rtpFormat.SelectedItem = item;
                            break;
                        }
                    }

                    // Without frame size support the combo stays hidden. Its selected item, if
                    // any, still decides UseFrameSizeFeature on save.
                    if (bHasAudioSize)
                    {
                        foreach (RTPFrameSize item in rtpCboFrameSize.Items)
                        {
                            if (bHasAudioSizeSetting)
                            {
                                if (item.FrameSizeMs == rtpdest.Reserved4) //enabled
                                {
                                    rtpCboFrameSize.SelectedItem = item;
                                    break;
                                }
                            }
                            else
                            {
                                // The item with FrameSizeMs 0 stands for frame sizing being
                                // switched off.
                                if (item.FrameSizeMs == 0) //disabled
                                {
                                    rtpCboFrameSize.SelectedItem = item;
                                    break;
                                }
                            }
                        }
                    }
                    else
                    {
                        frameSizeLabel.Visible = false;
                        rtpCboFrameSize.Visible = false;
                    }
                    # endregion
                }
                catch
                {
                    rtpEnabled.Checked = false;
                }



                multiSpeakCtrl.EnableMultiSpeak = resp.MultiSpeakEnabled;
                multiSpeakCtrl.Url = resp.MultiSpeakUrl;
                multiSpeakCtrl.UserId = resp.MultiSpeakUserId;
                multiSpeakCtrl.Password = resp.MultiSpeakPass;
                multiSpeakCtrl.Version = resp.MultiSpeakVersion;
                multiSpeakCtrl.AllowVersion41 = resp.HasMultiSpeakV4Feature;
                multiSpeakCtrl.AllowVersion410 = resp.HasMultiSpeak_V4_1_0_Feature;

                patchCtrl1.PatchConnections = resp.PermPatchConnections;
                patchCtrl1.SetPatchStatuses(resp.PermPatchStatuses);
            }

            grpLegacyDevices.Visible = false;
        }

        private void SettingsForm_Shown(object sender, EventArgs e)
        {
            // Validation runs once the form is first shown, so controls already filled from the
            // device are checked before any edit.
            controls_Validating();
        }

        private GALRITIXSetSettings GetGALRITIXSettingsFromForm()
        {
            GALRITIXSetSettings iss = new GALRITIXSetSettings();
            iss.RadioType = radioType;
            // Fields the form does not edit are sent with fixed values: no 4-wire mode, a 60 s
            // 4-wire TOT, passive GPS, empty poll and zone lists, and no static interfaces.
            iss.Name = nameTxt.Text;
            iss.AdminPassword = accountsCtrl.AdminPassword;
            iss.UserPassword = dispatchPasswordTxt.Text;
            iss.NetworkInfo = new NetworkInfo(dhcpCheckBox.Checked, ipaddressTxt.Text, subnetTxt.Text, gatewayTxt.Text, dnsServerTxt.Text);
            iss.CAINetwork = Convert.ToByte(caiNetwork.Value);
            iss.CAIGroupNetwork = Convert.ToByte(caiGroupNetwork.Value);
            iss.ARSPort = Convert.ToUInt16(arsPort.Value);
            iss.TMSPort = Convert.ToUInt16(tmsPort.Value);
            iss.Analog4WireMode = false;
            iss.Analog4WireTOT = 60;
            // This reverses the halving done on display: 15 becomes 30. The byte cast means a
            // shown value above 127.5 would not fit after doubling.
            iss.ARSRefreshRate = (byte)(ARSRefreshRate.Value * 2);
            iss.ServerPort = (UInt16)serverPort.Value;
            {
                if (ntpRadioButton.Checked)
                {
                    iss.NTPServer = ntpTextBox.Text;
                }
                else
                {
                    iss.NTPServer = "";
                    iss.time = (datePicker.Value.Date + timePicker.Value.TimeOfDay).ToUniversalTime();
                }
            }
            iss.CanConfigRadioAliases = true;
            iss.RadioAliases = radioAliasesCtrl.GetAllAliases().ToArray();
            iss.Zones = zoneChannelAliasesControl1.getZoneChannelAliasList();
            iss.EnhancedUITitle = zoneChannelAliasesControl1.getEnhancedUITitle();
            iss.EnhancedUIScanGroups = zoneChannelAliasesControl1.getEnhancedUIScanGroups();
            iss.EnhancedUIAttachmentId = zoneChannelAliasesControl1.getEnhancedUIAttachmentId();
            iss.GPSMode = GPS_MODE.GPS_MODE_PASSIVE;
            iss.GPSPollList = new uint[] { };
            // GPS values are taken only for the two radio types that have GPS tabs. Other types
            // leave GPSEnabled and GPSMinPollRate at the GALRITIXSetSettings defaults.
            if (iss.RadioType == RadioConnectionType.RCT_MOTOTRBO_CAPACITY_PLUS)
            {
                iss.GPSEnabled = GPSEnabled.Checked;
                iss.GPSMinPollRate = (UInt16)minPollRate.Value;
            }
            else if (iss.RadioType == RadioConnectionType.RCT_NEXEDGE)
            {
                iss.GPSEnabled = nexedgeGPS.GPSEnabled;
                iss.GPSMinPollRate = (UInt16)nexedgeGPS.GPSPollInterval;
            }
            iss.OwnAnalogFleet = (int)ownAnalogFleet.Value;
            iss.OwnAnalogId = (int)ownAnalogId.Value;
            iss.OwnDigitalId = (int)ownDigitalId.Value;
            iss.FleetsyncResetTimer = (int)fleetsyncResetTimer.Value;
            iss.NxdnResetTimer = (int)nxdnResetTimer.Value;
            iss.ReceivePttIdWaitTimeoutMs = (int)receivePttIdWaitTimeoutMs.Value;
            iss.AnalogOnlineStatus = (int)analogOnlineStatus.Value;
            iss.AnalogOfflineStatus = (int)analogOfflineStatus.Value;
            iss.DigitalOnlineStatus = (int)digitalOnlineStatus.Value;
            iss.DigitalOfflineStatus = (int)digitalOfflineStatus.Value;
            iss.DigitalHornAlertStatus = (int)digitalHornAlertStatus.Value;
            iss.NexedgeZones = new GenericZone[] { };
            // importedLicenseKey is sent rather than the key read from the device, which is kept
            // separately in exportedLicenseKey.
            iss.LicenseKey = importedLicenseKey;
            iss.Accounts = accountsCtrl.GetAllAcounts().Select((itm) => new GALRITIXUserAccount(itm.Name(), itm.Password())).ToArray();

            iss.TxActiveState = EnumHelper.DescriptionToEnum<IOActiveState>(txActiveState.Text);
            iss.RxActiveState = EnumHelper.DescriptionToEnum<IOActiveState>(rxActiveState.Text);

            iss.BasicRxTx_TransmitInterrupt = transmitInterupt.Checked;
            iss.EnableVOX = enableVOX.Checked;
            iss.VOXActicationLevel = (int)voxLevel.Value;
            iss.VOXDeactivationHangtime = (int)voxHangtime.Value;

            // This always claims the timer format, even when the device reported no timer support
            // and the timer controls were hidden.
            iss.SupportsTimeoutTimerSettings = true; // We are doing the new way
            if (transmitTimeout.Value > 0)
            {
                iss.TransmitTimeout = (int)transmitTimeout.Value;
            }
            else
            {
                iss.TransmitTimeout = 180;
            }

            iss.PttTimeoutTimerEnabled = enablePttTimeoutTimer.Checked;
            if (pttTimeoutSeconds.Value > 0)
            {
                iss.PttTimeoutTimerSeconds = (int)pttTimeoutSeconds.Value;
            }
            else
            {
                iss.PttTimeoutTimerSeconds = 60;
            }

            iss.CorTimeoutTimerEnabled = enableCorTimeoutTimer.Checked;
            if (corTimeoutSeconds.Value > 0)
            {
                iss.CorTimeoutTimerSeconds = (int)corTimeoutSeconds.Value;
            }
            else
            {
                iss.CorTimeoutTimerSeconds = 60;
            }

            iss.RTPSettings.RTPEnabled = rtpEnabled.Checked;
            // The destination is rebuilt from the address text and port as "host:port", the same
            // format that is split on ":" when loading.
            var iPAP = rtpAddress.Text + ":" + rtpPort.Value.ToString();
            int periodMs = 0;
            bool useFrameSize = UseFrameSizeFeature;
            if (useFrameSize)
            {
                periodMs = ((RTPFrameSize)rtpCboFrameSize.SelectedItem).FrameSizeMs;
            }

            // With no format selected, PCM u-law is used.
            if (rtpFormat.SelectedItem != null)
            {
                iss.RTPSettings.Desintations = new RTPDestination[] { new RTPDestination(iPAP, ((RTPFormat)rtpFormat.SelectedItem).Format, useFrameSize, periodMs) };
            }
            else
            {
                iss.RTPSettings.Desintations = new RTPDestination[] { new RTPDestination(iPAP, RTPEncodingType.PcmU, useFrameSize, periodMs) };
            }

            iss.MultiSpeakEnabled = multiSpeakCtrl.EnableMultiSpeak;
            iss.MultiSpeakUrl = multiSpeakCtrl.Url;
            iss.MultiSpeakUserId = multiSpeakCtrl.UserId;
            iss.MultiSpeakPass = multiSpeakCtrl.Password;
            iss.MultiSpeakVersion = multiSpeakCtrl.Version;

            iss.PermPatchConnections = this.patchCtrl1.PatchConnections;
            iss.MobileMappingMode = this.mobileHighAccuracy.Checked ?
                MobileMappingMode.High : MobileMappingMode.Low;
            if (this.mobileViewChannelBased.Checked)
            {
                iss.MobileViewMode = MobileViewMode.ChannelBased;
            }
            else
            {
                iss.MobileViewMode = MobileViewMode.SubscriberBased;
            }
            iss.MobileShowChannelScanButton = this.mobileChannelScanToggle.Checked;
            iss.MobileHidePttButton = !this.mobileShowPttButton.Checked;
            iss.MobileEnhancedScanChannelsClickable =
                !this.mobileEnhancedUIGroupChannelSteeringOnly.Checked;

            iss.StaticMOTOTRBOInterfaces = new TurboVUi.RadioNetworkInfo[0];
            return iss;
        }

        private void writeToGatewayToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The settings are written before any restart is offered. The restart prompt depends
            // on _rebootRequired, which is checked only after the write.
            WriteSettingsToGateway(GetGALRITIXSettingsFromForm());
            if (_rebootRequired && System.Windows.Forms.MessageBox.Show(Strings.GALRITIXSettingsRestart, Strings.RestartGALRITIX, MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                RestartGatewayAfterPassword();
            }
        }
    }
}
