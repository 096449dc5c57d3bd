using System.Windows.Forms;
namespace GALRITIX
{
    partial class SettingsForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SettingsForm));
            fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            closeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            settingsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            refreshToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            writeToGatewayToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            statusStrip1 = new System.Windows.Forms.StatusStrip();
            toolStripStatusLabel1 = new ToolStripStatusLabel();
            toolStripStatusLabel2 = new ToolStripStatusLabel();
            fileToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            saveToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            loadToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            closeToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            gatewayToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            readToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            writeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            fileToolStripMenuItem2 = new System.Windows.Forms.ToolStripMenuItem();
            saveToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            loadToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            closeToolStripMenuItem2 = new System.Windows.Forms.ToolStripMenuItem();
            gatewayToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            readSettingsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            validateTimer = new System.Windows.Forms.Timer(components);
            splitContainer1 = new System.Windows.Forms.SplitContainer();
            panel1 = new System.Windows.Forms.Panel();
            tabControl = new System.Windows.Forms.TabControl();
            generalTab = new System.Windows.Forms.TabPage();
            tableLayoutPanel4 = new System.Windows.Forms.TableLayoutPanel();
            label17 = new System.Windows.Forms.Label();
            versLabel = new System.Windows.Forms.Label();
            setClockRadioButton = new System.Windows.Forms.RadioButton();
            ntpRadioButton = new System.Windows.Forms.RadioButton();
            panel2 = new System.Windows.Forms.Panel();
            timePicker = new System.Windows.Forms.DateTimePicker();
            datePicker = new System.Windows.Forms.DateTimePicker();
            ntpTextBox = new System.Windows.Forms.TextBox();
            label2 = new System.Windows.Forms.Label();
            nameTxt = new System.Windows.Forms.TextBox();
            label33 = new System.Windows.Forms.Label();
            radioTypeLbl = new System.Windows.Forms.Label();
            label34 = new System.Windows.Forms.Label();
            serialNumberLbl = new System.Windows.Forms.Label();
            upgradeFirmware = new System.Windows.Forms.Button();
            label47 = new System.Windows.Forms.Label();
            operatingSystemLbl = new System.Windows.Forms.Label();
            licenseKeyTab = new System.Windows.Forms.TabPage();
            clientLicenses = new System.Windows.Forms.Label();
            clientLicensesMsg = new System.Windows.Forms.Label();
            importLicenseLbl = new System.Windows.Forms.Label();
            exportLicense = new System.Windows.Forms.Button();
            importLicense = new System.Windows.Forms.Button();
            osUpdatesTab = new System.Windows.Forms.TabPage();
            tableLayoutPanel5 = new System.Windows.Forms.TableLayoutPanel();
            label38 = new System.Windows.Forms.Label();
            label40 = new System.Windows.Forms.Label();
            label41 = new System.Windows.Forms.Label();
            wuLastSearch = new System.Windows.Forms.Label();
            label43 = new System.Windows.Forms.Label();
            wuStatus = new System.Windows.Forms.Label();
            wuLastInstall = new System.Windows.Forms.Label();
            wuAvailUpdates = new System.Windows.Forms.Label();
            wuDownloadInstall = new System.Windows.Forms.Button();
            restartGateway = new System.Windows.Forms.Button();
            label45 = new System.Windows.Forms.Label();
            label46 = new System.Windows.Forms.Label();
            label44 = new System.Windows.Forms.Label();
            windowsProductName = new System.Windows.Forms.Label();
            windowsVersionNumber = new System.Windows.Forms.Label();
            windowsLicenseStatus = new System.Windows.Forms.Label();
            refreshLicenseStatus = new System.Windows.Forms.Button();
            networkTab = new System.Windows.Forms.TabPage();
            serverPort = new System.Windows.Forms.NumericUpDown();
            label3 = new System.Windows.Forms.Label();
            label18 = new System.Windows.Forms.Label();
            label4 = new System.Windows.Forms.Label();
            label5 = new System.Windows.Forms.Label();
            dhcpCheckBox = new System.Windows.Forms.CheckBox();
            dnsServerTxt = new IPAddressControlLib.IPAddressControl();
            gatewayTxt = new IPAddressControlLib.IPAddressControl();
            subnetTxt = new IPAddressControlLib.IPAddressControl();
            ipaddressTxt = new IPAddressControlLib.IPAddressControl();
            accountsTab = new System.Windows.Forms.TabPage();
            groupBox4 = new System.Windows.Forms.GroupBox();
            dispatchPasswordTxt = new System.Windows.Forms.TextBox();
            label10 = new System.Windows.Forms.Label();
            groupBox1 = new System.Windows.Forms.GroupBox();
            accountsCtrl = new GALRITIX.AccountsCtrl();
            talkMobileApp = new System.Windows.Forms.TabPage();
            mobilePictureAttachmentsGroup = new System.Windows.Forms.GroupBox();
            label49 = new System.Windows.Forms.Label();
            mobilePictureAttachmentsCheckbox = new System.Windows.Forms.CheckBox();
            mobileChannelScanGroup = new System.Windows.Forms.GroupBox();
            label48 = new System.Windows.Forms.Label();
            mobileChannelScanToggle = new System.Windows.Forms.CheckBox();
            mobileEnhancedUIGroup = new System.Windows.Forms.GroupBox();
            mobileEnhancedUIGroupChannelSteeringOnly = new System.Windows.Forms.CheckBox();
            mobileShowPttButton = new System.Windows.Forms.CheckBox();
            groupBox8 = new System.Windows.Forms.GroupBox();
            mobileViewChannelBased = new System.Windows.Forms.RadioButton();
            mobileViewSubscriberBased = new System.Windows.Forms.RadioButton();
            mobileMappingGroup = new System.Windows.Forms.GroupBox();
            mobileLowAccuracy = new System.Windows.Forms.RadioButton();
            mobileHighAccuracy = new System.Windows.Forms.RadioButton();
            label36 = new System.Windows.Forms.Label();
            label35 = new System.Windows.Forms.Label();
            radioAliasesTab = new System.Windows.Forms.TabPage();
            radioAliasesCtrl = new GALRITIX.AliasesCtrl();
            mototrboRadioTab = new System.Windows.Forms.TabPage();
            grpLegacyDevices = new System.Windows.Forms.GroupBox();
            label50 = new System.Windows.Forms.Label();
            label13 = new System.Windows.Forms.Label();
            staticRadioLabel4 = new System.Windows.Forms.Label();
            staticRadioIp4 = new IPAddressControlLib.IPAddressControl();
            staticRadioLabel3 = new System.Windows.Forms.Label();
            staticRadioIp3 = new IPAddressControlLib.IPAddressControl();
            staticRadioLabel2 = new System.Windows.Forms.Label();
            staticRadioIp2 = new IPAddressControlLib.IPAddressControl();
            staticRadioLabel1 = new System.Windows.Forms.Label();
            staticRadioIp1 = new IPAddressControlLib.IPAddressControl();
            transmitTimeoutNotification = new System.Windows.Forms.Label();
            transmitTimeoutLabel2 = new System.Windows.Forms.Label();
            transmitTimeout = new System.Windows.Forms.NumericUpDown();
            transmitTimeoutLabel = new System.Windows.Forms.Label();
            label20 = new System.Windows.Forms.Label();
            ARSRefreshRate = new System.Windows.Forms.NumericUpDown();
            label19 = new System.Windows.Forms.Label();
            label8 = new System.Windows.Forms.Label();
            label9 = new System.Windows.Forms.Label();
            label7 = new System.Windows.Forms.Label();
            caiGroupNetwork = new System.Windows.Forms.NumericUpDown();
            tmsPort = new System.Windows.Forms.NumericUpDown();
            label6 = new System.Windows.Forms.Label();
            arsPort = new System.Windows.Forms.NumericUpDown();
            caiNetwork = new System.Windows.Forms.NumericUpDown();
            mototrboZoneChanTab = new System.Windows.Forms.TabPage();
            zoneChannelAliasesControl1 = new ZoneChannelAliasesControl();
            gpsTab = new System.Windows.Forms.TabPage();
            gpsHelpLink = new System.Windows.Forms.LinkLabel();
            GPSEnablePanel = new System.Windows.Forms.Panel();
            label14 = new System.Windows.Forms.Label();
            label22 = new System.Windows.Forms.Label();
            minPollRate = new System.Windows.Forms.NumericUpDown();
            pollRateLabel = new System.Windows.Forms.Label();
            GPSEnabled = new System.Windows.Forms.CheckBox();
            nexedgeRadioTab = new System.Windows.Forms.TabPage();
            groupNxdnExtras = new System.Windows.Forms.GroupBox();
            tableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
            checkUseCallAckTrunked = new System.Windows.Forms.CheckBox();
            checkUseCallAckConventional = new System.Windows.Forms.CheckBox();
            groupBox3 = new System.Windows.Forms.GroupBox();
            tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            analogOnlineStatus = new System.Windows.Forms.NumericUpDown();
            label26 = new System.Windows.Forms.Label();
            label27 = new System.Windows.Forms.Label();
            label28 = new System.Windows.Forms.Label();
            lbl = new System.Windows.Forms.Label();
            label30 = new System.Windows.Forms.Label();
            analogOfflineStatus = new System.Windows.Forms.NumericUpDown();
            digitalOnlineStatus = new System.Windows.Forms.NumericUpDown();
            digitalOfflineStatus = new System.Windows.Forms.NumericUpDown();
            digitalHornAlertStatus = new System.Windows.Forms.NumericUpDown();
            groupBox2 = new System.Windows.Forms.GroupBox();
            tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            label37 = new System.Windows.Forms.Label();
            ownAnalogFleet = new System.Windows.Forms.NumericUpDown();
            label15 = new System.Windows.Forms.Label();
            label21 = new System.Windows.Forms.Label();
            label23 = new System.Windows.Forms.Label();
            label24 = new System.Windows.Forms.Label();
            label25 = new System.Windows.Forms.Label();
            ownAnalogId = new System.Windows.Forms.NumericUpDown();
            ownDigitalId = new System.Windows.Forms.NumericUpDown();
            fleetsyncResetTimer = new System.Windows.Forms.NumericUpDown();
            nxdnResetTimer = new System.Windows.Forms.NumericUpDown();
            receivePttIdWaitTimeoutMs = new System.Windows.Forms.NumericUpDown();
            nexedgeZoneChan = new System.Windows.Forms.TabPage();
            nexedgeZoneChanCtrl1 = new GALRITIX.NexedgeZoneCtrl();
            analog4WireTab = new System.Windows.Forms.TabPage();
            groupBox6 = new System.Windows.Forms.GroupBox();
            tableLayoutPanel7 = new System.Windows.Forms.TableLayoutPanel();
            corTimeoutLabel = new System.Windows.Forms.Label();
            voxLevel = new System.Windows.Forms.NumericUpDown();
            enableVOX = new System.Windows.Forms.CheckBox();
            rxActiveState = new System.Windows.Forms.ComboBox();
            label12 = new System.Windows.Forms.Label();
            label39 = new System.Windows.Forms.Label();
            label42 = new System.Windows.Forms.Label();
            voxHangtime = new System.Windows.Forms.NumericUpDown();
            enableCorTimeoutTimer = new System.Windows.Forms.CheckBox();
            corTimeoutSeconds = new System.Windows.Forms.NumericUpDown();
            groupBox5 = new System.Windows.Forms.GroupBox();
            tableLayoutPanel6 = new System.Windows.Forms.TableLayoutPanel();
            pttTimeoutSeconds = new System.Windows.Forms.NumericUpDown();
            pttTimeoutLabel = new System.Windows.Forms.Label();
            transmitInterupt = new System.Windows.Forms.CheckBox();
            txActiveState = new System.Windows.Forms.ComboBox();
            label11 = new System.Windows.Forms.Label();
            enablePttTimeoutTimer = new System.Windows.Forms.CheckBox();
            pttTimeoutNotification = new System.Windows.Forms.Label();
            RTPTab = new System.Windows.Forms.TabPage();
            label32 = new System.Windows.Forms.Label();
            rtpGroup = new System.Windows.Forms.GroupBox();
            frameSizeLabel = new System.Windows.Forms.Label();
            rtpCboFrameSize = new System.Windows.Forms.ComboBox();
            rtpFormat = new System.Windows.Forms.ComboBox();
            label31 = new System.Windows.Forms.Label();
            label29 = new System.Windows.Forms.Label();
            rtpPort = new System.Windows.Forms.NumericUpDown();
            rtpAddress = new IPAddressControlLib.IPAddressControl();
            rtpEnabled = new System.Windows.Forms.CheckBox();
            kenwoodGPSTab = new System.Windows.Forms.TabPage();
            nexedgeGPS = new Nexedge.NexedgeGPS();
            multiSpeakTab = new System.Windows.Forms.TabPage();
            multiSpeakCtrl = new GALRITIX.MultiSpeakCtrl();
            patchPage = new System.Windows.Forms.TabPage();
            patchCtrl1 = new GALRITIX.PatchCtrl();
            label1 = new System.Windows.Forms.Label();
            menuStrip1 = new System.Windows.Forms.MenuStrip();
            fileToolStripMenuItem3 = new System.Windows.Forms.ToolStripMenuItem();
            importToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            exportToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            closeToolStripMenuItem3 = new System.Windows.Forms.ToolStripMenuItem();
            gatewayToolStripMenuItem2 = new System.Windows.Forms.ToolStripMenuItem();
            readSettingsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            writeSettingsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            restartGatewayToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            openLogFolderToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            openLogAudioAndArchiveFoldersToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            descriptionLabel = new Label();
            errorProvider1 = new ErrorProviderEx(components);
            warningProvider = new ErrorProviderEx(components);
            statusStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)splitContainer1).BeginInit();
            splitContainer1.Panel1.SuspendLayout();
            splitContainer1.Panel2.SuspendLayout();
            splitContainer1.SuspendLayout();
            panel1.SuspendLayout();
            tabControl.SuspendLayout();
            generalTab.SuspendLayout();
            tableLayoutPanel4.SuspendLayout();
            panel2.SuspendLayout();
            licenseKeyTab.SuspendLayout();
            osUpdatesTab.SuspendLayout();
            tableLayoutPanel5.SuspendLayout();
            networkTab.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)serverPort).BeginInit();
            accountsTab.SuspendLayout();
            groupBox4.SuspendLayout();
            groupBox1.SuspendLayout();
            talkMobileApp.SuspendLayout();
            mobilePictureAttachmentsGroup.SuspendLayout();
            mobileChannelScanGroup.SuspendLayout();
            mobileEnhancedUIGroup.SuspendLayout();
            groupBox8.SuspendLayout();
            mobileMappingGroup.SuspendLayout();
            radioAliasesTab.SuspendLayout();
            mototrboRadioTab.SuspendLayout();
            grpLegacyDevices.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)transmitTimeout).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ARSRefreshRate).BeginInit();
            ((System.ComponentModel.ISupportInitialize)caiGroupNetwork).BeginInit();
            ((System.ComponentModel.ISupportInitialize)tmsPort).BeginInit();
            ((System.ComponentModel.ISupportInitialize)arsPort).BeginInit();
            ((System.ComponentModel.ISupportInitialize)caiNetwork).BeginInit();
            mototrboZoneChanTab.SuspendLayout();
            gpsTab.SuspendLayout();
            GPSEnablePanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)minPollRate).BeginInit();
            nexedgeRadioTab.SuspendLayout();
            groupNxdnExtras.SuspendLayout();
            tableLayoutPanel3.SuspendLayout();
            groupBox3.SuspendLayout();
            tableLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)analogOnlineStatus).BeginInit();
            ((System.ComponentModel.ISupportInitialize)analogOfflineStatus).BeginInit();
            ((System.ComponentModel.ISupportInitialize)digitalOnlineStatus).BeginInit();
            ((System.ComponentModel.ISupportInitialize)digitalOfflineStatus).BeginInit();
            ((System.ComponentModel.ISupportInitialize)digitalHornAlertStatus).BeginInit();
            groupBox2.SuspendLayout();
            tableLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)ownAnalogFleet).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ownAnalogId).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ownDigitalId).BeginInit();
            ((System.ComponentModel.ISupportInitialize)fleetsyncResetTimer).BeginInit();
            ((System.ComponentModel.ISupportInitialize)nxdnResetTimer).BeginInit();
            ((System.ComponentModel.ISupportInitialize)receivePttIdWaitTimeoutMs).BeginInit();
            nexedgeZoneChan.SuspendLayout();
            analog4WireTab.SuspendLayout();
            groupBox6.SuspendLayout();
            tableLayoutPanel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)voxLevel).BeginInit();
            ((System.ComponentModel.ISupportInitialize)voxHangtime).BeginInit();
            ((System.ComponentModel.ISupportInitialize)corTimeoutSeconds).BeginInit();
            groupBox5.SuspendLayout();
            tableLayoutPanel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)pttTimeoutSeconds).BeginInit();
            RTPTab.SuspendLayout();
            rtpGroup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)rtpPort).BeginInit();
            kenwoodGPSTab.SuspendLayout();
            multiSpeakTab.SuspendLayout();
            patchPage.SuspendLayout();
            menuStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)errorProvider1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)warningProvider).BeginInit();
            SuspendLayout();
            // 
            // fileToolStripMenuItem
            // 
            fileToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { closeToolStripMenuItem });
            fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            fileToolStripMenuItem.Size = new System.Drawing.Size(35, 20);
            fileToolStripMenuItem.Text = "&File";
            // 
            // closeToolStripMenuItem
            // 
            closeToolStripMenuItem.Name = "closeToolStripMenuItem";
            closeToolStripMenuItem.Size = new System.Drawing.Size(128, 26);
            closeToolStripMenuItem.Text = "Close";
            closeToolStripMenuItem.Click += closeToolStripMenuItem_Click;
            // 
            // settingsToolStripMenuItem
            // 
            settingsToolStripMenuItem.Name = "settingsToolStripMenuItem";
            settingsToolStripMenuItem.Size = new System.Drawing.Size(58, 20);
            settingsToolStripMenuItem.Text = "Settings";
            // 
            // refreshToolStripMenuItem
            // 
            refreshToolStripMenuItem.Name = "refreshToolStripMenuItem";
            refreshToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
            refreshToolStripMenuItem.Text = "Refresh All Settings";
            refreshToolStripMenuItem.Click += refreshToolStripMenuItem_Click;
            // 
            // writeToGatewayToolStripMenuItem
            // 
            writeToGatewayToolStripMenuItem.Name = "writeToGatewayToolStripMenuItem";
            writeToGatewayToolStripMenuItem.Size = new System.Drawing.Size(181, 22);
            writeToGatewayToolStripMenuItem.Text = "Write To Gateway";
            writeToGatewayToolStripMenuItem.Click += writeToGatewayToolStripMenuItem_Click;
            // 
            // statusStrip1
            // 
            statusStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            statusStrip1.Items.AddRange(new ToolStripItem[] { toolStripStatusLabel1 });
            statusStrip1.Location = new System.Drawing.Point(0, 633);
            statusStrip1.Name = "statusStrip1";
            statusStrip1.Padding = new Padding(1, 0, 19, 0);
            statusStrip1.Size = new System.Drawing.Size(1417, 26);
            statusStrip1.TabIndex = 13;
            statusStrip1.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            toolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent;
            toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            toolStripStatusLabel1.Size = new System.Drawing.Size(15, 20);
            toolStripStatusLabel1.Text = "*";
            // 
            // toolStripStatusLabel2
            // 
            toolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent;
            toolStripStatusLabel2.Margin = new Padding(0, 3, 0, 2);
            toolStripStatusLabel2.Name = "toolStripStatusLabel2";
            toolStripStatusLabel2.Size = new System.Drawing.Size(11, 17);
            toolStripStatusLabel2.Text = "*";
            // 
            // fileToolStripMenuItem1
            // 
            fileToolStripMenuItem1.Name = "fileToolStripMenuItem1";
            fileToolStripMenuItem1.Size = new System.Drawing.Size(35, 20);
            fileToolStripMenuItem1.Text = "&File";
            // 
            // saveToolStripMenuItem
            // 
            saveToolStripMenuItem.Name = "saveToolStripMenuItem";
            saveToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            saveToolStripMenuItem.Text = "&Save";
            // 
            // loadToolStripMenuItem
            // 
            loadToolStripMenuItem.Name = "loadToolStripMenuItem";
            loadToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            loadToolStripMenuItem.Text = "&Load";
            // 
            // closeToolStripMenuItem1
            // 
            closeToolStripMenuItem1.Name = "closeToolStripMenuItem1";
            closeToolStripMenuItem1.Size = new System.Drawing.Size(152, 22);
            closeToolStripMenuItem1.Text = "Close";
            // 
            // gatewayToolStripMenuItem
            // 
            gatewayToolStripMenuItem.Name = "gatewayToolStripMenuItem";
            gatewayToolStripMenuItem.Size = new System.Drawing.Size(62, 20);
            gatewayToolStripMenuItem.Text = "&Gateway";
            // 
            // readToolStripMenuItem
            // 
            readToolStripMenuItem.Name = "readToolStripMenuItem";
            readToolStripMenuItem.Size = new System.Drawing.Size(153, 22);
            readToolStripMenuItem.Text = "&Read Settings";
            readToolStripMenuItem.Click += refreshToolStripMenuItem_Click;
            // 
            // writeToolStripMenuItem
            // 
            writeToolStripMenuItem.Name = "writeToolStripMenuItem";
            writeToolStripMenuItem.Size = new System.Drawing.Size(153, 22);
            writeToolStripMenuItem.Text = "&Write Settings";
            writeToolStripMenuItem.Click += writeToGatewayToolStripMenuItem_Click;
            // 
            // fileToolStripMenuItem2
            // 
            fileToolStripMenuItem2.Name = "fileToolStripMenuItem2";
            fileToolStripMenuItem2.Size = new System.Drawing.Size(35, 20);
            fileToolStripMenuItem2.Text = "&File";
            // 
            // saveToolStripMenuItem1
            // 
            saveToolStripMenuItem1.Name = "saveToolStripMenuItem1";
            saveToolStripMenuItem1.Size = new System.Drawing.Size(152, 22);
            saveToolStripMenuItem1.Text = "&Save";
            // 
            // loadToolStripMenuItem1
            // 
            loadToolStripMenuItem1.Name = "loadToolStripMenuItem1";
            loadToolStripMenuItem1.Size = new System.Drawing.Size(152, 22);
            loadToolStripMenuItem1.Text = "&Load";
            // 
            // closeToolStripMenuItem2
            // 
            closeToolStripMenuItem2.Name = "closeToolStripMenuItem2";
            closeToolStripMenuItem2.Size = new System.Drawing.Size(152, 22);
            closeToolStripMenuItem2.Text = "Close";
            // 
            // gatewayToolStripMenuItem1
            // 
            gatewayToolStripMenuItem1.Name = "gatewayToolStripMenuItem1";
            gatewayToolStripMenuItem1.Size = new System.Drawing.Size(62, 20);
            gatewayToolStripMenuItem1.Text = "&Gateway";
            // 
            // readSettingsToolStripMenuItem
            // 
            readSettingsToolStripMenuItem.Name = "readSettingsToolStripMenuItem";
            readSettingsToolStripMenuItem.Size = new System.Drawing.Size(153, 22);
            readSettingsToolStripMenuItem.Text = "&Read Settings";
            readSettingsToolStripMenuItem.Click += refreshToolStripMenuItem_Click;
            // 
            // validateTimer
            // 
            validateTimer.Enabled = true;
            validateTimer.Interval = 1000;
            validateTimer.Tick += validateTimer_Tick;
            // 
            // splitContainer1
            // 
            splitContainer1.Dock = DockStyle.Fill;
            splitContainer1.Location = new System.Drawing.Point(0, 0);
            splitContainer1.Margin = new Padding(4);
            splitContainer1.Name = "splitContainer1";
            splitContainer1.Orientation = Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            splitContainer1.Panel1.Controls.Add(panel1);
            // 
            // splitContainer1.Panel2
            // 
            splitContainer1.Panel2.Controls.Add(descriptionLabel);
            splitContainer1.Size = new System.Drawing.Size(1417, 633);
            splitContainer1.SplitterDistance = 585;
            splitContainer1.SplitterWidth = 5;
            splitContainer1.TabIndex = 14;
            // 
            // panel1
            // 
            panel1.Controls.Add(tabControl);
            panel1.Controls.Add(label1);
            panel1.Controls.Add(menuStrip1);
            panel1.Dock = DockStyle.Fill;
            panel1.Location = new System.Drawing.Point(0, 0);
            panel1.Margin = new Padding(0);
            panel1.Name = "panel1";
            panel1.Size = new System.Drawing.Size(1417, 585);
            panel1.TabIndex = 12;
            panel1.MouseMove += panel1_MouseMove;
            // 
            // tabControl
            // 
            tabControl.Controls.Add(generalTab);
            tabControl.Controls.Add(licenseKeyTab);
            tabControl.Controls.Add(osUpdatesTab);
            tabControl.Controls.Add(networkTab);
            tabControl.Controls.Add(accountsTab);
            tabControl.Controls.Add(talkMobileApp);
            tabControl.Controls.Add(radioAliasesTab);
            tabControl.Controls.Add(mototrboRadioTab);
            tabControl.Controls.Add(mototrboZoneChanTab);
            tabControl.Controls.Add(gpsTab);
            tabControl.Controls.Add(nexedgeRadioTab);
            tabControl.Controls.Add(nexedgeZoneChan);
            tabControl.Controls.Add(analog4WireTab);
            tabControl.Controls.Add(RTPTab);
            tabControl.Controls.Add(kenwoodGPSTab);
            tabControl.Controls.Add(multiSpeakTab);
            tabControl.Controls.Add(patchPage);
            tabControl.Dock = DockStyle.Fill;
            tabControl.Location = new System.Drawing.Point(0, 30);
            tabControl.Margin = new Padding(0);
            tabControl.Name = "tabControl";
            tabControl.Padding = new System.Drawing.Point(0, 0);
            tabControl.SelectedIndex = 0;
            tabControl.Size = new System.Drawing.Size(1417, 555);
            tabControl.TabIndex = 14;
            // 
            // generalTab
            // 
            generalTab.Controls.Add(tableLayoutPanel4);
            generalTab.Location = new System.Drawing.Point(4, 25);
            generalTab.Margin = new Padding(4);
            generalTab.Name = "generalTab";
            generalTab.Padding = new Padding(4);
            generalTab.Size = new System.Drawing.Size(1409, 530);
            generalTab.TabIndex = 0;
            generalTab.Text = "General";
            generalTab.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel4
            // 
            tableLayoutPanel4.ColumnCount = 3;
            tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 40.36281F));
            tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 59.63719F));
            tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 293F));
            tableLayoutPanel4.Controls.Add(label17, 0, 0);
            tableLayoutPanel4.Controls.Add(versLabel, 1, 0);
            tableLayoutPanel4.Controls.Add(setClockRadioButton, 0, 6);
            tableLayoutPanel4.Controls.Add(ntpRadioButton, 0, 5);
            tableLayoutPanel4.Controls.Add(panel2, 1, 6);
            tableLayoutPanel4.Controls.Add(ntpTextBox, 1, 5);
            tableLayoutPanel4.Controls.Add(label2, 0, 4);
            tableLayoutPanel4.Controls.Add(nameTxt, 1, 4);
            tableLayoutPanel4.Controls.Add(label33, 0, 2);
            tableLayoutPanel4.Controls.Add(radioTypeLbl, 1, 2);
            tableLayoutPanel4.Controls.Add(label34, 0, 3);
            tableLayoutPanel4.Controls.Add(serialNumberLbl, 1, 3);
            tableLayoutPanel4.Controls.Add(upgradeFirmware, 2, 0);
            tableLayoutPanel4.Controls.Add(label47, 0, 1);
            tableLayoutPanel4.Controls.Add(operatingSystemLbl, 1, 1);
            tableLayoutPanel4.Location = new System.Drawing.Point(23, 17);
            tableLayoutPanel4.Margin = new Padding(4);
            tableLayoutPanel4.Name = "tableLayoutPanel4";
            tableLayoutPanel4.RowCount = 7;
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28816F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel4.Size = new System.Drawing.Size(837, 310);
            tableLayoutPanel4.TabIndex = 10;
            // 
            // label17
            // 
            label17.Anchor = AnchorStyles.Right;
            label17.AutoSize = true;
            label17.FlatStyle = FlatStyle.Flat;
            label17.Location = new System.Drawing.Point(162, 14);
            label17.Margin = new Padding(4, 0, 4, 0);
            label17.Name = "label17";
            label17.Size = new System.Drawing.Size(53, 16);
            label17.TabIndex = 5;
            label17.Text = "Version";
            // 
            // versLabel
            // 
            versLabel.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            versLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            versLabel.Location = new System.Drawing.Point(223, 14);
            versLabel.Margin = new Padding(4, 0, 4, 0);
            versLabel.Name = "versLabel";
            versLabel.Size = new System.Drawing.Size(316, 16);
            versLabel.TabIndex = 5;
            versLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // setClockRadioButton
            // 
            setClockRadioButton.Anchor = AnchorStyles.Right;
            setClockRadioButton.AutoSize = true;
            setClockRadioButton.FlatStyle = FlatStyle.System;
            setClockRadioButton.Location = new System.Drawing.Point(63, 276);
            setClockRadioButton.Margin = new Padding(4);
            setClockRadioButton.Name = "setClockRadioButton";
            setClockRadioButton.Size = new System.Drawing.Size(152, 21);
            setClockRadioButton.TabIndex = 7;
            setClockRadioButton.Text = "Set Clock To Time:";
            setClockRadioButton.UseVisualStyleBackColor = true;
            setClockRadioButton.CheckedChanged += setClockRadioButton_CheckedChanged;
            // 
            // ntpRadioButton
            // 
            ntpRadioButton.Anchor = AnchorStyles.Right;
            ntpRadioButton.AutoSize = true;
            ntpRadioButton.Checked = true;
            ntpRadioButton.FlatStyle = FlatStyle.System;
            ntpRadioButton.Location = new System.Drawing.Point(92, 231);
            ntpRadioButton.Margin = new Padding(4);
            ntpRadioButton.Name = "ntpRadioButton";
            ntpRadioButton.Size = new System.Drawing.Size(123, 21);
            ntpRadioButton.TabIndex = 5;
            ntpRadioButton.TabStop = true;
            ntpRadioButton.Text = "Use NTP Server:";
            ntpRadioButton.UseVisualStyleBackColor = true;
            ntpRadioButton.CheckedChanged += setClockRadioButton_CheckedChanged;
            // 
            // panel2
            // 
            panel2.Controls.Add(timePicker);
            panel2.Controls.Add(datePicker);
            panel2.Location = new System.Drawing.Point(223, 268);
            panel2.Margin = new Padding(4);
            panel2.Name = "panel2";
            panel2.Size = new System.Drawing.Size(316, 37);
            panel2.TabIndex = 11;
            // 
            // timePicker
            // 
            timePicker.Enabled = false;
            timePicker.Format = DateTimePickerFormat.Time;
            timePicker.Location = new System.Drawing.Point(168, 7);
            timePicker.Margin = new Padding(4);
            timePicker.Name = "timePicker";
            timePicker.Size = new System.Drawing.Size(168, 22);
            timePicker.TabIndex = 9;
            // 
            // datePicker
            // 
            datePicker.Enabled = false;
            datePicker.Format = DateTimePickerFormat.Short;
            datePicker.Location = new System.Drawing.Point(9, 7);
            datePicker.Margin = new Padding(4);
            datePicker.Name = "datePicker";
            datePicker.Size = new System.Drawing.Size(149, 22);
            datePicker.TabIndex = 8;
            // 
            // ntpTextBox
            // 
            ntpTextBox.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            ntpTextBox.Location = new System.Drawing.Point(223, 231);
            ntpTextBox.Margin = new Padding(4);
            ntpTextBox.Name = "ntpTextBox";
            ntpTextBox.Size = new System.Drawing.Size(316, 22);
            ntpTextBox.TabIndex = 6;
            // 
            // label2
            // 
            label2.Anchor = AnchorStyles.Right;
            label2.AutoSize = true;
            label2.FlatStyle = FlatStyle.Flat;
            label2.Location = new System.Drawing.Point(115, 190);
            label2.Margin = new Padding(4, 0, 4, 0);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(100, 16);
            label2.TabIndex = 5;
            label2.Text = "Gateway Name:";
            // 
            // nameTxt
            // 
            nameTxt.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            nameTxt.Location = new System.Drawing.Point(223, 187);
            nameTxt.Margin = new Padding(4);
            nameTxt.Name = "nameTxt";
            nameTxt.Size = new System.Drawing.Size(316, 22);
            nameTxt.TabIndex = 1;
            nameTxt.Validating += controls_Validating;
            // 
            // label33
            // 
            label33.Anchor = AnchorStyles.Right;
            label33.AutoSize = true;
            label33.FlatStyle = FlatStyle.Flat;
            label33.Location = new System.Drawing.Point(136, 102);
            label33.Margin = new Padding(4, 0, 4, 0);
            label33.Name = "label33";
            label33.Size = new System.Drawing.Size(79, 16);
            label33.TabIndex = 5;
            label33.Text = "Radio Type:";
            // 
            // radioTypeLbl
            // 
            radioTypeLbl.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            radioTypeLbl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            radioTypeLbl.Location = new System.Drawing.Point(223, 102);
            radioTypeLbl.Margin = new Padding(4, 0, 4, 0);
            radioTypeLbl.Name = "radioTypeLbl";
            radioTypeLbl.Size = new System.Drawing.Size(316, 16);
            radioTypeLbl.TabIndex = 5;
            radioTypeLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label34
            // 
            label34.Anchor = AnchorStyles.Right;
            label34.AutoSize = true;
            label34.FlatStyle = FlatStyle.Flat;
            label34.Location = new System.Drawing.Point(122, 146);
            label34.Margin = new Padding(4, 0, 4, 0);
            label34.Name = "label34";
            label34.Size = new System.Drawing.Size(93, 16);
            label34.TabIndex = 5;
            label34.Text = "Serial Number:";
            // 
            // serialNumberLbl
            // 
            serialNumberLbl.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            serialNumberLbl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            serialNumberLbl.Location = new System.Drawing.Point(223, 146);
            serialNumberLbl.Margin = new Padding(4, 0, 4, 0);
            serialNumberLbl.Name = "serialNumberLbl";
            serialNumberLbl.Size = new System.Drawing.Size(316, 16);
            serialNumberLbl.TabIndex = 5;
            serialNumberLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // upgradeFirmware
            // 
            upgradeFirmware.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            upgradeFirmware.FlatStyle = FlatStyle.System;
            upgradeFirmware.Location = new System.Drawing.Point(547, 4);
            upgradeFirmware.Margin = new Padding(4);
            upgradeFirmware.Name = "upgradeFirmware";
            upgradeFirmware.Size = new System.Drawing.Size(286, 36);
            upgradeFirmware.TabIndex = 12;
            upgradeFirmware.Text = "Upgrade Software Image";
            upgradeFirmware.UseVisualStyleBackColor = true;
            upgradeFirmware.Click += upgradeFirmware_Click;
            // 
            // label47
            // 
            label47.Anchor = AnchorStyles.Right;
            label47.AutoSize = true;
            label47.FlatStyle = FlatStyle.Flat;
            label47.Location = new System.Drawing.Point(102, 58);
            label47.Name = "label47";
            label47.Size = new System.Drawing.Size(114, 16);
            label47.TabIndex = 13;
            label47.Text = "Operating System:";
            // 
            // operatingSystemLbl
            // 
            operatingSystemLbl.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            operatingSystemLbl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            operatingSystemLbl.Location = new System.Drawing.Point(223, 58);
            operatingSystemLbl.Margin = new Padding(4, 0, 4, 0);
            operatingSystemLbl.Name = "operatingSystemLbl";
            operatingSystemLbl.Size = new System.Drawing.Size(316, 16);
            operatingSystemLbl.TabIndex = 5;
            operatingSystemLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // licenseKeyTab
            // 
            licenseKeyTab.Controls.Add(clientLicenses);
            licenseKeyTab.Controls.Add(clientLicensesMsg);
            licenseKeyTab.Controls.Add(importLicenseLbl);
            licenseKeyTab.Controls.Add(exportLicense);
            licenseKeyTab.Controls.Add(importLicense);
            licenseKeyTab.Location = new System.Drawing.Point(4, 25);
            licenseKeyTab.Margin = new Padding(4);
            licenseKeyTab.Name = "licenseKeyTab";
            licenseKeyTab.Padding = new Padding(4);
            licenseKeyTab.Size = new System.Drawing.Size(1409, 530);
            licenseKeyTab.TabIndex = 7;
            licenseKeyTab.Text = "License";
            licenseKeyTab.UseVisualStyleBackColor = true;
            // 
            // clientLicenses
            // 
            clientLicenses.AutoSize = true;
            clientLicenses.FlatStyle = FlatStyle.Flat;
            clientLicenses.Font = new System.Drawing.Font("Microsoft Sans Serif", 11F, System.Drawing.FontStyle.Bold);
            clientLicenses.Location = new System.Drawing.Point(392, 39);
            clientLicenses.Margin = new Padding(4, 0, 4, 0);
            clientLicenses.Name = "clientLicenses";
            clientLicenses.Size = new System.Drawing.Size(21, 24);
            clientLicenses.TabIndex = 3;
            clientLicenses.Text = "-";
            // 
            // clientLicensesMsg
            // 
            clientLicensesMsg.AutoSize = true;
            clientLicensesMsg.FlatStyle = FlatStyle.Flat;
            clientLicensesMsg.Location = new System.Drawing.Point(40, 42);
            clientLicensesMsg.Margin = new Padding(4, 0, 4, 0);
            clientLicensesMsg.Name = "clientLicensesMsg";
            clientLicensesMsg.Size = new System.Drawing.Size(309, 16);
            clientLicensesMsg.TabIndex = 2;
            clientLicensesMsg.Text = "Radio Client Licenses (WLAN only, not radio IP):";
            // 
            // importLicenseLbl
            // 
            importLicenseLbl.AutoSize = true;
            importLicenseLbl.FlatStyle = FlatStyle.Flat;
            importLicenseLbl.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            importLicenseLbl.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0);
            importLicenseLbl.Location = new System.Drawing.Point(225, 219);
            importLicenseLbl.Margin = new Padding(4, 0, 4, 0);
            importLicenseLbl.Name = "importLicenseLbl";
            importLicenseLbl.Size = new System.Drawing.Size(376, 17);
            importLicenseLbl.TabIndex = 1;
            importLicenseLbl.Text = "License File successfully written to desktop.";
            importLicenseLbl.Visible = false;
            // 
            // exportLicense
            // 
            exportLicense.FlatStyle = FlatStyle.System;
            exportLicense.Location = new System.Drawing.Point(44, 124);
            exportLicense.Margin = new Padding(4);
            exportLicense.Name = "exportLicense";
            exportLicense.Size = new System.Drawing.Size(157, 48);
            exportLicense.TabIndex = 0;
            exportLicense.Text = "Export Gateway Request File";
            exportLicense.UseVisualStyleBackColor = true;
            exportLicense.Click += exportLicense_Click;
            // 
            // importLicense
            // 
            importLicense.FlatStyle = FlatStyle.System;
            importLicense.Location = new System.Drawing.Point(44, 203);
            importLicense.Margin = new Padding(4);
            importLicense.Name = "importLicense";
            importLicense.Size = new System.Drawing.Size(157, 48);
            importLicense.TabIndex = 0;
            importLicense.Text = "Import Gateway License File";
            importLicense.UseVisualStyleBackColor = true;
            importLicense.Click += importLicense_Click;
            // 
            // osUpdatesTab
            // 
            osUpdatesTab.Controls.Add(tableLayoutPanel5);
            osUpdatesTab.Location = new System.Drawing.Point(4, 25);
            osUpdatesTab.Margin = new Padding(4);
            osUpdatesTab.Name = "osUpdatesTab";
            osUpdatesTab.Padding = new Padding(4);
            osUpdatesTab.Size = new System.Drawing.Size(1409, 530);
            osUpdatesTab.TabIndex = 22;
            osUpdatesTab.Text = "OS Updates";
            osUpdatesTab.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel5
            // 
            tableLayoutPanel5.ColumnCount = 4;
            tableLayoutPanel5.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25F));
            tableLayoutPanel5.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25F));
            tableLayoutPanel5.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25F));
            tableLayoutPanel5.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 25F));
            tableLayoutPanel5.Controls.Add(label38, 0, 0);
            tableLayoutPanel5.Controls.Add(label40, 0, 3);
            tableLayoutPanel5.Controls.Add(label41, 0, 1);
            tableLayoutPanel5.Controls.Add(wuLastSearch, 1, 1);
            tableLayoutPanel5.Controls.Add(label43, 0, 2);
            tableLayoutPanel5.Controls.Add(wuStatus, 1, 2);
            tableLayoutPanel5.Controls.Add(wuLastInstall, 1, 0);
            tableLayoutPanel5.Controls.Add(wuAvailUpdates, 1, 3);
            tableLayoutPanel5.Controls.Add(wuDownloadInstall, 1, 4);
            tableLayoutPanel5.Controls.Add(restartGateway, 1, 5);
            tableLayoutPanel5.Controls.Add(label45, 2, 0);
            tableLayoutPanel5.Controls.Add(label46, 2, 1);
            tableLayoutPanel5.Controls.Add(label44, 2, 2);
            tableLayoutPanel5.Controls.Add(windowsProductName, 3, 0);
            tableLayoutPanel5.Controls.Add(windowsVersionNumber, 3, 1);
            tableLayoutPanel5.Controls.Add(windowsLicenseStatus, 3, 2);
            tableLayoutPanel5.Controls.Add(refreshLicenseStatus, 3, 3);
            tableLayoutPanel5.Location = new System.Drawing.Point(23, 17);
            tableLayoutPanel5.Margin = new Padding(4);
            tableLayoutPanel5.Name = "tableLayoutPanel5";
            tableLayoutPanel5.RowCount = 6;
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
            tableLayoutPanel5.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
            tableLayoutPanel5.Size = new System.Drawing.Size(1168, 228);
            tableLayoutPanel5.TabIndex = 11;
            // 
            // label38
            // 
            label38.Anchor = AnchorStyles.Right;
            label38.AutoSize = true;
            label38.FlatStyle = FlatStyle.Flat;
            label38.Location = new System.Drawing.Point(137, 11);
            label38.Margin = new Padding(4, 0, 4, 0);
            label38.Name = "label38";
            label38.Size = new System.Drawing.Size(151, 16);
            label38.TabIndex = 5;
            label38.Text = "Last Successful Install:";
            // 
            // label40
            // 
            label40.Anchor = AnchorStyles.Right;
            label40.AutoSize = true;
            label40.FlatStyle = FlatStyle.Flat;
            label40.Location = new System.Drawing.Point(169, 125);
            label40.Margin = new Padding(4, 0, 4, 0);
            label40.Name = "label40";
            label40.Size = new System.Drawing.Size(119, 16);
            label40.TabIndex = 5;
            label40.Text = "Available Updates:";
            // 
            // label41
            // 
            label41.Anchor = AnchorStyles.Right;
            label41.AutoSize = true;
            label41.FlatStyle = FlatStyle.Flat;
            label41.Location = new System.Drawing.Point(159, 49);
            label41.Margin = new Padding(4, 0, 4, 0);
            label41.Name = "label41";
            label41.Size = new System.Drawing.Size(129, 16);
            label41.TabIndex = 5;
            label41.Text = "Last Check For Updates:";
            // 
            // wuLastSearch
            // 
            wuLastSearch.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            wuLastSearch.FlatStyle = FlatStyle.Flat;
            wuLastSearch.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            wuLastSearch.Location = new System.Drawing.Point(296, 49);
            wuLastSearch.Margin = new Padding(4, 0, 4, 0);
            wuLastSearch.Name = "wuLastSearch";
            wuLastSearch.Size = new System.Drawing.Size(284, 16);
            wuLastSearch.TabIndex = 5;
            wuLastSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label43
            // 
            label43.Anchor = AnchorStyles.Right;
            label43.AutoSize = true;
            label43.FlatStyle = FlatStyle.Flat;
            label43.Location = new System.Drawing.Point(244, 87);
            label43.Margin = new Padding(4, 0, 4, 0);
            label43.Name = "label43";
            label43.Size = new System.Drawing.Size(44, 16);
            label43.TabIndex = 5;
            label43.Text = "Status:";
            // 
            // wuStatus
            // 
            wuStatus.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            wuStatus.FlatStyle = FlatStyle.Flat;
            wuStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            wuStatus.Location = new System.Drawing.Point(296, 87);
            wuStatus.Margin = new Padding(4, 0, 4, 0);
            wuStatus.Name = "wuStatus";
            wuStatus.Size = new System.Drawing.Size(284, 16);
            wuStatus.TabIndex = 5;
            wuStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // wuLastInstall
            // 
            wuLastInstall.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            wuLastInstall.FlatStyle = FlatStyle.Flat;
            wuLastInstall.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            wuLastInstall.Location = new System.Drawing.Point(296, 11);
            wuLastInstall.Margin = new Padding(4, 0, 4, 0);
            wuLastInstall.Name = "wuLastInstall";
            wuLastInstall.Size = new System.Drawing.Size(284, 16);
            wuLastInstall.TabIndex = 5;
            wuLastInstall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // wuAvailUpdates
            // 
            wuAvailUpdates.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            wuAvailUpdates.FlatStyle = FlatStyle.Flat;
            wuAvailUpdates.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            wuAvailUpdates.Location = new System.Drawing.Point(296, 125);
            wuAvailUpdates.Margin = new Padding(4, 0, 4, 0);
            wuAvailUpdates.Name = "wuAvailUpdates";
            wuAvailUpdates.Size = new System.Drawing.Size(284, 16);
            wuAvailUpdates.TabIndex = 5;
            wuAvailUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // wuDownloadInstall
            // 
            wuDownloadInstall.Anchor = AnchorStyles.Left;
            wuDownloadInstall.FlatStyle = FlatStyle.System;
            wuDownloadInstall.Location = new System.Drawing.Point(296, 157);
            wuDownloadInstall.Margin = new Padding(4);
            wuDownloadInstall.Name = "wuDownloadInstall";
            wuDownloadInstall.Size = new System.Drawing.Size(224, 28);
            wuDownloadInstall.TabIndex = 6;
            wuDownloadInstall.Text = "Check Now";
            wuDownloadInstall.UseVisualStyleBackColor = true;
            wuDownloadInstall.Click += wuDownloadInstall_Click;
            // 
            // restartGateway
            // 
            restartGateway.Anchor = AnchorStyles.Left;
            restartGateway.FlatStyle = FlatStyle.System;
            restartGateway.Location = new System.Drawing.Point(296, 195);
            restartGateway.Margin = new Padding(4);
            restartGateway.Name = "restartGateway";
            restartGateway.Size = new System.Drawing.Size(224, 28);
            restartGateway.TabIndex = 6;
            restartGateway.Text = "Restart Gateway";
            restartGateway.UseVisualStyleBackColor = true;
            restartGateway.Click += restartGateway_Click;
            // 
            // label45
            // 
            label45.Anchor = AnchorStyles.Right;
            label45.AutoSize = true;
            label45.FlatStyle = FlatStyle.Flat;
            label45.Location = new System.Drawing.Point(721, 11);
            label45.Margin = new Padding(4, 0, 4, 0);
            label45.Name = "label45";
            label45.Size = new System.Drawing.Size(151, 16);
            label45.TabIndex = 8;
            label45.Text = "Windows Product Name:";
            // 
            // label46
            // 
            label46.Anchor = AnchorStyles.Right;
            label46.AutoSize = true;
            label46.FlatStyle = FlatStyle.Flat;
            label46.Location = new System.Drawing.Point(710, 49);
            label46.Margin = new Padding(4, 0, 4, 0);
            label46.Name = "label46";
            label46.Size = new System.Drawing.Size(162, 16);
            label46.TabIndex = 9;
            label46.Text = "Windows Version Number:";
            // 
            // label44
            // 
            label44.Anchor = AnchorStyles.Right;
            label44.AutoSize = true;
            label44.FlatStyle = FlatStyle.Flat;
            label44.Location = new System.Drawing.Point(720, 87);
            label44.Margin = new Padding(4, 0, 4, 0);
            label44.Name = "label44";
            label44.Size = new System.Drawing.Size(152, 16);
            label44.TabIndex = 7;
            label44.Text = "Windows License Status:";
            // 
            // windowsProductName
            // 
            windowsProductName.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            windowsProductName.FlatStyle = FlatStyle.Flat;
            windowsProductName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            windowsProductName.Location = new System.Drawing.Point(880, 11);
            windowsProductName.Margin = new Padding(4, 0, 4, 0);
            windowsProductName.Name = "windowsProductName";
            windowsProductName.Size = new System.Drawing.Size(284, 16);
            windowsProductName.TabIndex = 10;
            windowsProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // windowsVersionNumber
            // 
            windowsVersionNumber.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            windowsVersionNumber.FlatStyle = FlatStyle.Flat;
            windowsVersionNumber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            windowsVersionNumber.Location = new System.Drawing.Point(880, 49);
            windowsVersionNumber.Margin = new Padding(4, 0, 4, 0);
            windowsVersionNumber.Name = "windowsVersionNumber";
            windowsVersionNumber.Size = new System.Drawing.Size(284, 16);
            windowsVersionNumber.TabIndex = 11;
            windowsVersionNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // windowsLicenseStatus
            // 
            windowsLicenseStatus.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            windowsLicenseStatus.FlatStyle = FlatStyle.Flat;
            windowsLicenseStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            windowsLicenseStatus.Location = new System.Drawing.Point(880, 87);
            windowsLicenseStatus.Margin = new Padding(4, 0, 4, 0);
            windowsLicenseStatus.Name = "windowsLicenseStatus";
            windowsLicenseStatus.Size = new System.Drawing.Size(284, 16);
            windowsLicenseStatus.TabIndex = 12;
            windowsLicenseStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // refreshLicenseStatus
            // 
            refreshLicenseStatus.Anchor = AnchorStyles.Left;
            refreshLicenseStatus.FlatStyle = FlatStyle.System;
            refreshLicenseStatus.Location = new System.Drawing.Point(880, 119);
            refreshLicenseStatus.Margin = new Padding(4);
            refreshLicenseStatus.Name = "refreshLicenseStatus";
            refreshLicenseStatus.Size = new System.Drawing.Size(224, 28);
            refreshLicenseStatus.TabIndex = 13;
            refreshLicenseStatus.Text = "Refresh";
            refreshLicenseStatus.UseVisualStyleBackColor = true;
            refreshLicenseStatus.Click += refreshLicenseStatus_Click;
            // 
            // networkTab
            // 
            networkTab.Controls.Add(serverPort);
            networkTab.Controls.Add(label3);
            networkTab.Controls.Add(label18);
            networkTab.Controls.Add(label4);
            networkTab.Controls.Add(label5);
            networkTab.Controls.Add(dhcpCheckBox);
            networkTab.Controls.Add(dnsServerTxt);
            networkTab.Controls.Add(gatewayTxt);
            networkTab.Controls.Add(subnetTxt);
            networkTab.Controls.Add(ipaddressTxt);
            networkTab.Location = new System.Drawing.Point(4, 25);
            networkTab.Margin = new Padding(4);
            networkTab.Name = "networkTab";
            networkTab.Padding = new Padding(4);
            networkTab.Size = new System.Drawing.Size(1409, 530);
            networkTab.TabIndex = 2;
            networkTab.Text = "Network";
            networkTab.UseVisualStyleBackColor = true;
            // 
            // serverPort
            // 
            serverPort.Location = new System.Drawing.Point(421, 90);
            serverPort.Margin = new Padding(4);
            serverPort.Maximum = new decimal(new int[] { 65000, 0, 0, 0 });
            serverPort.Minimum = new decimal(new int[] { 100, 0, 0, 0 });
            serverPort.Name = "serverPort";
            serverPort.Size = new System.Drawing.Size(105, 22);
            serverPort.TabIndex = 13;
            serverPort.TextAlign = HorizontalAlignment.Center;
            serverPort.Value = new decimal(new int[] { 48222, 0, 0, 0 });
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.FlatStyle = FlatStyle.Flat;
            label3.Location = new System.Drawing.Point(139, 95);
            label3.Margin = new Padding(4, 0, 4, 0);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(73, 16);
            label3.TabIndex = 12;
            label3.Text = "Server Port:";
            // 
            // label18
            // 
            label18.AutoSize = true;
            label18.FlatStyle = FlatStyle.Flat;
            label18.Location = new System.Drawing.Point(131, 191);
            label18.Margin = new Padding(4, 0, 4, 0);
            label18.Name = "label18";
            label18.Size = new System.Drawing.Size(79, 16);
            label18.TabIndex = 10;
            label18.Text = "DNS Server:";
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.FlatStyle = FlatStyle.Flat;
            label4.Location = new System.Drawing.Point(123, 127);
            label4.Margin = new Padding(4, 0, 4, 0);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(85, 16);
            label4.TabIndex = 11;
            label4.Text = "Subnet Mask:";
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.FlatStyle = FlatStyle.Flat;
            label5.Location = new System.Drawing.Point(151, 159);
            label5.Margin = new Padding(4, 0, 4, 0);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(60, 16);
            label5.TabIndex = 10;
            label5.Text = "&Gateway";
            // 
            // dhcpCheckBox
            // 
            dhcpCheckBox.AutoSize = true;
            dhcpCheckBox.FlatStyle = FlatStyle.System;
            dhcpCheckBox.Location = new System.Drawing.Point(224, 63);
            dhcpCheckBox.Margin = new Padding(4);
            dhcpCheckBox.Name = "dhcpCheckBox";
            dhcpCheckBox.Size = new System.Drawing.Size(76, 21);
            dhcpCheckBox.TabIndex = 1;
            dhcpCheckBox.Text = "Use DHCP";
            dhcpCheckBox.UseVisualStyleBackColor = true;
            dhcpCheckBox.CheckedChanged += dhcpCheckBox_CheckedChanged;
            dhcpCheckBox.Validating += controls_Validating;
            // 
            // dnsServerTxt
            // 
            dnsServerTxt.AllowInternalTab = false;
            dnsServerTxt.AutoHeight = true;
            dnsServerTxt.BackColor = System.Drawing.SystemColors.Window;
            dnsServerTxt.BorderStyle = BorderStyle.Fixed3D;
            dnsServerTxt.Cursor = Cursors.IBeam;
            dnsServerTxt.Location = new System.Drawing.Point(224, 186);
            dnsServerTxt.Margin = new Padding(5);
            dnsServerTxt.MinimumSize = new System.Drawing.Size(99, 22);
            dnsServerTxt.Name = "dnsServerTxt";
            dnsServerTxt.ReadOnly = false;
            dnsServerTxt.Size = new System.Drawing.Size(133, 22);
            dnsServerTxt.TabIndex = 5;
            dnsServerTxt.Text = "...";
            dnsServerTxt.Validating += controls_Validating;
            // 
            // gatewayTxt
            // 
            gatewayTxt.AllowInternalTab = false;
            gatewayTxt.AutoHeight = true;
            gatewayTxt.BackColor = System.Drawing.SystemColors.Window;
            gatewayTxt.BorderStyle = BorderStyle.Fixed3D;
            gatewayTxt.Cursor = Cursors.IBeam;
            gatewayTxt.Location = new System.Drawing.Point(224, 154);
            gatewayTxt.Margin = new Padding(5);
            gatewayTxt.MinimumSize = new System.Drawing.Size(99, 22);
            gatewayTxt.Name = "gatewayTxt";
            gatewayTxt.ReadOnly = false;
            gatewayTxt.Size = new System.Drawing.Size(133, 22);
            gatewayTxt.TabIndex = 4;
            gatewayTxt.Text = "...";
            gatewayTxt.Validating += controls_Validating;
            // 
            // subnetTxt
            // 
            subnetTxt.AllowInternalTab = false;
            subnetTxt.AutoHeight = true;
            subnetTxt.BackColor = System.Drawing.SystemColors.Window;
            subnetTxt.BorderStyle = BorderStyle.Fixed3D;
            subnetTxt.Cursor = Cursors.IBeam;
            subnetTxt.Location = new System.Drawing.Point(224, 122);
            subnetTxt.Margin = new Padding(5);
            subnetTxt.MinimumSize = new System.Drawing.Size(99, 22);
            subnetTxt.Name = "subnetTxt";
            subnetTxt.ReadOnly = false;
            subnetTxt.Size = new System.Drawing.Size(133, 22);
            subnetTxt.TabIndex = 3;
            subnetTxt.Text = "...";
            subnetTxt.Validating += controls_Validating;
            // 
            // ipaddressTxt
            // 
            ipaddressTxt.AllowInternalTab = false;
            ipaddressTxt.AutoHeight = true;
            ipaddressTxt.BackColor = System.Drawing.SystemColors.Window;
            ipaddressTxt.BorderStyle = BorderStyle.Fixed3D;
            ipaddressTxt.Cursor = Cursors.IBeam;
            ipaddressTxt.Location = new System.Drawing.Point(224, 90);
            ipaddressTxt.Margin = new Padding(5);
            ipaddressTxt.MinimumSize = new System.Drawing.Size(99, 22);
            ipaddressTxt.Name = "ipaddressTxt";
            ipaddressTxt.ReadOnly = false;
            ipaddressTxt.Size = new System.Drawing.Size(133, 22);
            ipaddressTxt.TabIndex = 2;
            ipaddressTxt.Text = "...";
            ipaddressTxt.Validating += controls_Validating;
            // 
            // accountsTab
            // 
            accountsTab.Controls.Add(groupBox4);
            accountsTab.Controls.Add(groupBox1);
            accountsTab.Location = new System.Drawing.Point(4, 25);
            accountsTab.Margin = new Padding(4);
            accountsTab.Name = "accountsTab";
            accountsTab.Padding = new Padding(4);
            accountsTab.Size = new System.Drawing.Size(1409, 530);
            accountsTab.TabIndex = 8;
            accountsTab.Text = "Accounts";
            accountsTab.UseVisualStyleBackColor = true;
            // 
            // groupBox4
            // 
            groupBox4.Controls.Add(dispatchPasswordTxt);
            groupBox4.Controls.Add(label10);
            groupBox4.FlatStyle = FlatStyle.Flat;
            groupBox4.Location = new System.Drawing.Point(576, 17);
            groupBox4.Margin = new Padding(4);
            groupBox4.Name = "groupBox4";
            groupBox4.Padding = new Padding(4);
            groupBox4.Size = new System.Drawing.Size(387, 133);
            groupBox4.TabIndex = 4;
            groupBox4.TabStop = false;
            groupBox4.Text = "Dispatch Protection";
            // 
            // dispatchPasswordTxt
            // 
            dispatchPasswordTxt.Location = new System.Drawing.Point(184, 55);
            dispatchPasswordTxt.Margin = new Padding(4);
            dispatchPasswordTxt.Name = "dispatchPasswordTxt";
            dispatchPasswordTxt.Size = new System.Drawing.Size(161, 22);
            dispatchPasswordTxt.TabIndex = 2;
            // 
            // label10
            // 
            label10.AutoSize = true;
            label10.FlatStyle = FlatStyle.Flat;
            label10.Location = new System.Drawing.Point(45, 59);
            label10.Margin = new Padding(4, 0, 4, 0);
            label10.Name = "label10";
            label10.Size = new System.Drawing.Size(123, 16);
            label10.TabIndex = 1;
            label10.Text = "Dispatch Password:";
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(accountsCtrl);
            groupBox1.FlatStyle = FlatStyle.Flat;
            groupBox1.Location = new System.Drawing.Point(24, 17);
            groupBox1.Margin = new Padding(4);
            groupBox1.Name = "groupBox1";
            groupBox1.Padding = new Padding(4);
            groupBox1.Size = new System.Drawing.Size(531, 351);
            groupBox1.TabIndex = 3;
            groupBox1.TabStop = false;
            groupBox1.Text = "Gateway Accounts";
            // 
            // accountsCtrl
            // 
            accountsCtrl.AdminPassword = null;
            accountsCtrl.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            accountsCtrl.Location = new System.Drawing.Point(27, 47);
            accountsCtrl.Margin = new Padding(5);
            accountsCtrl.Name = "accountsCtrl";
            accountsCtrl.Size = new System.Drawing.Size(471, 273);
            accountsCtrl.TabIndex = 0;
            // 
            // talkMobileApp
            // 
            talkMobileApp.Controls.Add(mobilePictureAttachmentsGroup);
            talkMobileApp.Controls.Add(mobileChannelScanGroup);
            talkMobileApp.Controls.Add(mobileEnhancedUIGroup);
            talkMobileApp.Controls.Add(mobileMappingGroup);
            talkMobileApp.Location = new System.Drawing.Point(4, 25);
            talkMobileApp.Margin = new Padding(4);
            talkMobileApp.Name = "talkMobileApp";
            talkMobileApp.Padding = new Padding(4);
            talkMobileApp.Size = new System.Drawing.Size(1409, 530);
            talkMobileApp.TabIndex = 21;
            talkMobileApp.Text = "TALK Mobile App";
            talkMobileApp.UseVisualStyleBackColor = true;
            // 
            // mobilePictureAttachmentsGroup
            // 
            mobilePictureAttachmentsGroup.Controls.Add(label49);
            mobilePictureAttachmentsGroup.Controls.Add(mobilePictureAttachmentsCheckbox);
            mobilePictureAttachmentsGroup.FlatStyle = FlatStyle.Flat;
            mobilePictureAttachmentsGroup.Location = new System.Drawing.Point(1123, 17);
            mobilePictureAttachmentsGroup.Margin = new Padding(4);
            mobilePictureAttachmentsGroup.Name = "mobilePictureAttachmentsGroup";
            mobilePictureAttachmentsGroup.Padding = new Padding(4);
            mobilePictureAttachmentsGroup.Size = new System.Drawing.Size(295, 244);
            mobilePictureAttachmentsGroup.TabIndex = 7;
            mobilePictureAttachmentsGroup.TabStop = false;
            mobilePictureAttachmentsGroup.Text = "Picture Attachments";
            // 
            // label49
            // 
            label49.FlatStyle = FlatStyle.Flat;
            label49.Location = new System.Drawing.Point(35, 23);
            label49.Margin = new Padding(4, 0, 4, 0);
            label49.Name = "label49";
            label49.Size = new System.Drawing.Size(253, 89);
            label49.TabIndex = 5;
            label49.Text = "Picture Attachments allows accepted MOTOTRBO ways to be exchanged on mobile TALK applications with enabled devices.\r\nThis mode is not compatible with the Classic Mobile App.";
            // 
            // mobilePictureAttachmentsCheckbox
            // 
            mobilePictureAttachmentsCheckbox.AutoSize = true;
            mobilePictureAttachmentsCheckbox.FlatStyle = FlatStyle.System;
            mobilePictureAttachmentsCheckbox.Location = new System.Drawing.Point(35, 116);
            mobilePictureAttachmentsCheckbox.Margin = new Padding(4);
            mobilePictureAttachmentsCheckbox.Name = "mobilePictureAttachmentsCheckbox";
            mobilePictureAttachmentsCheckbox.Size = new System.Drawing.Size(155, 21);
            mobilePictureAttachmentsCheckbox.TabIndex = 4;
            mobilePictureAttachmentsCheckbox.Text = "Picture Attachments";
            mobilePictureAttachmentsCheckbox.UseVisualStyleBackColor = true;
            // 
            // mobileChannelScanGroup
            // 
            mobileChannelScanGroup.Controls.Add(label48);
            mobileChannelScanGroup.Controls.Add(mobileChannelScanToggle);
            mobileChannelScanGroup.FlatStyle = FlatStyle.Flat;
            mobileChannelScanGroup.Location = new System.Drawing.Point(803, 17);
            mobileChannelScanGroup.Margin = new Padding(4);
            mobileChannelScanGroup.Name = "mobileChannelScanGroup";
            mobileChannelScanGroup.Padding = new Padding(4);
            mobileChannelScanGroup.Size = new System.Drawing.Size(295, 244);
            mobileChannelScanGroup.TabIndex = 6;
            mobileChannelScanGroup.TabStop = false;
            mobileChannelScanGroup.Text = "Channel Scan";
            // 
            // label48
            // 
            label48.FlatStyle = FlatStyle.Flat;
            label48.Location = new System.Drawing.Point(35, 23);
            label48.Margin = new Padding(4, 0, 4, 0);
            label48.Name = "label48";
            label48.Size = new System.Drawing.Size(253, 89);
            label48.TabIndex = 5;
            label48.Text = "Channel Scanning allows users to select a channel or all channels within a zone to be scanned for secure digital calls.\r\nThis mode is not compatible with the Classic Mobile App.";
            // 
            // mobileChannelScanToggle
            // 
            mobileChannelScanToggle.AutoSize = true;
            mobileChannelScanToggle.FlatStyle = FlatStyle.System;
            mobileChannelScanToggle.Location = new System.Drawing.Point(35, 116);
            mobileChannelScanToggle.Margin = new Padding(4);
            mobileChannelScanToggle.Name = "mobileChannelScanToggle";
            mobileChannelScanToggle.Size = new System.Drawing.Size(168, 21);
            mobileChannelScanToggle.TabIndex = 4;
            mobileChannelScanToggle.Text = "Enable Channel Scan";
            mobileChannelScanToggle.UseVisualStyleBackColor = true;
            // 
            // mobileEnhancedUIGroup
            // 
            mobileEnhancedUIGroup.Controls.Add(mobileEnhancedUIGroupChannelSteeringOnly);
            mobileEnhancedUIGroup.Controls.Add(mobileShowPttButton);
            mobileEnhancedUIGroup.Controls.Add(groupBox8);
            mobileEnhancedUIGroup.FlatStyle = FlatStyle.Flat;
            mobileEnhancedUIGroup.Location = new System.Drawing.Point(479, 17);
            mobileEnhancedUIGroup.Margin = new Padding(4);
            mobileEnhancedUIGroup.Name = "mobileEnhancedUIGroup";
            mobileEnhancedUIGroup.Padding = new Padding(4);
            mobileEnhancedUIGroup.Size = new System.Drawing.Size(295, 244);
            mobileEnhancedUIGroup.TabIndex = 3;
            mobileEnhancedUIGroup.TabStop = false;
            mobileEnhancedUIGroup.Text = "Enhanced UI";
            // 
            // mobileEnhancedUIGroupChannelSteeringOnly
            // 
            mobileEnhancedUIGroupChannelSteeringOnly.AutoSize = true;
            mobileEnhancedUIGroupChannelSteeringOnly.FlatStyle = FlatStyle.System;
            mobileEnhancedUIGroupChannelSteeringOnly.Location = new System.Drawing.Point(24, 202);
            mobileEnhancedUIGroupChannelSteeringOnly.Margin = new Padding(4);
            mobileEnhancedUIGroupChannelSteeringOnly.Name = "mobileEnhancedUIGroupChannelSteeringOnly";
            mobileEnhancedUIGroupChannelSteeringOnly.Size = new System.Drawing.Size(210, 21);
            mobileEnhancedUIGroupChannelSteeringOnly.TabIndex = 5;
            mobileEnhancedUIGroupChannelSteeringOnly.Text = "Enable Channel Steering Only";
            mobileEnhancedUIGroupChannelSteeringOnly.UseVisualStyleBackColor = true;
            // 
            // mobileShowPttButton
            // 
            mobileShowPttButton.AutoSize = true;
            mobileShowPttButton.FlatStyle = FlatStyle.System;
            mobileShowPttButton.Location = new System.Drawing.Point(24, 167);
            mobileShowPttButton.Margin = new Padding(4);
            mobileShowPttButton.Name = "mobileShowPttButton";
            mobileShowPttButton.Size = new System.Drawing.Size(105, 21);
            mobileShowPttButton.TabIndex = 4;
            mobileShowPttButton.Text = "Show PTT Button";
            mobileShowPttButton.UseVisualStyleBackColor = true;
            // 
            // groupBox8
            // 
            groupBox8.Controls.Add(mobileViewChannelBased);
            groupBox8.Controls.Add(mobileViewSubscriberBased);
            groupBox8.FlatStyle = FlatStyle.Flat;
            groupBox8.Location = new System.Drawing.Point(24, 32);
            groupBox8.Margin = new Padding(4);
            groupBox8.Name = "groupBox8";
            groupBox8.Padding = new Padding(4);
            groupBox8.Size = new System.Drawing.Size(243, 118);
            groupBox8.TabIndex = 3;
            groupBox8.TabStop = false;
            groupBox8.Text = "View Type";
            // 
            // mobileViewChannelBased
            // 
            mobileViewChannelBased.AutoSize = true;
            mobileViewChannelBased.FlatStyle = FlatStyle.System;
            mobileViewChannelBased.Location = new System.Drawing.Point(28, 71);
            mobileViewChannelBased.Margin = new Padding(4);
            mobileViewChannelBased.Name = "mobileViewChannelBased";
            mobileViewChannelBased.Size = new System.Drawing.Size(129, 21);
            mobileViewChannelBased.TabIndex = 2;
            mobileViewChannelBased.TabStop = true;
            mobileViewChannelBased.Text = "Channel based";
            mobileViewChannelBased.UseVisualStyleBackColor = true;
            // 
            // mobileViewSubscriberBased
            // 
            mobileViewSubscriberBased.AutoSize = true;
            mobileViewSubscriberBased.FlatStyle = FlatStyle.System;
            mobileViewSubscriberBased.Location = new System.Drawing.Point(28, 36);
            mobileViewSubscriberBased.Margin = new Padding(4);
            mobileViewSubscriberBased.Name = "mobileViewSubscriberBased";
            mobileViewSubscriberBased.Size = new System.Drawing.Size(145, 21);
            mobileViewSubscriberBased.TabIndex = 2;
            mobileViewSubscriberBased.TabStop = true;
            mobileViewSubscriberBased.Text = "Subscriber based";
            mobileViewSubscriberBased.UseVisualStyleBackColor = true;
            // 
            // mobileMappingGroup
            // 
            mobileMappingGroup.Controls.Add(mobileLowAccuracy);
            mobileMappingGroup.Controls.Add(mobileHighAccuracy);
            mobileMappingGroup.Controls.Add(label36);
            mobileMappingGroup.Controls.Add(label35);
            mobileMappingGroup.FlatStyle = FlatStyle.Flat;
            mobileMappingGroup.Location = new System.Drawing.Point(23, 17);
            mobileMappingGroup.Margin = new Padding(4);
            mobileMappingGroup.Name = "mobileMappingGroup";
            mobileMappingGroup.Padding = new Padding(4);
            mobileMappingGroup.Size = new System.Drawing.Size(427, 244);
            mobileMappingGroup.TabIndex = 0;
            mobileMappingGroup.TabStop = false;
            mobileMappingGroup.Text = "Location Tracking";
            // 
            // mobileLowAccuracy
            // 
            mobileLowAccuracy.AutoSize = true;
            mobileLowAccuracy.FlatStyle = FlatStyle.System;
            mobileLowAccuracy.Location = new System.Drawing.Point(45, 159);
            mobileLowAccuracy.Margin = new Padding(4);
            mobileLowAccuracy.Name = "mobileLowAccuracy";
            mobileLowAccuracy.Size = new System.Drawing.Size(230, 21);
            mobileLowAccuracy.TabIndex = 2;
            mobileLowAccuracy.TabStop = true;
            mobileLowAccuracy.Text = "Low Accuracy (Battery Saver Enabled)";
            mobileLowAccuracy.UseVisualStyleBackColor = true;
            // 
            // mobileHighAccuracy
            // 
            mobileHighAccuracy.AutoSize = true;
            mobileHighAccuracy.FlatStyle = FlatStyle.System;
            mobileHighAccuracy.Location = new System.Drawing.Point(45, 129);
            mobileHighAccuracy.Margin = new Padding(4);
            mobileHighAccuracy.Name = "mobileHighAccuracy";
            mobileHighAccuracy.Size = new System.Drawing.Size(237, 21);
            mobileHighAccuracy.TabIndex = 2;
            mobileHighAccuracy.TabStop = true;
            mobileHighAccuracy.Text = "High Accuracy (Battery Saver Disabled)";
            mobileHighAccuracy.UseVisualStyleBackColor = true;
            // 
            // label36
            // 
            label36.AutoSize = true;
            label36.FlatStyle = FlatStyle.Flat;
            label36.Location = new System.Drawing.Point(17, 97);
            label36.Margin = new Padding(4, 0, 4, 0);
            label36.Name = "label36";
            label36.Size = new System.Drawing.Size(96, 16);
            label36.TabIndex = 1;
            label36.Text = "Location Mode:";
            // 
            // label35
            // 
            label35.FlatStyle = FlatStyle.Flat;
            label35.Location = new System.Drawing.Point(17, 32);
            label35.Margin = new Padding(4, 0, 4, 0);
            label35.Name = "label35";
            label35.Size = new System.Drawing.Size(385, 42);
            label35.TabIndex = 0;
            label35.Text = "Gateway is always able to tell you where an app is. It does not send location data to other apps without permission.";
            // 
            // radioAliasesTab
            // 
            radioAliasesTab.Controls.Add(radioAliasesCtrl);
            radioAliasesTab.Location = new System.Drawing.Point(4, 25);
            radioAliasesTab.Margin = new Padding(4);
            radioAliasesTab.Name = "radioAliasesTab";
            radioAliasesTab.Padding = new Padding(4);
            radioAliasesTab.Size = new System.Drawing.Size(1409, 530);
            radioAliasesTab.TabIndex = 9;
            radioAliasesTab.Text = "Radio IDs";
            radioAliasesTab.UseVisualStyleBackColor = true;
            // 
            // radioAliasesCtrl
            // 
            radioAliasesCtrl.Dock = DockStyle.Fill;
            radioAliasesCtrl.Location = new System.Drawing.Point(4, 4);
            radioAliasesCtrl.Margin = new Padding(5);
            radioAliasesCtrl.Name = "radioAliasesCtrl";
            radioAliasesCtrl.Size = new System.Drawing.Size(1401, 522);
            radioAliasesCtrl.TabIndex = 0;
            // 
            // mototrboRadioTab
            // 
            mototrboRadioTab.Controls.Add(grpLegacyDevices);
            mototrboRadioTab.Controls.Add(transmitTimeoutNotification);
            mototrboRadioTab.Controls.Add(transmitTimeoutLabel2);
            mototrboRadioTab.Controls.Add(transmitTimeout);
            mototrboRadioTab.Controls.Add(transmitTimeoutLabel);
            mototrboRadioTab.Controls.Add(label20);
            mototrboRadioTab.Controls.Add(ARSRefreshRate);
            mototrboRadioTab.Controls.Add(label19);
            mototrboRadioTab.Controls.Add(label8);
            mototrboRadioTab.Controls.Add(label9);
            mototrboRadioTab.Controls.Add(label7);
            mototrboRadioTab.Controls.Add(caiGroupNetwork);
            mototrboRadioTab.Controls.Add(tmsPort);
            mototrboRadioTab.Controls.Add(label6);
            mototrboRadioTab.Controls.Add(arsPort);
            mototrboRadioTab.Controls.Add(caiNetwork);
            mototrboRadioTab.Location = new System.Drawing.Point(4, 25);
            mototrboRadioTab.Margin = new Padding(4);
            mototrboRadioTab.Name = "mototrboRadioTab";
            mototrboRadioTab.Padding = new Padding(4);
            mototrboRadioTab.Size = new System.Drawing.Size(1409, 530);
            mototrboRadioTab.TabIndex = 1;
            mototrboRadioTab.Text = "MOTOTRBO Radio";
            mototrboRadioTab.UseVisualStyleBackColor = true;
            // 
            // grpLegacyDevices
            // 
            grpLegacyDevices.Controls.Add(label50);
            grpLegacyDevices.Controls.Add(label13);
            grpLegacyDevices.Controls.Add(staticRadioLabel4);
            grpLegacyDevices.Controls.Add(staticRadioIp4);
            grpLegacyDevices.Controls.Add(staticRadioLabel3);
            grpLegacyDevices.Controls.Add(staticRadioIp3);
            grpLegacyDevices.Controls.Add(staticRadioLabel2);
            grpLegacyDevices.Controls.Add(staticRadioIp2);
            grpLegacyDevices.Controls.Add(staticRadioLabel1);
            grpLegacyDevices.Controls.Add(staticRadioIp1);
            grpLegacyDevices.Location = new System.Drawing.Point(779, 54);
            grpLegacyDevices.Name = "grpLegacyDevices";
            grpLegacyDevices.Size = new System.Drawing.Size(472, 250);
            grpLegacyDevices.TabIndex = 31;
            grpLegacyDevices.TabStop = false;
            grpLegacyDevices.Text = "Legacy Device Support";
            grpLegacyDevices.Visible = false;
            // 
            // label50
            // 
            label50.AutoSize = true;
            label50.FlatStyle = FlatStyle.Flat;
            label50.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            label50.Location = new System.Drawing.Point(179, 32);
            label50.Margin = new Padding(4, 0, 4, 0);
            label50.Name = "label50";
            label50.Size = new System.Drawing.Size(67, 16);
            label50.TabIndex = 29;
            label50.Text = "IP Address";
            // 
            // label13
            // 
            label13.AutoSize = true;
            label13.FlatStyle = FlatStyle.Flat;
            label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            label13.Location = new System.Drawing.Point(26, 32);
            label13.Margin = new Padding(4, 0, 4, 0);
            label13.Name = "label13";
            label13.Size = new System.Drawing.Size(106, 16);
            label13.TabIndex = 28;
            label13.Text = "Serial Number:";
            // 
            // staticRadioLabel4
            // 
            staticRadioLabel4.AutoSize = true;
            staticRadioLabel4.FlatStyle = FlatStyle.Flat;
            staticRadioLabel4.Location = new System.Drawing.Point(30, 190);
            staticRadioLabel4.Margin = new Padding(4, 0, 4, 0);
            staticRadioLabel4.Name = "staticRadioLabel4";
            staticRadioLabel4.Size = new System.Drawing.Size(60, 16);
            staticRadioLabel4.TabIndex = 27;
            staticRadioLabel4.Text = "Radio #4";
            staticRadioLabel4.Visible = false;
            // 
            // staticRadioIp4
            // 
            staticRadioIp4.AllowInternalTab = false;
            staticRadioIp4.AutoHeight = true;
            staticRadioIp4.BackColor = System.Drawing.SystemColors.Window;
            staticRadioIp4.BorderStyle = BorderStyle.Fixed3D;
            staticRadioIp4.Cursor = Cursors.IBeam;
            staticRadioIp4.Location = new System.Drawing.Point(182, 185);
            staticRadioIp4.Margin = new Padding(5);
            staticRadioIp4.MinimumSize = new System.Drawing.Size(99, 22);
            staticRadioIp4.Name = "staticRadioIp4";
            staticRadioIp4.ReadOnly = false;
            staticRadioIp4.Size = new System.Drawing.Size(133, 22);
            staticRadioIp4.TabIndex = 26;
            staticRadioIp4.Text = "...";
            staticRadioIp4.Visible = false;
            // 
            // staticRadioLabel3
            // 
            staticRadioLabel3.AutoSize = true;
            staticRadioLabel3.FlatStyle = FlatStyle.Flat;
            staticRadioLabel3.Location = new System.Drawing.Point(30, 148);
            staticRadioLabel3.Margin = new Padding(4, 0, 4, 0);
            staticRadioLabel3.Name = "staticRadioLabel3";
            staticRadioLabel3.Size = new System.Drawing.Size(60, 16);
            staticRadioLabel3.TabIndex = 25;
            staticRadioLabel3.Text = "Radio #3";
            staticRadioLabel3.Visible = false;
            // 
            // staticRadioIp3
            // 
            staticRadioIp3.AllowInternalTab = false;
            staticRadioIp3.AutoHeight = true;
            staticRadioIp3.BackColor = System.Drawing.SystemColors.Window;
            staticRadioIp3.BorderStyle = BorderStyle.Fixed3D;
            staticRadioIp3.Cursor = Cursors.IBeam;
            staticRadioIp3.Location = new System.Drawing.Point(182, 143);
            staticRadioIp3.Margin = new Padding(5);
            staticRadioIp3.MinimumSize = new System.Drawing.Size(99, 22);
            staticRadioIp3.Name = "staticRadioIp3";
            staticRadioIp3.ReadOnly = false;
            staticRadioIp3.Size = new System.Drawing.Size(133, 22);
            staticRadioIp3.TabIndex = 24;
            staticRadioIp3.Text = "...";
            staticRadioIp3.Visible = false;
            // 
            // staticRadioLabel2
            // 
            staticRadioLabel2.AutoSize = true;
            staticRadioLabel2.FlatStyle = FlatStyle.Flat;
            staticRadioLabel2.Location = new System.Drawing.Point(30, 105);
            staticRadioLabel2.Margin = new Padding(4, 0, 4, 0);
            staticRadioLabel2.Name = "staticRadioLabel2";
            staticRadioLabel2.Size = new System.Drawing.Size(60, 16);
            staticRadioLabel2.TabIndex = 23;
            staticRadioLabel2.Text = "Radio #2";
            staticRadioLabel2.Visible = false;
            // 
            // staticRadioIp2
            // 
            staticRadioIp2.AllowInternalTab = false;
            staticRadioIp2.AutoHeight = true;
            staticRadioIp2.BackColor = System.Drawing.SystemColors.Window;
            staticRadioIp2.BorderStyle = BorderStyle.Fixed3D;
            staticRadioIp2.Cursor = Cursors.IBeam;
            staticRadioIp2.Location = new System.Drawing.Point(182, 100);
            staticRadioIp2.Margin = new Padding(5);
            staticRadioIp2.MinimumSize = new System.Drawing.Size(99, 22);
            staticRadioIp2.Name = "staticRadioIp2";
            staticRadioIp2.ReadOnly = false;
            staticRadioIp2.Size = new System.Drawing.Size(133, 22);
            staticRadioIp2.TabIndex = 22;
            staticRadioIp2.Text = "...";
            staticRadioIp2.Visible = false;
            // 
            // staticRadioLabel1
            // 
            staticRadioLabel1.AutoSize = true;
            staticRadioLabel1.FlatStyle = FlatStyle.Flat;
            staticRadioLabel1.Location = new System.Drawing.Point(30, 67);
            staticRadioLabel1.Margin = new Padding(4, 0, 4, 0);
            staticRadioLabel1.Name = "staticRadioLabel1";
            staticRadioLabel1.Size = new System.Drawing.Size(60, 16);
            staticRadioLabel1.TabIndex = 21;
            staticRadioLabel1.Text = "Radio #1";
            staticRadioLabel1.Visible = false;
            // 
            // staticRadioIp1
            // 
            staticRadioIp1.AllowInternalTab = false;
            staticRadioIp1.AutoHeight = true;
            staticRadioIp1.BackColor = System.Drawing.SystemColors.Window;
            staticRadioIp1.BorderStyle = BorderStyle.Fixed3D;
            staticRadioIp1.Cursor = Cursors.IBeam;
            staticRadioIp1.Location = new System.Drawing.Point(182, 62);
            staticRadioIp1.Margin = new Padding(5);
            staticRadioIp1.MinimumSize = new System.Drawing.Size(99, 22);
            staticRadioIp1.Name = "staticRadioIp1";
            staticRadioIp1.ReadOnly = false;
            staticRadioIp1.Size = new System.Drawing.Size(133, 22);
            staticRadioIp1.TabIndex = 20;
            staticRadioIp1.Text = "...";
            staticRadioIp1.Visible = false;
            // 
            // transmitTimeoutNotification
            // 
            transmitTimeoutNotification.FlatStyle = FlatStyle.Flat;
            transmitTimeoutNotification.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Bold);
            transmitTimeoutNotification.ForeColor = System.Drawing.Color.Red;
            transmitTimeoutNotification.Location = new System.Drawing.Point(437, 113);
            transmitTimeoutNotification.Margin = new Padding(4);
            transmitTimeoutNotification.Name = "transmitTimeoutNotification";
            transmitTimeoutNotification.Size = new System.Drawing.Size(300, 65);
            transmitTimeoutNotification.TabIndex = 19;
            transmitTimeoutNotification.Text = "List of potential issues that will occur if transmission is interupted: No user activity for 3 minutes will cause Transmission Timeout";
            transmitTimeoutNotification.Visible = false;
            // 
            // transmitTimeoutLabel2
            // 
            transmitTimeoutLabel2.AutoSize = true;
            transmitTimeoutLabel2.FlatStyle = FlatStyle.Flat;
            transmitTimeoutLabel2.Location = new System.Drawing.Point(653, 81);
            transmitTimeoutLabel2.Margin = new Padding(4, 0, 4, 0);
            transmitTimeoutLabel2.Name = "transmitTimeoutLabel2";
            transmitTimeoutLabel2.Size = new System.Drawing.Size(59, 16);
            transmitTimeoutLabel2.TabIndex = 18;
            transmitTimeoutLabel2.Text = "Seconds";
            // 
            // transmitTimeout
            // 
            transmitTimeout.Location = new System.Drawing.Point(563, 80);
            transmitTimeout.Margin = new Padding(4);
            transmitTimeout.Maximum = new decimal(new int[] { 60000, 0, 0, 0 });
            transmitTimeout.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            transmitTimeout.Name = "transmitTimeout";
            transmitTimeout.Size = new System.Drawing.Size(78, 22);
            transmitTimeout.TabIndex = 6;
            transmitTimeout.TextAlign = HorizontalAlignment.Center;
            transmitTimeout.Value = new decimal(new int[] { 180, 0, 0, 0 });
            transmitTimeout.ValueChanged += transmitTimeout_ValueChanged;
            // 
            // transmitTimeoutLabel
            // 
            transmitTimeoutLabel.AutoSize = true;
            transmitTimeoutLabel.FlatStyle = FlatStyle.Flat;
            transmitTimeoutLabel.Location = new System.Drawing.Point(437, 81);
            transmitTimeoutLabel.Margin = new Padding(4, 0, 4, 0);
            transmitTimeoutLabel.Name = "transmitTimeoutLabel";
            transmitTimeoutLabel.Size = new System.Drawing.Size(111, 16);
            transmitTimeoutLabel.TabIndex = 16;
            transmitTimeoutLabel.Text = "Transmit Timeout:";
            // 
            // label20
            // 
            label20.AutoSize = true;
            label20.FlatStyle = FlatStyle.Flat;
            label20.Location = new System.Drawing.Point(355, 218);
            label20.Margin = new Padding(4, 0, 4, 0);
            label20.Name = "label20";
            label20.Size = new System.Drawing.Size(40, 16);
            label20.TabIndex = 15;
            label20.Text = "Secs.";
            // 
            // ARSRefreshRate
            // 
            ARSRefreshRate.DecimalPlaces = 1;
            ARSRefreshRate.Increment = new decimal(new int[] { 5, 0, 0, 65536 });
            ARSRefreshRate.Location = new System.Drawing.Point(234, 215);
            ARSRefreshRate.Margin = new Padding(4);
            ARSRefreshRate.Maximum = new decimal(new int[] { 63, 0, 0, 0 });
            ARSRefreshRate.Name = "ARSRefreshRate";
            ARSRefreshRate.Size = new System.Drawing.Size(113, 22);
            ARSRefreshRate.TabIndex = 5;
            ARSRefreshRate.TextAlign = HorizontalAlignment.Center;
            // 
            // label19
            // 
            label19.AutoSize = true;
            label19.FlatStyle = FlatStyle.Flat;
            label19.Location = new System.Drawing.Point(42, 218);
            label19.Margin = new Padding(4, 0, 4, 0);
            label19.Name = "label19";
            label19.Size = new System.Drawing.Size(173, 16);
            label19.TabIndex = 13;
            label19.Text = "ARS Refresh Rate (Minutes):";
            // 
            // label8
            // 
            label8.AutoSize = true;
            label8.FlatStyle = FlatStyle.Flat;
            label8.Location = new System.Drawing.Point(123, 119);
            label8.Margin = new Padding(4, 0, 4, 0);
            label8.Name = "label8";
            label8.Size = new System.Drawing.Size(94, 16);
            label8.TabIndex = 11;
            label8.Text = "IP Data Offset:";
            // 
            // label9
            // 
            label9.AutoSize = true;
            label9.FlatStyle = FlatStyle.Flat;
            label9.Location = new System.Drawing.Point(122, 151);
            label9.Margin = new Padding(4, 0, 4, 0);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(95, 16);
            label9.TabIndex = 12;
            label9.Text = "Data Port (RTP):";
            // 
            // label7
            // 
            label7.AutoSize = true;
            label7.FlatStyle = FlatStyle.Flat;
            label7.Location = new System.Drawing.Point(94, 87);
            label7.Margin = new Padding(4, 0, 4, 0);
            label7.Name = "label7";
            label7.Size = new System.Drawing.Size(120, 16);
            label7.TabIndex = 9;
            label7.Text = "Control Port (RCP):";
            // 
            // caiGroupNetwork
            // 
            caiGroupNetwork.Location = new System.Drawing.Point(234, 86);
            caiGroupNetwork.Margin = new Padding(4);
            caiGroupNetwork.Maximum = new decimal(new int[] { 239, 0, 0, 0 });
            caiGroupNetwork.Minimum = new decimal(new int[] { 225, 0, 0, 0 });
            caiGroupNetwork.Name = "caiGroupNetwork";
            caiGroupNetwork.Size = new System.Drawing.Size(113, 22);
            caiGroupNetwork.TabIndex = 2;
            caiGroupNetwork.TextAlign = HorizontalAlignment.Center;
            caiGroupNetwork.Value = new decimal(new int[] { 225, 0, 0, 0 });
            caiGroupNetwork.Validating += controls_Validating;
            // 
            // tmsPort
            // 
            tmsPort.Location = new System.Drawing.Point(234, 150);
            tmsPort.Margin = new Padding(4);
            tmsPort.Maximum = new decimal(new int[] { 65535, 0, 0, 0 });
            tmsPort.Minimum = new decimal(new int[] { 1024, 0, 0, 0 });
            tmsPort.Name = "tmsPort";
            tmsPort.Size = new System.Drawing.Size(113, 22);
            tmsPort.TabIndex = 4;
            tmsPort.TextAlign = HorizontalAlignment.Center;
            tmsPort.Value = new decimal(new int[] { 4007, 0, 0, 0 });
            tmsPort.Validating += controls_Validating;
            // 
            // label6
            // 
            label6.AutoSize = true;
            label6.FlatStyle = FlatStyle.Flat;
            label6.Location = new System.Drawing.Point(136, 55);
            label6.Margin = new Padding(4, 0, 4, 0);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(80, 16);
            label6.TabIndex = 10;
            label6.Text = "Radio Alias:";
            // 
            // arsPort
            // 
            arsPort.Location = new System.Drawing.Point(234, 118);
            arsPort.Margin = new Padding(4);
            arsPort.Maximum = new decimal(new int[] { 65535, 0, 0, 0 });
            arsPort.Minimum = new decimal(new int[] { 1024, 0, 0, 0 });
            arsPort.Name = "arsPort";
            arsPort.Size = new System.Drawing.Size(113, 22);
            arsPort.TabIndex = 3;
            arsPort.TextAlign = HorizontalAlignment.Center;
            arsPort.Value = new decimal(new int[] { 4005, 0, 0, 0 });
            arsPort.Validating += controls_Validating;
            // 
            // caiNetwork
            // 
            caiNetwork.Location = new System.Drawing.Point(234, 54);
            caiNetwork.Margin = new Padding(4);
            caiNetwork.Maximum = new decimal(new int[] { 126, 0, 0, 0 });
            caiNetwork.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            caiNetwork.Name = "caiNetwork";
            caiNetwork.Size = new System.Drawing.Size(113, 22);
            caiNetwork.TabIndex = 1;
            caiNetwork.TextAlign = HorizontalAlignment.Center;
            caiNetwork.Value = new decimal(new int[] { 12, 0, 0, 0 });
            caiNetwork.Validating += controls_Validating;
            // 
            // mototrboZoneChanTab
            // 
            mototrboZoneChanTab.Controls.Add(zoneChannelAliasesControl1);
            mototrboZoneChanTab.Location = new System.Drawing.Point(4, 25);
            mototrboZoneChanTab.Margin = new Padding(4);
            mototrboZoneChanTab.Name = "mototrboZoneChanTab";
            mototrboZoneChanTab.Padding = new Padding(4);
            mototrboZoneChanTab.Size = new System.Drawing.Size(1409, 530);
            mototrboZoneChanTab.TabIndex = 3;
            mototrboZoneChanTab.Text = "MOTOTRBO Channel and Scan Settings";
            mototrboZoneChanTab.UseVisualStyleBackColor = true;
            // 
            // zoneChannelAliasesControl1
            // 
            zoneChannelAliasesControl1.AutoSize = true;
            zoneChannelAliasesControl1.Dock = DockStyle.Fill;
            zoneChannelAliasesControl1.EnhancedUIAvailable = false;
            zoneChannelAliasesControl1.EnhancedUILicensed = false;
            zoneChannelAliasesControl1.EnhancedUITitle = null;
            zoneChannelAliasesControl1.Location = new System.Drawing.Point(4, 4);
            zoneChannelAliasesControl1.Margin = new Padding(3, 2, 3, 2);
            zoneChannelAliasesControl1.Name = "zoneChannelAliasesControl1";
            zoneChannelAliasesControl1.PictureAttachmentsAvailable = false;
            zoneChannelAliasesControl1.PictureAttachmentsLicensed = false;
            zoneChannelAliasesControl1.scanGroups = null;
            zoneChannelAliasesControl1.Size = new System.Drawing.Size(1401, 522);
            zoneChannelAliasesControl1.TabIndex = 0;
            zoneChannelAliasesControl1.Zones = null;
            zoneChannelAliasesControl1.Validating += controls_Validating;
            // 
            // gpsTab
            // 
            gpsTab.Controls.Add(gpsHelpLink);
            gpsTab.Controls.Add(GPSEnablePanel);
            gpsTab.Controls.Add(GPSEnabled);
            gpsTab.Location = new System.Drawing.Point(4, 25);
            gpsTab.Margin = new Padding(4);
            gpsTab.Name = "gpsTab";
            gpsTab.Padding = new Padding(4);
            gpsTab.Size = new System.Drawing.Size(1409, 530);
            gpsTab.TabIndex = 4;
            gpsTab.Text = "MOTOTRBO GPS";
            gpsTab.UseVisualStyleBackColor = true;
            // 
            // gpsHelpLink
            // 
            gpsHelpLink.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            gpsHelpLink.AutoSize = true;
            gpsHelpLink.Location = new System.Drawing.Point(-5701, 15);
            gpsHelpLink.Margin = new Padding(4, 0, 4, 0);
            gpsHelpLink.Name = "gpsHelpLink";
            gpsHelpLink.Size = new System.Drawing.Size(157, 16);
            gpsHelpLink.TabIndex = 3;
            gpsHelpLink.TabStop = true;
            gpsHelpLink.Text = "What is Location Server?";
            gpsHelpLink.LinkClicked += linkLabel1_LinkClicked;
            // 
            // GPSEnablePanel
            // 
            GPSEnablePanel.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            GPSEnablePanel.Controls.Add(label14);
            GPSEnablePanel.Controls.Add(label22);
            GPSEnablePanel.Controls.Add(minPollRate);
            GPSEnablePanel.Controls.Add(pollRateLabel);
            GPSEnablePanel.Enabled = false;
            GPSEnablePanel.Location = new System.Drawing.Point(0, 43);
            GPSEnablePanel.Margin = new Padding(4);
            GPSEnablePanel.Name = "GPSEnablePanel";
            GPSEnablePanel.Size = new System.Drawing.Size(1401, 522);
            GPSEnablePanel.TabIndex = 1;
            // 
            // label14
            // 
            label14.AutoSize = true;
            label14.FlatStyle = FlatStyle.Flat;
            label14.Location = new System.Drawing.Point(63, 26);
            label14.Margin = new Padding(4, 0, 4, 0);
            label14.Name = "label14";
            label14.Size = new System.Drawing.Size(279, 16);
            label14.TabIndex = 8;
            label14.Text = "Kenwood NEXEDGE Compatible RCM Emulator";
            // 
            // label22
            // 
            label22.AutoSize = true;
            label22.FlatStyle = FlatStyle.Flat;
            label22.Location = new System.Drawing.Point(340, 74);
            label22.Margin = new Padding(4, 0, 4, 0);
            label22.Name = "label22";
            label22.Size = new System.Drawing.Size(59, 16);
            label22.TabIndex = 7;
            label22.Text = "Seconds";
            // 
            // minPollRate
            // 
            minPollRate.Location = new System.Drawing.Point(203, 70);
            minPollRate.Margin = new Padding(4);
            minPollRate.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            minPollRate.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            minPollRate.Name = "minPollRate";
            minPollRate.Size = new System.Drawing.Size(113, 22);
            minPollRate.TabIndex = 6;
            minPollRate.TextAlign = HorizontalAlignment.Center;
            minPollRate.Value = new decimal(new int[] { 30, 0, 0, 0 });
            minPollRate.Validating += controls_Validating;
            // 
            // pollRateLabel
            // 
            pollRateLabel.FlatStyle = FlatStyle.Flat;
            pollRateLabel.Location = new System.Drawing.Point(63, 71);
            pollRateLabel.Margin = new Padding(4, 0, 4, 0);
            pollRateLabel.Name = "pollRateLabel";
            pollRateLabel.Size = new System.Drawing.Size(132, 20);
            pollRateLabel.TabIndex = 5;
            pollRateLabel.Text = "Poll Rate";
            pollRateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // GPSEnabled
            // 
            GPSEnabled.AutoSize = true;
            GPSEnabled.FlatStyle = FlatStyle.System;
            GPSEnabled.Location = new System.Drawing.Point(23, 15);
            GPSEnabled.Margin = new Padding(4);
            GPSEnabled.Name = "GPSEnabled";
            GPSEnabled.Size = new System.Drawing.Size(164, 21);
            GPSEnabled.TabIndex = 1;
            GPSEnabled.Text = "Enable MOTOTRBO GPS";
            GPSEnabled.UseVisualStyleBackColor = true;
            GPSEnabled.CheckedChanged += GPSEnabled_CheckedChanged;
            GPSEnabled.Validating += controls_Validating;
            // 
            // nexedgeRadioTab
            // 
            nexedgeRadioTab.Controls.Add(groupNxdnExtras);
            nexedgeRadioTab.Controls.Add(groupBox3);
            nexedgeRadioTab.Controls.Add(groupBox2);
            nexedgeRadioTab.Location = new System.Drawing.Point(4, 25);
            nexedgeRadioTab.Margin = new Padding(4);
            nexedgeRadioTab.Name = "nexedgeRadioTab";
            nexedgeRadioTab.Padding = new Padding(4);
            nexedgeRadioTab.Size = new System.Drawing.Size(1409, 530);
            nexedgeRadioTab.TabIndex = 15;
            nexedgeRadioTab.Text = "NXDN Repeater Settings";
            nexedgeRadioTab.UseVisualStyleBackColor = true;
            // 
            // groupNxdnExtras
            // 
            groupNxdnExtras.Controls.Add(tableLayoutPanel3);
            groupNxdnExtras.FlatStyle = FlatStyle.Flat;
            groupNxdnExtras.Location = new System.Drawing.Point(429, 282);
            groupNxdnExtras.Margin = new Padding(4);
            groupNxdnExtras.Name = "groupNxdnExtras";
            groupNxdnExtras.Padding = new Padding(4);
            groupNxdnExtras.Size = new System.Drawing.Size(483, 100);
            groupNxdnExtras.TabIndex = 19;
            groupNxdnExtras.TabStop = false;
            groupNxdnExtras.Text = "NXDN Extras";
            groupNxdnExtras.Visible = false;
            // 
            // tableLayoutPanel3
            // 
            tableLayoutPanel3.ColumnCount = 1;
            tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            tableLayoutPanel3.Controls.Add(checkUseCallAckTrunked, 0, 1);
            tableLayoutPanel3.Controls.Add(checkUseCallAckConventional, 0, 0);
            tableLayoutPanel3.Location = new System.Drawing.Point(8, 23);
            tableLayoutPanel3.Margin = new Padding(4);
            tableLayoutPanel3.Name = "tableLayoutPanel3";
            tableLayoutPanel3.RowCount = 2;
            tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 50F));
            tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 50F));
            tableLayoutPanel3.Size = new System.Drawing.Size(467, 63);
            tableLayoutPanel3.TabIndex = 16;
            // 
            // checkUseCallAckTrunked
            // 
            checkUseCallAckTrunked.AutoSize = true;
            checkUseCallAckTrunked.FlatStyle = FlatStyle.System;
            checkUseCallAckTrunked.Location = new System.Drawing.Point(4, 35);
            checkUseCallAckTrunked.Margin = new Padding(4);
            checkUseCallAckTrunked.Name = "checkUseCallAckTrunked";
            checkUseCallAckTrunked.Size = new System.Drawing.Size(419, 21);
            checkUseCallAckTrunked.TabIndex = 1;
            checkUseCallAckTrunked.Text = "Gateway randomizes Call Ack Peer ID (ISN) on network group call xmit";
            checkUseCallAckTrunked.UseVisualStyleBackColor = true;
            // 
            // checkUseCallAckConventional
            // 
            checkUseCallAckConventional.AutoSize = true;
            checkUseCallAckConventional.FlatStyle = FlatStyle.System;
            checkUseCallAckConventional.Location = new System.Drawing.Point(4, 4);
            checkUseCallAckConventional.Margin = new Padding(4);
            checkUseCallAckConventional.Name = "checkUseCallAckConventional";
            checkUseCallAckConventional.Size = new System.Drawing.Size(330, 21);
            checkUseCallAckConventional.TabIndex = 0;
            checkUseCallAckConventional.Text = "Gateway randomizes Call Ack Peer ID (ISN) on call xmit";
            checkUseCallAckConventional.UseVisualStyleBackColor = true;
            // 
            // groupBox3
            // 
            groupBox3.Controls.Add(tableLayoutPanel2);
            groupBox3.FlatStyle = FlatStyle.Flat;
            groupBox3.Location = new System.Drawing.Point(461, 31);
            groupBox3.Margin = new Padding(4);
            groupBox3.Name = "groupBox3";
            groupBox3.Padding = new Padding(4);
            groupBox3.Size = new System.Drawing.Size(377, 193);
            groupBox3.TabIndex = 18;
            groupBox3.TabStop = false;
            groupBox3.Text = "Status Poll Timers";
            // 
            // tableLayoutPanel2
            // 
            tableLayoutPanel2.ColumnCount = 2;
            tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 60F));
            tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 40F));
            tableLayoutPanel2.Controls.Add(analogOnlineStatus, 1, 0);
            tableLayoutPanel2.Controls.Add(label26, 0, 0);
            tableLayoutPanel2.Controls.Add(label27, 0, 1);
            tableLayoutPanel2.Controls.Add(label28, 0, 2);
            tableLayoutPanel2.Controls.Add(lbl, 0, 3);
            tableLayoutPanel2.Controls.Add(label30, 0, 4);
            tableLayoutPanel2.Controls.Add(analogOfflineStatus, 1, 1);
            tableLayoutPanel2.Controls.Add(digitalOnlineStatus, 1, 2);
            tableLayoutPanel2.Controls.Add(digitalOfflineStatus, 1, 3);
            tableLayoutPanel2.Controls.Add(digitalHornAlertStatus, 1, 4);
            tableLayoutPanel2.Location = new System.Drawing.Point(8, 23);
            tableLayoutPanel2.Margin = new Padding(4);
            tableLayoutPanel2.Name = "tableLayoutPanel2";
            tableLayoutPanel2.RowCount = 5;
            tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
            tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
            tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
            tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
            tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 20F));
            tableLayoutPanel2.Size = new System.Drawing.Size(361, 156);
            tableLayoutPanel2.TabIndex = 15;
            // 
            // analogOnlineStatus
            // 
            analogOnlineStatus.Location = new System.Drawing.Point(220, 4);
            analogOnlineStatus.Margin = new Padding(4);
            analogOnlineStatus.Maximum = new decimal(new int[] { 79, 0, 0, 0 });
            analogOnlineStatus.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            analogOnlineStatus.Name = "analogOnlineStatus";
            analogOnlineStatus.Size = new System.Drawing.Size(113, 22);
            analogOnlineStatus.TabIndex = 11;
            analogOnlineStatus.TextAlign = HorizontalAlignment.Center;
            analogOnlineStatus.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // label26
            // 
            label26.Anchor = AnchorStyles.Right;
            label26.AutoSize = true;
            label26.Location = new System.Drawing.Point(85, 7);
            label26.Margin = new Padding(4, 0, 4, 0);
            label26.Name = "label26";
            label26.Size = new System.Drawing.Size(127, 16);
            label26.TabIndex = 12;
            label26.Text = "Analog Online (x10s)";
            // 
            // label27
            // 
            label27.Anchor = AnchorStyles.Right;
            label27.AutoSize = true;
            label27.Location = new System.Drawing.Point(86, 38);
            label27.Margin = new Padding(4, 0, 4, 0);
            label27.Name = "label27";
            label27.Size = new System.Drawing.Size(126, 16);
            label27.TabIndex = 12;
            label27.Text = "Analog Offline (x10s)";
            // 
            // label28
            // 
            label28.Anchor = AnchorStyles.Right;
            label28.AutoSize = true;
            label28.Location = new System.Drawing.Point(90, 69);
            label28.Margin = new Padding(4, 0, 4, 0);
            label28.Name = "label28";
            label28.Size = new System.Drawing.Size(122, 16);
            label28.TabIndex = 12;
            label28.Text = "Digital Online (x10s)";
            // 
            // lbl
            // 
            lbl.Anchor = AnchorStyles.Right;
            lbl.AutoSize = true;
            lbl.Location = new System.Drawing.Point(91, 100);
            lbl.Margin = new Padding(4, 0, 4, 0);
            lbl.Name = "lbl";
            lbl.Size = new System.Drawing.Size(121, 16);
            lbl.TabIndex = 12;
            lbl.Text = "Digital Offline (x10s)";
            // 
            // label30
            // 
            label30.Anchor = AnchorStyles.Right;
            label30.AutoSize = true;
            label30.Location = new System.Drawing.Point(71, 132);
            label30.Margin = new Padding(4, 0, 4, 0);
            label30.Name = "label30";
            label30.Size = new System.Drawing.Size(141, 16);
            label30.TabIndex = 12;
            label30.Text = "Digital Horn Alert (x10s)";
            // 
            // analogOfflineStatus
            // 
            analogOfflineStatus.Location = new System.Drawing.Point(220, 35);
            analogOfflineStatus.Margin = new Padding(4);
            analogOfflineStatus.Maximum = new decimal(new int[] { 79, 0, 0, 0 });
            analogOfflineStatus.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            analogOfflineStatus.Name = "analogOfflineStatus";
            analogOfflineStatus.Size = new System.Drawing.Size(113, 22);
            analogOfflineStatus.TabIndex = 11;
            analogOfflineStatus.TextAlign = HorizontalAlignment.Center;
            analogOfflineStatus.Value = new decimal(new int[] { 11, 0, 0, 0 });
            // 
            // digitalOnlineStatus
            // 
            digitalOnlineStatus.Location = new System.Drawing.Point(220, 66);
            digitalOnlineStatus.Margin = new Padding(4);
            digitalOnlineStatus.Maximum = new decimal(new int[] { 207, 0, 0, 0 });
            digitalOnlineStatus.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            digitalOnlineStatus.Name = "digitalOnlineStatus";
            digitalOnlineStatus.Size = new System.Drawing.Size(113, 22);
            digitalOnlineStatus.TabIndex = 11;
            digitalOnlineStatus.TextAlign = HorizontalAlignment.Center;
            digitalOnlineStatus.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // digitalOfflineStatus
            // 
            digitalOfflineStatus.Location = new System.Drawing.Point(220, 97);
            digitalOfflineStatus.Margin = new Padding(4);
            digitalOfflineStatus.Maximum = new decimal(new int[] { 207, 0, 0, 0 });
            digitalOfflineStatus.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            digitalOfflineStatus.Name = "digitalOfflineStatus";
            digitalOfflineStatus.Size = new System.Drawing.Size(113, 22);
            digitalOfflineStatus.TabIndex = 11;
            digitalOfflineStatus.TextAlign = HorizontalAlignment.Center;
            digitalOfflineStatus.Value = new decimal(new int[] { 11, 0, 0, 0 });
            // 
            // digitalHornAlertStatus
            // 
            digitalHornAlertStatus.Location = new System.Drawing.Point(220, 128);
            digitalHornAlertStatus.Margin = new Padding(4);
            digitalHornAlertStatus.Maximum = new decimal(new int[] { 207, 0, 0, 0 });
            digitalHornAlertStatus.Minimum = new decimal(new int[] { 10, 0, 0, 0 });
            digitalHornAlertStatus.Name = "digitalHornAlertStatus";
            digitalHornAlertStatus.Size = new System.Drawing.Size(113, 22);
            digitalHornAlertStatus.TabIndex = 11;
            digitalHornAlertStatus.TextAlign = HorizontalAlignment.Center;
            digitalHornAlertStatus.Value = new decimal(new int[] { 70, 0, 0, 0 });
            // 
            // groupBox2
            // 
            groupBox2.Controls.Add(tableLayoutPanel1);
            groupBox2.FlatStyle = FlatStyle.Flat;
            groupBox2.Location = new System.Drawing.Point(47, 31);
            groupBox2.Margin = new Padding(4);
            groupBox2.Name = "groupBox2";
            groupBox2.Padding = new Padding(4);
            groupBox2.Size = new System.Drawing.Size(375, 224);
            groupBox2.TabIndex = 17;
            groupBox2.TabStop = false;
            groupBox2.Text = "General";
            // 
            // tableLayoutPanel1
            // 
            tableLayoutPanel1.ColumnCount = 2;
            tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 60F));
            tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 40F));
            tableLayoutPanel1.Controls.Add(label37, 0, 5);
            tableLayoutPanel1.Controls.Add(ownAnalogFleet, 1, 0);
            tableLayoutPanel1.Controls.Add(label15, 0, 0);
            tableLayoutPanel1.Controls.Add(label21, 0, 1);
            tableLayoutPanel1.Controls.Add(label23, 0, 2);
            tableLayoutPanel1.Controls.Add(label24, 0, 3);
            tableLayoutPanel1.Controls.Add(label25, 0, 4);
            tableLayoutPanel1.Controls.Add(ownAnalogId, 1, 1);
            tableLayoutPanel1.Controls.Add(ownDigitalId, 1, 2);
            tableLayoutPanel1.Controls.Add(fleetsyncResetTimer, 1, 3);
            tableLayoutPanel1.Controls.Add(nxdnResetTimer, 1, 4);
            tableLayoutPanel1.Controls.Add(receivePttIdWaitTimeoutMs, 1, 5);
            tableLayoutPanel1.Location = new System.Drawing.Point(8, 23);
            tableLayoutPanel1.Margin = new Padding(4);
            tableLayoutPanel1.Name = "tableLayoutPanel1";
            tableLayoutPanel1.RowCount = 6;
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel1.Size = new System.Drawing.Size(359, 188);
            tableLayoutPanel1.TabIndex = 14;
            // 
            // label37
            // 
            label37.Anchor = AnchorStyles.Right;
            label37.AutoSize = true;
            label37.Location = new System.Drawing.Point(32, 163);
            label37.Margin = new Padding(4, 0, 4, 0);
            label37.Name = "label37";
            label37.Size = new System.Drawing.Size(179, 16);
            label37.TabIndex = 13;
            label37.Text = "PTT ID Receive Wait Timeout";
            // 
            // ownAnalogFleet
            // 
            ownAnalogFleet.Location = new System.Drawing.Point(219, 4);
            ownAnalogFleet.Margin = new Padding(4);
            ownAnalogFleet.Maximum = new decimal(new int[] { 349, 0, 0, 0 });
            ownAnalogFleet.Minimum = new decimal(new int[] { 100, 0, 0, 0 });
            ownAnalogFleet.Name = "ownAnalogFleet";
            ownAnalogFleet.Size = new System.Drawing.Size(113, 22);
            ownAnalogFleet.TabIndex = 11;
            ownAnalogFleet.TextAlign = HorizontalAlignment.Center;
            ownAnalogFleet.Value = new decimal(new int[] { 100, 0, 0, 0 });
            // 
            // label15
            // 
            label15.Anchor = AnchorStyles.Right;
            label15.AutoSize = true;
            label15.Location = new System.Drawing.Point(105, 7);
            label15.Margin = new Padding(4, 0, 4, 0);
            label15.Name = "label15";
            label15.Size = new System.Drawing.Size(106, 16);
            label15.TabIndex = 12;
            label15.Text = "Analog Fleet ID";
            // 
            // label21
            // 
            label21.Anchor = AnchorStyles.Right;
            label21.AutoSize = true;
            label21.Location = new System.Drawing.Point(117, 38);
            label21.Margin = new Padding(4, 0, 4, 0);
            label21.Name = "label21";
            label21.Size = new System.Drawing.Size(94, 16);
            label21.TabIndex = 12;
            label21.Text = "Analog ID (DFS)";
            // 
            // label23
            // 
            label23.Anchor = AnchorStyles.Right;
            label23.AutoSize = true;
            label23.Location = new System.Drawing.Point(123, 69);
            label23.Margin = new Padding(4, 0, 4, 0);
            label23.Name = "label23";
            label23.Size = new System.Drawing.Size(88, 16);
            label23.TabIndex = 12;
            label23.Text = "Digital ID (UID)";
            // 
            // label24
            // 
            label24.Anchor = AnchorStyles.Right;
            label24.AutoSize = true;
            label24.Location = new System.Drawing.Point(79, 100);
            label24.Margin = new Padding(4, 0, 4, 0);
            label24.Name = "label24";
            label24.Size = new System.Drawing.Size(132, 16);
            label24.TabIndex = 12;
            label24.Text = "FleetSync ID Reset Timer";
            // 
            // label25
            // 
            label25.Anchor = AnchorStyles.Right;
            label25.AutoSize = true;
            label25.Location = new System.Drawing.Point(101, 131);
            label25.Margin = new Padding(4, 0, 4, 0);
            label25.Name = "label25";
            label25.Size = new System.Drawing.Size(110, 16);
            label25.TabIndex = 12;
            label25.Text = "NXDN ID Reset Timer";
            // 
            // ownAnalogId
            // 
            ownAnalogId.Location = new System.Drawing.Point(219, 35);
            ownAnalogId.Margin = new Padding(4);
            ownAnalogId.Maximum = new decimal(new int[] { 4999, 0, 0, 0 });
            ownAnalogId.Minimum = new decimal(new int[] { 1000, 0, 0, 0 });
            ownAnalogId.Name = "ownAnalogId";
            ownAnalogId.Size = new System.Drawing.Size(113, 22);
            ownAnalogId.TabIndex = 11;
            ownAnalogId.TextAlign = HorizontalAlignment.Center;
            ownAnalogId.Value = new decimal(new int[] { 1001, 0, 0, 0 });
            // 
            // ownDigitalId
            // 
            ownDigitalId.Location = new System.Drawing.Point(219, 66);
            ownDigitalId.Margin = new Padding(4);
            ownDigitalId.Maximum = new decimal(new int[] { 65519, 0, 0, 0 });
            ownDigitalId.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ownDigitalId.Name = "ownDigitalId";
            ownDigitalId.Size = new System.Drawing.Size(113, 22);
            ownDigitalId.TabIndex = 11;
            ownDigitalId.TextAlign = HorizontalAlignment.Center;
            ownDigitalId.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // fleetsyncResetTimer
            // 
            fleetsyncResetTimer.Location = new System.Drawing.Point(219, 97);
            fleetsyncResetTimer.Margin = new Padding(4);
            fleetsyncResetTimer.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            fleetsyncResetTimer.Name = "fleetsyncResetTimer";
            fleetsyncResetTimer.Size = new System.Drawing.Size(113, 22);
            fleetsyncResetTimer.TabIndex = 11;
            fleetsyncResetTimer.TextAlign = HorizontalAlignment.Center;
            fleetsyncResetTimer.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // nxdnResetTimer
            // 
            nxdnResetTimer.Location = new System.Drawing.Point(219, 128);
            nxdnResetTimer.Margin = new Padding(4);
            nxdnResetTimer.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            nxdnResetTimer.Name = "nxdnResetTimer";
            nxdnResetTimer.Size = new System.Drawing.Size(113, 22);
            nxdnResetTimer.TabIndex = 11;
            nxdnResetTimer.TextAlign = HorizontalAlignment.Center;
            nxdnResetTimer.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // receivePttIdWaitTimeoutMs
            // 
            receivePttIdWaitTimeoutMs.Location = new System.Drawing.Point(219, 159);
            receivePttIdWaitTimeoutMs.Margin = new Padding(4);
            receivePttIdWaitTimeoutMs.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            receivePttIdWaitTimeoutMs.Name = "receivePttIdWaitTimeoutMs";
            receivePttIdWaitTimeoutMs.Size = new System.Drawing.Size(113, 22);
            receivePttIdWaitTimeoutMs.TabIndex = 14;
            receivePttIdWaitTimeoutMs.TextAlign = HorizontalAlignment.Center;
            receivePttIdWaitTimeoutMs.Value = new decimal(new int[] { 500, 0, 0, 0 });
            // 
            // nexedgeZoneChan
            // 
            nexedgeZoneChan.Controls.Add(nexedgeZoneChanCtrl1);
            nexedgeZoneChan.Location = new System.Drawing.Point(4, 25);
            nexedgeZoneChan.Margin = new Padding(4);
            nexedgeZoneChan.Name = "nexedgeZoneChan";
            nexedgeZoneChan.Padding = new Padding(4);
            nexedgeZoneChan.Size = new System.Drawing.Size(1409, 530);
            nexedgeZoneChan.TabIndex = 6;
            nexedgeZoneChan.Text = "NXDN Channel Settings";
            nexedgeZoneChan.UseVisualStyleBackColor = true;
            // 
            // nexedgeZoneChanCtrl1
            // 
            nexedgeZoneChanCtrl1.Dock = DockStyle.Fill;
            nexedgeZoneChanCtrl1.Location = new System.Drawing.Point(4, 4);
            nexedgeZoneChanCtrl1.Margin = new Padding(5);
            nexedgeZoneChanCtrl1.Name = "nexedgeZoneChanCtrl1";
            nexedgeZoneChanCtrl1.Size = new System.Drawing.Size(1401, 522);
            nexedgeZoneChanCtrl1.TabIndex = 0;
            // 
            // analog4WireTab
            // 
            analog4WireTab.Controls.Add(groupBox6);
            analog4WireTab.Controls.Add(groupBox5);
            analog4WireTab.Location = new System.Drawing.Point(4, 25);
            analog4WireTab.Margin = new Padding(4);
            analog4WireTab.Name = "analog4WireTab";
            analog4WireTab.Padding = new Padding(4);
            analog4WireTab.Size = new System.Drawing.Size(1409, 530);
            analog4WireTab.TabIndex = 10;
            analog4WireTab.Text = "Analog 4-Wire";
            analog4WireTab.UseVisualStyleBackColor = true;
            // 
            // groupBox6
            // 
            groupBox6.Controls.Add(tableLayoutPanel7);
            groupBox6.FlatStyle = FlatStyle.Flat;
            groupBox6.Location = new System.Drawing.Point(509, 23);
            groupBox6.Margin = new Padding(4);
            groupBox6.Name = "groupBox6";
            groupBox6.Padding = new Padding(4);
            groupBox6.Size = new System.Drawing.Size(437, 324);
            groupBox6.TabIndex = 4;
            groupBox6.TabStop = false;
            groupBox6.Text = "Receive Settings";
            // 
            // tableLayoutPanel7
            // 
            tableLayoutPanel7.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            tableLayoutPanel7.ColumnCount = 2;
            tableLayoutPanel7.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 200F));
            tableLayoutPanel7.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            tableLayoutPanel7.Controls.Add(corTimeoutLabel, 0, 5);
            tableLayoutPanel7.Controls.Add(voxLevel, 1, 2);
            tableLayoutPanel7.Controls.Add(enableVOX, 0, 0);
            tableLayoutPanel7.Controls.Add(rxActiveState, 1, 1);
            tableLayoutPanel7.Controls.Add(label12, 0, 1);
            tableLayoutPanel7.Controls.Add(label39, 0, 2);
            tableLayoutPanel7.Controls.Add(label42, 0, 3);
            tableLayoutPanel7.Controls.Add(voxHangtime, 1, 3);
            tableLayoutPanel7.Controls.Add(enableCorTimeoutTimer, 0, 4);
            tableLayoutPanel7.Controls.Add(corTimeoutSeconds, 1, 5);
            tableLayoutPanel7.Location = new System.Drawing.Point(43, 42);
            tableLayoutPanel7.Margin = new Padding(4);
            tableLayoutPanel7.Name = "tableLayoutPanel7";
            tableLayoutPanel7.RowCount = 6;
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.RowStyles.Add(new RowStyle(SizeType.Percent, 16.66667F));
            tableLayoutPanel7.Size = new System.Drawing.Size(355, 240);
            tableLayoutPanel7.TabIndex = 5;
            // 
            // corTimeoutLabel
            // 
            corTimeoutLabel.Anchor = AnchorStyles.Right;
            corTimeoutLabel.AutoSize = true;
            corTimeoutLabel.Enabled = false;
            corTimeoutLabel.Location = new System.Drawing.Point(90, 212);
            corTimeoutLabel.Margin = new Padding(4, 0, 4, 0);
            corTimeoutLabel.Name = "corTimeoutLabel";
            corTimeoutLabel.Size = new System.Drawing.Size(106, 16);
            corTimeoutLabel.TabIndex = 5;
            corTimeoutLabel.Text = "Seconds Allowed:";
            corTimeoutLabel.Visible = false;
            // 
            // voxLevel
            // 
            voxLevel.Anchor = AnchorStyles.Left;
            voxLevel.Enabled = false;
            voxLevel.Location = new System.Drawing.Point(204, 89);
            voxLevel.Margin = new Padding(4);
            voxLevel.Maximum = new decimal(new int[] { 0, 0, 0, 0 });
            voxLevel.Minimum = new decimal(new int[] { 80, 0, 0, -2147483648 });
            voxLevel.Name = "voxLevel";
            voxLevel.Size = new System.Drawing.Size(107, 22);
            voxLevel.TabIndex = 7;
            voxLevel.TextAlign = HorizontalAlignment.Center;
            voxLevel.Value = new decimal(new int[] { 20, 0, 0, -2147483648 });
            // 
            // enableVOX
            // 
            enableVOX.Anchor = AnchorStyles.Left;
            enableVOX.AutoSize = true;
            tableLayoutPanel7.SetColumnSpan(enableVOX, 2);
            enableVOX.Enabled = false;
            enableVOX.FlatStyle = FlatStyle.System;
            enableVOX.Location = new System.Drawing.Point(4, 9);
            enableVOX.Margin = new Padding(4);
            enableVOX.Name = "enableVOX";
            enableVOX.Size = new System.Drawing.Size(111, 21);
            enableVOX.TabIndex = 5;
            enableVOX.Text = "Enable VOX";
            enableVOX.UseVisualStyleBackColor = true;
            enableVOX.CheckedChanged += enableVOX_CheckedChanged;
            // 
            // rxActiveState
            // 
            rxActiveState.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            rxActiveState.DropDownStyle = ComboBoxStyle.DropDownList;
            rxActiveState.FlatStyle = FlatStyle.System;
            rxActiveState.FormattingEnabled = true;
            rxActiveState.Location = new System.Drawing.Point(204, 48);
            rxActiveState.Margin = new Padding(4);
            rxActiveState.Name = "rxActiveState";
            rxActiveState.Size = new System.Drawing.Size(147, 24);
            rxActiveState.TabIndex = 6;
            // 
            // label12
            // 
            label12.Anchor = AnchorStyles.Right;
            label12.AutoSize = true;
            label12.Location = new System.Drawing.Point(76, 52);
            label12.Margin = new Padding(4, 0, 4, 0);
            label12.Name = "label12";
            label12.Size = new System.Drawing.Size(120, 16);
            label12.TabIndex = 0;
            label12.Text = "RX Active Polarity:";
            // 
            // label39
            // 
            label39.Anchor = AnchorStyles.Right;
            label39.AutoSize = true;
            label39.Location = new System.Drawing.Point(71, 92);
            label39.Margin = new Padding(4, 0, 4, 0);
            label39.Name = "label39";
            label39.Size = new System.Drawing.Size(125, 16);
            label39.TabIndex = 0;
            label39.Text = "VOX Audio Threshold:";
            // 
            // label42
            // 
            label42.Anchor = AnchorStyles.Right;
            label42.AutoSize = true;
            label42.Location = new System.Drawing.Point(27, 132);
            label42.Margin = new Padding(4, 0, 4, 0);
            label42.Name = "label42";
            label42.Size = new System.Drawing.Size(169, 16);
            label42.TabIndex = 0;
            label42.Text = "VOX Reset/Hangtime (mS):";
            // 
            // voxHangtime
            // 
            voxHangtime.Anchor = AnchorStyles.Left;
            voxHangtime.Enabled = false;
            voxHangtime.Location = new System.Drawing.Point(204, 129);
            voxHangtime.Margin = new Padding(4);
            voxHangtime.Maximum = new decimal(new int[] { 10000, 0, 0, 0 });
            voxHangtime.Name = "voxHangtime";
            voxHangtime.Size = new System.Drawing.Size(107, 22);
            voxHangtime.TabIndex = 8;
            voxHangtime.TextAlign = HorizontalAlignment.Center;
            voxHangtime.Value = new decimal(new int[] { 1000, 0, 0, 0 });
            // 
            // enableCorTimeoutTimer
            // 
            enableCorTimeoutTimer.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            enableCorTimeoutTimer.AutoSize = true;
            tableLayoutPanel7.SetColumnSpan(enableCorTimeoutTimer, 2);
            enableCorTimeoutTimer.Enabled = false;
            enableCorTimeoutTimer.FlatStyle = FlatStyle.System;
            enableCorTimeoutTimer.Location = new System.Drawing.Point(3, 161);
            enableCorTimeoutTimer.Margin = new Padding(3, 1, 3, 1);
            enableCorTimeoutTimer.Name = "enableCorTimeoutTimer";
            enableCorTimeoutTimer.Size = new System.Drawing.Size(203, 38);
            enableCorTimeoutTimer.TabIndex = 9;
            enableCorTimeoutTimer.Text = "Enable COR Timeout Timer";
            enableCorTimeoutTimer.UseVisualStyleBackColor = true;
            enableCorTimeoutTimer.Visible = false;
            // 
            // corTimeoutSeconds
            // 
            corTimeoutSeconds.Anchor = AnchorStyles.Left;
            corTimeoutSeconds.Enabled = false;
            corTimeoutSeconds.Location = new System.Drawing.Point(204, 209);
            corTimeoutSeconds.Margin = new Padding(4);
            corTimeoutSeconds.Maximum = new decimal(new int[] { 60000, 0, 0, 0 });
            corTimeoutSeconds.Minimum = new decimal(new int[] { 5, 0, 0, 0 });
            corTimeoutSeconds.Name = "corTimeoutSeconds";
            corTimeoutSeconds.Size = new System.Drawing.Size(107, 22);
            corTimeoutSeconds.TabIndex = 10;
            corTimeoutSeconds.TextAlign = HorizontalAlignment.Center;
            corTimeoutSeconds.Value = new decimal(new int[] { 60, 0, 0, 0 });
            corTimeoutSeconds.Visible = false;
            // 
            // groupBox5
            // 
            groupBox5.Controls.Add(tableLayoutPanel6);
            groupBox5.FlatStyle = FlatStyle.Flat;
            groupBox5.Location = new System.Drawing.Point(27, 23);
            groupBox5.Margin = new Padding(4);
            groupBox5.Name = "groupBox5";
            groupBox5.Padding = new Padding(4);
            groupBox5.Size = new System.Drawing.Size(437, 324);
            groupBox5.TabIndex = 3;
            groupBox5.TabStop = false;
            groupBox5.Text = "Transmit Settings";
            // 
            // tableLayoutPanel6
            // 
            tableLayoutPanel6.Anchor = AnchorStyles.Left;
            tableLayoutPanel6.ColumnCount = 2;
            tableLayoutPanel6.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 149F));
            tableLayoutPanel6.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            tableLayoutPanel6.Controls.Add(pttTimeoutSeconds, 1, 3);
            tableLayoutPanel6.Controls.Add(pttTimeoutLabel, 0, 3);
            tableLayoutPanel6.Controls.Add(transmitInterupt, 0, 1);
            tableLayoutPanel6.Controls.Add(txActiveState, 1, 0);
            tableLayoutPanel6.Controls.Add(label11, 0, 0);
            tableLayoutPanel6.Controls.Add(enablePttTimeoutTimer, 0, 2);
            tableLayoutPanel6.Controls.Add(pttTimeoutNotification, 0, 4);
            tableLayoutPanel6.Location = new System.Drawing.Point(43, 42);
            tableLayoutPanel6.Margin = new Padding(4);
            tableLayoutPanel6.Name = "tableLayoutPanel6";
            tableLayoutPanel6.RowCount = 7;
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28531F));
            tableLayoutPanel6.RowStyles.Add(new RowStyle(SizeType.Percent, 14.28816F));
            tableLayoutPanel6.Size = new System.Drawing.Size(355, 279);
            tableLayoutPanel6.TabIndex = 5;
            // 
            // pttTimeoutSeconds
            // 
            pttTimeoutSeconds.Anchor = AnchorStyles.Left;
            pttTimeoutSeconds.Location = new System.Drawing.Point(153, 125);
            pttTimeoutSeconds.Margin = new Padding(4);
            pttTimeoutSeconds.Maximum = new decimal(new int[] { 60000, 0, 0, 0 });
            pttTimeoutSeconds.Minimum = new decimal(new int[] { 5, 0, 0, 0 });
            pttTimeoutSeconds.Name = "pttTimeoutSeconds";
            pttTimeoutSeconds.Size = new System.Drawing.Size(107, 22);
            pttTimeoutSeconds.TabIndex = 4;
            pttTimeoutSeconds.TextAlign = HorizontalAlignment.Center;
            pttTimeoutSeconds.Value = new decimal(new int[] { 60, 0, 0, 0 });
            pttTimeoutSeconds.ValueChanged += pttTimeoutSeconds_ValueChanged;
            // 
            // pttTimeoutLabel
            // 
            pttTimeoutLabel.Anchor = AnchorStyles.Right;
            pttTimeoutLabel.AutoSize = true;
            pttTimeoutLabel.Location = new System.Drawing.Point(41, 128);
            pttTimeoutLabel.Margin = new Padding(4, 0, 4, 0);
            pttTimeoutLabel.Name = "pttTimeoutLabel";
            pttTimeoutLabel.Size = new System.Drawing.Size(104, 16);
            pttTimeoutLabel.TabIndex = 4;
            pttTimeoutLabel.Text = "Seconds Allowed:";
            // 
            // transmitInterupt
            // 
            transmitInterupt.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            transmitInterupt.AutoSize = true;
            tableLayoutPanel6.SetColumnSpan(transmitInterupt, 2);
            transmitInterupt.FlatStyle = FlatStyle.System;
            transmitInterupt.Location = new System.Drawing.Point(4, 43);
            transmitInterupt.Margin = new Padding(4);
            transmitInterupt.Name = "transmitInterupt";
            transmitInterupt.Size = new System.Drawing.Size(242, 31);
            transmitInterupt.TabIndex = 2;
            transmitInterupt.Text = "Enable Transmit Interrupt";
            transmitInterupt.UseVisualStyleBackColor = true;
            // 
            // txActiveState
            // 
            txActiveState.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            txActiveState.DropDownStyle = ComboBoxStyle.DropDownList;
            txActiveState.Enabled = false;
            txActiveState.FlatStyle = FlatStyle.System;
            txActiveState.FormattingEnabled = true;
            txActiveState.Location = new System.Drawing.Point(153, 7);
            txActiveState.Margin = new Padding(4);
            txActiveState.Name = "txActiveState";
            txActiveState.Size = new System.Drawing.Size(198, 24);
            txActiveState.TabIndex = 1;
            // 
            // label11
            // 
            label11.Anchor = AnchorStyles.Right;
            label11.AutoSize = true;
            label11.Location = new System.Drawing.Point(72, 11);
            label11.Margin = new Padding(4, 0, 4, 0);
            label11.Name = "label11";
            label11.Size = new System.Drawing.Size(73, 16);
            label11.TabIndex = 0;
            label11.Text = "TX Pin State:";
            // 
            // enablePttTimeoutTimer
            // 
            enablePttTimeoutTimer.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            enablePttTimeoutTimer.AutoSize = true;
            enablePttTimeoutTimer.Checked = true;
            enablePttTimeoutTimer.CheckState = CheckState.Checked;
            tableLayoutPanel6.SetColumnSpan(enablePttTimeoutTimer, 2);
            enablePttTimeoutTimer.FlatStyle = FlatStyle.System;
            enablePttTimeoutTimer.Location = new System.Drawing.Point(3, 79);
            enablePttTimeoutTimer.Margin = new Padding(3, 1, 3, 1);
            enablePttTimeoutTimer.Name = "enablePttTimeoutTimer";
            enablePttTimeoutTimer.Size = new System.Drawing.Size(201, 37);
            enablePttTimeoutTimer.TabIndex = 3;
            enablePttTimeoutTimer.Text = "Enable TX Timeout Timer";
            enablePttTimeoutTimer.UseVisualStyleBackColor = true;
            enablePttTimeoutTimer.CheckedChanged += enablePttTimeoutTimer_CheckedChanged;
            // 
            // pttTimeoutNotification
            // 
            pttTimeoutNotification.Anchor = AnchorStyles.Top | AnchorStyles.Bottom;
            tableLayoutPanel6.SetColumnSpan(pttTimeoutNotification, 2);
            pttTimeoutNotification.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.8F, System.Drawing.FontStyle.Bold);
            pttTimeoutNotification.ForeColor = System.Drawing.Color.Red;
            pttTimeoutNotification.Location = new System.Drawing.Point(27, 160);
            pttTimeoutNotification.Margin = new Padding(4);
            pttTimeoutNotification.Name = "pttTimeoutNotification";
            tableLayoutPanel6.SetRowSpan(pttTimeoutNotification, 3);
            pttTimeoutNotification.Size = new System.Drawing.Size(300, 115);
            pttTimeoutNotification.TabIndex = 6;
            pttTimeoutNotification.Text = "List of potential issues that will occur if transmission is interupted: No user activity for 3 minutes will cause Transmission Timeout";
            pttTimeoutNotification.Visible = false;
            // 
            // RTPTab
            // 
            RTPTab.Controls.Add(label32);
            RTPTab.Controls.Add(rtpGroup);
            RTPTab.Controls.Add(rtpEnabled);
            RTPTab.Location = new System.Drawing.Point(4, 25);
            RTPTab.Margin = new Padding(4);
            RTPTab.Name = "RTPTab";
            RTPTab.Padding = new Padding(4);
            RTPTab.Size = new System.Drawing.Size(1409, 526);
            RTPTab.TabIndex = 11;
            RTPTab.Text = "RTP";
            RTPTab.UseVisualStyleBackColor = true;
            // 
            // label32
            // 
            label32.AutoSize = true;
            label32.FlatStyle = FlatStyle.Flat;
            label32.Location = new System.Drawing.Point(48, 21);
            label32.Margin = new Padding(4, 0, 4, 0);
            label32.Name = "label32";
            label32.Size = new System.Drawing.Size(334, 16);
            label32.TabIndex = 2;
            label32.Text = "RTP for data transfer for Nexedge point to point connections.";
            // 
            // rtpGroup
            // 
            rtpGroup.Controls.Add(frameSizeLabel);
            rtpGroup.Controls.Add(rtpCboFrameSize);
            rtpGroup.Controls.Add(rtpFormat);
            rtpGroup.Controls.Add(label31);
            rtpGroup.Controls.Add(label29);
            rtpGroup.Controls.Add(rtpPort);
            rtpGroup.Controls.Add(rtpAddress);
            rtpGroup.Enabled = false;
            rtpGroup.FlatStyle = FlatStyle.Flat;
            rtpGroup.Location = new System.Drawing.Point(52, 89);
            rtpGroup.Margin = new Padding(4);
            rtpGroup.Name = "rtpGroup";
            rtpGroup.Padding = new Padding(4);
            rtpGroup.Size = new System.Drawing.Size(461, 261);
            rtpGroup.TabIndex = 1;
            rtpGroup.TabStop = false;
            rtpGroup.Text = "RTP Settings For Client";
            // 
            // frameSizeLabel
            // 
            frameSizeLabel.AutoSize = true;
            frameSizeLabel.FlatStyle = FlatStyle.Flat;
            frameSizeLabel.Location = new System.Drawing.Point(185, 194);
            frameSizeLabel.Margin = new Padding(4, 0, 4, 0);
            frameSizeLabel.Name = "frameSizeLabel";
            frameSizeLabel.Size = new System.Drawing.Size(135, 16);
            frameSizeLabel.TabIndex = 6;
            frameSizeLabel.Text = "CODEC Frame Size:";
            // 
            // rtpCboFrameSize
            // 
            rtpCboFrameSize.FlatStyle = FlatStyle.System;
            rtpCboFrameSize.FormattingEnabled = true;
            rtpCboFrameSize.Location = new System.Drawing.Point(321, 191);
            rtpCboFrameSize.Margin = new Padding(4);
            rtpCboFrameSize.Name = "rtpCboFrameSize";
            rtpCboFrameSize.Size = new System.Drawing.Size(75, 24);
            rtpCboFrameSize.TabIndex = 5;
            // 
            // rtpFormat
            // 
            rtpFormat.FlatStyle = FlatStyle.System;
            rtpFormat.FormattingEnabled = true;
            rtpFormat.Location = new System.Drawing.Point(49, 97);
            rtpFormat.Margin = new Padding(4);
            rtpFormat.Name = "rtpFormat";
            rtpFormat.Size = new System.Drawing.Size(347, 24);
            rtpFormat.TabIndex = 3;
            rtpFormat.SelectedIndexChanged += rtpFormat_SelectedIndexChanged;
            // 
            // label31
            // 
            label31.AutoSize = true;
            label31.FlatStyle = FlatStyle.Flat;
            label31.Location = new System.Drawing.Point(263, 44);
            label31.Margin = new Padding(4, 0, 4, 0);
            label31.Name = "label31";
            label31.Size = new System.Drawing.Size(31, 16);
            label31.TabIndex = 2;
            label31.Text = "Port";
            // 
            // label29
            // 
            label29.AutoSize = true;
            label29.FlatStyle = FlatStyle.Flat;
            label29.Location = new System.Drawing.Point(45, 44);
            label29.Margin = new Padding(4, 0, 4, 0);
            label29.Name = "label29";
            label29.Size = new System.Drawing.Size(58, 16);
            label29.TabIndex = 2;
            label29.Text = "IP Address";
            // 
            // rtpPort
            // 
            rtpPort.Location = new System.Drawing.Point(267, 64);
            rtpPort.Margin = new Padding(4);
            rtpPort.Maximum = new decimal(new int[] { 65535, 0, 0, 0 });
            rtpPort.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            rtpPort.Name = "rtpPort";
            rtpPort.Size = new System.Drawing.Size(131, 22);
            rtpPort.TabIndex = 1;
            rtpPort.TextAlign = HorizontalAlignment.Center;
            rtpPort.Value = new decimal(new int[] { 5004, 0, 0, 0 });
            // 
            // rtpAddress
            // 
            rtpAddress.AllowInternalTab = false;
            rtpAddress.AutoHeight = true;
            rtpAddress.BackColor = System.Drawing.SystemColors.Window;
            rtpAddress.BorderStyle = BorderStyle.Fixed3D;
            rtpAddress.Cursor = Cursors.IBeam;
            rtpAddress.Location = new System.Drawing.Point(49, 64);
            rtpAddress.Margin = new Padding(5);
            rtpAddress.MinimumSize = new System.Drawing.Size(99, 22);
            rtpAddress.Name = "rtpAddress";
            rtpAddress.ReadOnly = false;
            rtpAddress.Size = new System.Drawing.Size(127, 22);
            rtpAddress.TabIndex = 0;
            rtpAddress.Text = "...";
            // 
            // rtpEnabled
            // 
            rtpEnabled.AutoSize = true;
            rtpEnabled.FlatStyle = FlatStyle.System;
            rtpEnabled.Location = new System.Drawing.Point(52, 54);
            rtpEnabled.Margin = new Padding(4);
            rtpEnabled.Name = "rtpEnabled";
            rtpEnabled.Size = new System.Drawing.Size(89, 21);
            rtpEnabled.TabIndex = 0;
            rtpEnabled.Text = "Enable RTP";
            rtpEnabled.UseVisualStyleBackColor = true;
            rtpEnabled.CheckedChanged += rtpEnabled_CheckedChanged;
            // 
            // kenwoodGPSTab
            // 
            kenwoodGPSTab.Controls.Add(nexedgeGPS);
            kenwoodGPSTab.Location = new System.Drawing.Point(4, 25);
            kenwoodGPSTab.Margin = new Padding(4);
            kenwoodGPSTab.Name = "kenwoodGPSTab";
            kenwoodGPSTab.Padding = new Padding(4);
            kenwoodGPSTab.Size = new System.Drawing.Size(1409, 530);
            kenwoodGPSTab.TabIndex = 18;
            kenwoodGPSTab.Text = "MOTOTRBO GPS";
            kenwoodGPSTab.UseVisualStyleBackColor = true;
            // 
            // nexedgeGPS
            // 
            nexedgeGPS.BackgroundImageLayout = ImageLayout.Center;
            nexedgeGPS.Dock = DockStyle.Fill;
            nexedgeGPS.GPSEnabled = false;
            nexedgeGPS.GPSPollInterval = 30;
            nexedgeGPS.Location = new System.Drawing.Point(4, 4);
            nexedgeGPS.Margin = new Padding(5);
            nexedgeGPS.Name = "nexedgeGPS";
            nexedgeGPS.Size = new System.Drawing.Size(1401, 522);
            nexedgeGPS.TabIndex = 0;
            // 
            // multiSpeakTab
            // 
            multiSpeakTab.Controls.Add(multiSpeakCtrl);
            multiSpeakTab.Location = new System.Drawing.Point(4, 25);
            multiSpeakTab.Margin = new Padding(4);
            multiSpeakTab.Name = "multiSpeakTab";
            multiSpeakTab.Padding = new Padding(4);
            multiSpeakTab.Size = new System.Drawing.Size(1409, 530);
            multiSpeakTab.TabIndex = 19;
            multiSpeakTab.Text = "Radio Check";
            multiSpeakTab.UseVisualStyleBackColor = true;
            // 
            // multiSpeakCtrl
            // 
            multiSpeakCtrl.AllowVersion41 = false;
            multiSpeakCtrl.AllowVersion410 = false;
            multiSpeakCtrl.EnableMultiSpeak = false;
            multiSpeakCtrl.Location = new System.Drawing.Point(19, 16);
            multiSpeakCtrl.Margin = new Padding(5);
            multiSpeakCtrl.Name = "multiSpeakCtrl";
            multiSpeakCtrl.Password = "";
            multiSpeakCtrl.Size = new System.Drawing.Size(503, 177);
            multiSpeakCtrl.TabIndex = 0;
            multiSpeakCtrl.Url = "http://localhost/MultiSpeak/CADServer.asmx";
            multiSpeakCtrl.UserId = "";
            multiSpeakCtrl.Version = TurboVUi.MultiSpeakVersion.versionUnknown;
            // 
            // patchPage
            // 
            patchPage.Controls.Add(patchCtrl1);
            patchPage.Location = new System.Drawing.Point(4, 25);
            patchPage.Margin = new Padding(4);
            patchPage.Name = "patchPage";
            patchPage.Padding = new Padding(4);
            patchPage.Size = new System.Drawing.Size(1409, 530);
            patchPage.TabIndex = 20;
            patchPage.Text = "Patch PC to Gateway";
            patchPage.UseVisualStyleBackColor = true;
            // 
            // patchCtrl1
            // 
            patchCtrl1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            patchCtrl1.BackColor = System.Drawing.Color.Transparent;
            patchCtrl1.Location = new System.Drawing.Point(10, 9);
            patchCtrl1.Margin = new Padding(5);
            patchCtrl1.Name = "patchCtrl1";
            patchCtrl1.PatchConnections = new string[0];
            patchCtrl1.Size = new System.Drawing.Size(1399, 516);
            patchCtrl1.TabIndex = 0;
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            label1.Location = new System.Drawing.Point(320, 55);
            label1.Margin = new Padding(4, 0, 4, 0);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(140, 17);
            label1.TabIndex = 10;
            label1.Text = "Software Version:";
            // 
            // menuStrip1
            // 
            menuStrip1.AllowMerge = false;
            menuStrip1.Font = new System.Drawing.Font("Arial", 9F);
            menuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            menuStrip1.Items.AddRange(new ToolStripItem[] { fileToolStripMenuItem3, gatewayToolStripMenuItem2 });
            menuStrip1.Location = new System.Drawing.Point(0, 0);
            menuStrip1.Name = "menuStrip1";
            menuStrip1.Padding = new Padding(5, 1, 0, 1);
            menuStrip1.Size = new System.Drawing.Size(1417, 30);
            menuStrip1.TabIndex = 13;
            menuStrip1.Text = "menuStrip1";
            // 
            // fileToolStripMenuItem3
            // 
            fileToolStripMenuItem3.DropDownItems.AddRange(new ToolStripItem[] { importToolStripMenuItem, exportToolStripMenuItem, toolStripSeparator1, closeToolStripMenuItem3 });
            fileToolStripMenuItem3.Name = "fileToolStripMenuItem3";
            fileToolStripMenuItem3.Size = new System.Drawing.Size(46, 28);
            fileToolStripMenuItem3.Text = "&File";
            // 
            // importToolStripMenuItem
            // 
            importToolStripMenuItem.Name = "importToolStripMenuItem";
            importToolStripMenuItem.Size = new System.Drawing.Size(137, 26);
            importToolStripMenuItem.Text = "&Import";
            importToolStripMenuItem.Click += importToolStripMenuItem_Click;
            // 
            // exportToolStripMenuItem
            // 
            exportToolStripMenuItem.Name = "exportToolStripMenuItem";
            exportToolStripMenuItem.Size = new System.Drawing.Size(137, 26);
            exportToolStripMenuItem.Text = "&Export";
            exportToolStripMenuItem.Click += exportToolStripMenuItem_Click;
            // 
            // toolStripSeparator1
            // 
            toolStripSeparator1.Name = "toolStripSeparator1";
            toolStripSeparator1.Size = new System.Drawing.Size(134, 6);
            // 
            // closeToolStripMenuItem3
            // 
            closeToolStripMenuItem3.Name = "closeToolStripMenuItem3";
            closeToolStripMenuItem3.Size = new System.Drawing.Size(137, 26);
            closeToolStripMenuItem3.Text = "Close";
            closeToolStripMenuItem3.Click += closeToolStripMenuItem_Click;
            // 
            // gatewayToolStripMenuItem2
            // 
            gatewayToolStripMenuItem2.DropDownItems.AddRange(new ToolStripItem[] { readSettingsToolStripMenuItem1, writeSettingsToolStripMenuItem1, toolStripSeparator2, restartGatewayToolStripMenuItem, openLogFolderToolStripMenuItem, toolStripSeparator3, openLogAudioAndArchiveFoldersToolStripMenuItem });
            gatewayToolStripMenuItem2.Name = "gatewayToolStripMenuItem2";
            gatewayToolStripMenuItem2.Size = new System.Drawing.Size(80, 28);
            gatewayToolStripMenuItem2.Text = "&Gateway";
            // 
            // readSettingsToolStripMenuItem1
            // 
            readSettingsToolStripMenuItem1.Name = "readSettingsToolStripMenuItem1";
            readSettingsToolStripMenuItem1.Size = new System.Drawing.Size(199, 26);
            readSettingsToolStripMenuItem1.Text = "&Read Settings";
            readSettingsToolStripMenuItem1.Click += refreshToolStripMenuItem_Click;
            // 
            // writeSettingsToolStripMenuItem1
            // 
            writeSettingsToolStripMenuItem1.Name = "writeSettingsToolStripMenuItem1";
            writeSettingsToolStripMenuItem1.Size = new System.Drawing.Size(199, 26);
            writeSettingsToolStripMenuItem1.Text = "&Write Settings";
            writeSettingsToolStripMenuItem1.Click += writeToGatewayToolStripMenuItem_Click;
            // 
            // toolStripSeparator2
            // 
            toolStripSeparator2.Name = "toolStripSeparator2";
            toolStripSeparator2.Size = new System.Drawing.Size(196, 6);
            // 
            // toolStripSeparator3
            // 
            toolStripSeparator3.Name = "toolStripSeparator3";
            toolStripSeparator3.Size = new System.Drawing.Size(196, 6);
            // 
            // restartGatewayToolStripMenuItem
            // 
            restartGatewayToolStripMenuItem.Name = "restartGatewayToolStripMenuItem";
            restartGatewayToolStripMenuItem.Size = new System.Drawing.Size(199, 26);
            restartGatewayToolStripMenuItem.Text = "Restart Gateway";
            restartGatewayToolStripMenuItem.Click += restartGatewayToolStripMenuItem_Click;
            // 
            // openLogFolderToolStripMenuItem
            // 
            openLogFolderToolStripMenuItem.Name = "openLogFolderToolStripMenuItem";
            openLogFolderToolStripMenuItem.Size = new System.Drawing.Size(199, 26);
            openLogFolderToolStripMenuItem.Text = "Open Log Folder";
            openLogFolderToolStripMenuItem.Click += openLogFolderToolStripMenuItem_Click;
            // 
            // openLogAudioAndArchiveFoldersToolStripMenuItem
            // 
            openLogAudioAndArchiveFoldersToolStripMenuItem.Name = "openLogAudioAndArchiveFoldersToolStripMenuItem";
            openLogAudioAndArchiveFoldersToolStripMenuItem.Size = new System.Drawing.Size(199, 26);
            openLogAudioAndArchiveFoldersToolStripMenuItem.Text = "Open Log/Audio/Archive Folders";
            openLogAudioAndArchiveFoldersToolStripMenuItem.Click += openLogAudioAndArchiveFoldersToolStripMenuItem_Click;
            // 
            // descriptionLabel
            // 
            descriptionLabel.Dock = DockStyle.Fill;
            descriptionLabel.Location = new System.Drawing.Point(0, 0);
            descriptionLabel.Margin = new Padding(4, 0, 4, 0);
            descriptionLabel.Name = "descriptionLabel";
            descriptionLabel.Padding = new Padding(13, 12, 13, 12);
            descriptionLabel.Size = new System.Drawing.Size(1417, 43);
            descriptionLabel.TabIndex = 1;
            // 
            // errorProvider1
            // 
            errorProvider1.ContainerControl = this;
            // 
            // warningProvider
            // 
            warningProvider.ContainerControl = this;
            // 
            // SettingsForm
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = System.Drawing.Color.White;
            ClientSize = new System.Drawing.Size(1417, 659);
            Controls.Add(splitContainer1);
            Controls.Add(statusStrip1);
            Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            Margin = new Padding(4);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "SettingsForm";
            Text = "Talk Wizard 9";
            Shown += SettingsForm_Shown;
            statusStrip1.ResumeLayout(false);
            statusStrip1.PerformLayout();
            splitContainer1.Panel1.ResumeLayout(false);
            splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)splitContainer1).EndInit();
            splitContainer1.ResumeLayout(false);
            panel1.ResumeLayout(false);
            panel1.PerformLayout();
            tabControl.ResumeLayout(false);
            generalTab.ResumeLayout(false);
            tableLayoutPanel4.ResumeLayout(false);
            tableLayoutPanel4.PerformLayout();
            panel2.ResumeLayout(false);
            licenseKeyTab.ResumeLayout(false);
            licenseKeyTab.PerformLayout();
            osUpdatesTab.ResumeLayout(false);
            tableLayoutPanel5.ResumeLayout(false);
            tableLayoutPanel5.PerformLayout();
            networkTab.ResumeLayout(false);
            networkTab.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)serverPort).EndInit();
            accountsTab.ResumeLayout(false);
            groupBox4.ResumeLayout(false);
            groupBox4.PerformLayout();
            groupBox1.ResumeLayout(false);
            talkMobileApp.ResumeLayout(false);
            mobilePictureAttachmentsGroup.ResumeLayout(false);
            mobilePictureAttachmentsGroup.PerformLayout();
            mobileChannelScanGroup.ResumeLayout(false);
            mobileChannelScanGroup.PerformLayout();
            mobileEnhancedUIGroup.ResumeLayout(false);
            mobileEnhancedUIGroup.PerformLayout();
            groupBox8.ResumeLayout(false);
            groupBox8.PerformLayout();
            mobileMappingGroup.ResumeLayout(false);
            mobileMappingGroup.PerformLayout();
            radioAliasesTab.ResumeLayout(false);
            mototrboRadioTab.ResumeLayout(false);
            mototrboRadioTab.PerformLayout();
            grpLegacyDevices.ResumeLayout(false);
            grpLegacyDevices.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)transmitTimeout).EndInit();
            ((System.ComponentModel.ISupportInitialize)ARSRefreshRate).EndInit();
            ((System.ComponentModel.ISupportInitialize)caiGroupNetwork).EndInit();
            ((System.ComponentModel.ISupportInitialize)tmsPort).EndInit();
            ((System.ComponentModel.ISupportInitialize)arsPort).EndInit();
            ((System.ComponentModel.ISupportInitialize)caiNetwork).EndInit();
            mototrboZoneChanTab.ResumeLayout(false);
            mototrboZoneChanTab.PerformLayout();
            gpsTab.ResumeLayout(false);
            gpsTab.PerformLayout();
            GPSEnablePanel.ResumeLayout(false);
            GPSEnablePanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)minPollRate).EndInit();
            nexedgeRadioTab.ResumeLayout(false);
            groupNxdnExtras.ResumeLayout(false);
            tableLayoutPanel3.ResumeLayout(false);
            tableLayoutPanel3.PerformLayout();
            groupBox3.ResumeLayout(false);
            tableLayoutPanel2.ResumeLayout(false);
            tableLayoutPanel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)analogOnlineStatus).EndInit();
            ((System.ComponentModel.ISupportInitialize)analogOfflineStatus).EndInit();
            ((System.ComponentModel.ISupportInitialize)digitalOnlineStatus).EndInit();
            ((System.ComponentModel.ISupportInitialize)digitalOfflineStatus).EndInit();
            ((System.ComponentModel.ISupportInitialize)digitalHornAlertStatus).EndInit();
            groupBox2.ResumeLayout(false);
            tableLayoutPanel1.ResumeLayout(false);
            tableLayoutPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)ownAnalogFleet).EndInit();
            ((System.ComponentModel.ISupportInitialize)ownAnalogId).EndInit();
            ((System.ComponentModel.ISupportInitialize)ownDigitalId).EndInit();
            ((System.ComponentModel.ISupportInitialize)fleetsyncResetTimer).EndInit();
            ((System.ComponentModel.ISupportInitialize)nxdnResetTimer).EndInit();
            ((System.ComponentModel.ISupportInitialize)receivePttIdWaitTimeoutMs).EndInit();
            nexedgeZoneChan.ResumeLayout(false);
            analog4WireTab.ResumeLayout(false);
            groupBox6.ResumeLayout(false);
            tableLayoutPanel7.ResumeLayout(false);
            tableLayoutPanel7.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)voxLevel).EndInit();
            ((System.ComponentModel.ISupportInitialize)voxHangtime).EndInit();
            ((System.ComponentModel.ISupportInitialize)corTimeoutSeconds).EndInit();
            groupBox5.ResumeLayout(false);
            tableLayoutPanel6.ResumeLayout(false);
            tableLayoutPanel6.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)pttTimeoutSeconds).EndInit();
            RTPTab.ResumeLayout(false);
            RTPTab.PerformLayout();
            rtpGroup.ResumeLayout(false);
            rtpGroup.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)rtpPort).EndInit();
            kenwoodGPSTab.ResumeLayout(false);
            multiSpeakTab.ResumeLayout(false);
            patchPage.ResumeLayout(false);
            menuStrip1.ResumeLayout(false);
            menuStrip1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)errorProvider1).EndInit();
            ((System.ComponentModel.ISupportInitialize)warningProvider).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private MenuStrip menuStrip1;
        private ToolStripMenuItem fileToolStripMenuItem;
        private ToolStripMenuItem closeToolStripMenuItem;
        private ToolStripMenuItem settingsToolStripMenuItem;
        private TabPage generalTab;
        private TabPage mototrboRadioTab;
        private TabPage networkTab;
        private NumericUpDown caiGroupNetwork;
        private NumericUpDown tmsPort;
        private NumericUpDown arsPort;
        private NumericUpDown caiNetwork;
        private CheckBox dhcpCheckBox;
        private Label label2;
        private Label label5;
        private Label label4;
        private Label label3;
        private Label label7;
        private Label label9;
        private Label label8;
        private Label label6;
        private Label label18;
        private TextBox nameTxt;
        private Label label14;
        private ToolStripMenuItem fileToolStripMenuItem1;
        private ToolStripMenuItem saveToolStripMenuItem;
        private ToolStripMenuItem loadToolStripMenuItem;
        private ToolStripMenuItem closeToolStripMenuItem1;
        private ToolStripMenuItem gatewayToolStripMenuItem;
        private ToolStripMenuItem readToolStripMenuItem;
        private ToolStripMenuItem writeToolStripMenuItem;
        private ToolStripMenuItem fileToolStripMenuItem2;
        private ToolStripMenuItem saveToolStripMenuItem1;
        private ToolStripMenuItem loadToolStripMenuItem1;
        private ToolStripMenuItem closeToolStripMenuItem2;
        private ToolStripMenuItem gatewayToolStripMenuItem1;
        private ToolStripMenuItem readSettingsToolStripMenuItem;
        private ToolStripMenuItem refreshToolStripMenuItem;
        private ToolStripMenuItem writeToGatewayToolStripMenuItem;
        private System.Windows.Forms.StatusStrip statusStrip1;
        private TabPage nexedgeRadioTab;
        private System.Windows.Forms.Timer validateTimer;
        private SplitContainer splitContainer1;
        private Panel panel1;
        private TabControl tabControl;
        private TabPage nexedgeZoneChan;
        private LinkLabel gpsHelpLink;
        private Panel GPSEnablePanel;
        private TabPage multiSpeakTab;
        private MultiSpeakCtrl multiSpeakCtrl;
        private TabPage mototrboZoneChanTab;
        private GroupBox groupBox6;
        private TableLayoutPanel tableLayoutPanel7;
        private Label label12;
        private NumericUpDown voxLevel;
        private CheckBox enableVOX;
        private ComboBox rxActiveState;
        private Label label39;
        private Label label42;
        private NumericUpDown voxHangtime;
        private CheckBox enableCorTimeoutTimer;
        private NumericUpDown corTimeoutSeconds;
        private GroupBox groupBox5;
        private TableLayoutPanel tableLayoutPanel6;
        private NumericUpDown pttTimeoutSeconds;
        private Label pttTimeoutLabel;
        private CheckBox transmitInterupt;
        private ComboBox txActiveState;
        private Label label11;
        private CheckBox enablePttTimeoutTimer;
        private Label pttTimeoutNotification;
        private TabPage gpsTab;
        private CheckBox GPSEnabled;
        private NumericUpDown minPollRate;
        private Label pollRateLabel;
        private Label label13;
        private Label staticRadioLabel4;
        private IPAddressControlLib.IPAddressControl staticRadioIp4;
        private Label staticRadioLabel3;
        private IPAddressControlLib.IPAddressControl staticRadioIp3;
        private Label staticRadioLabel2;
        private IPAddressControlLib.IPAddressControl staticRadioIp2;
        private Label staticRadioLabel1;
        private IPAddressControlLib.IPAddressControl staticRadioIp1;
        private Label transmitTimeoutNotification;
        private Label transmitTimeoutLabel2;
        private NumericUpDown transmitTimeout;
        private Label transmitTimeoutLabel;
        private Label label20;
        private NumericUpDown ARSRefreshRate;
        private Label label19;
        private GroupBox groupBox3;
        private TableLayoutPanel tableLayoutPanel2;
        private Label label26;
        private Label label27;
        private Label label28;
        private Label lbl;
        private Label label30;
        private GroupBox groupBox2;
        private TableLayoutPanel tableLayoutPanel1;
        private Label label37;
        private NumericUpDown ownAnalogFleet;
        private Label label15;
        private Label label21;
        private Label label23;
        private Label label24;
        private Label label25;
        private NumericUpDown ownAnalogId;
        private NumericUpDown ownDigitalId;
        private NumericUpDown fleetsyncResetTimer;
        private NumericUpDown nxdnResetTimer;
        private NumericUpDown receivePttIdWaitTimeoutMs;
        private TabPage accountsTab;
        private GroupBox groupBox4;
        private TextBox dispatchPasswordTxt;
        private Label label10;
        private GroupBox groupBox1;
        private AccountsCtrl accountsCtrl;
        private TabPage licenseKeyTab;
        private Label clientLicenses;
        private Label clientLicensesMsg;
        private Label importLicenseLbl;
        private Button exportLicense;
        private Button importLicense;
        private ToolStripStatusLabel toolStripStatusLabel1;
        private ToolStripStatusLabel toolStripStatusLabel2;
        private NumericUpDown analogOnlineStatus;
        private NumericUpDown analogOfflineStatus;
        private NumericUpDown digitalOnlineStatus;
        private NumericUpDown digitalOfflineStatus;
        private NumericUpDown digitalHornAlertStatus;
        private AliasesCtrl radioAliasesCtrl;
        private TabPage radioAliasesTab;
        private ZoneChannelAliasesControl zoneChannelAliasesControl1;
        private TabPage talkMobileApp;
        private GroupBox mobileEnhancedUIGroup;
        private GroupBox groupBox8;
        private RadioButton mobileViewChannelBased;
        private RadioButton mobileViewSubscriberBased;
        private GroupBox mobileMappingGroup;
        private RadioButton mobileLowAccuracy;
        private RadioButton mobileHighAccuracy;
        private Label label36;
        private Label label35;
        private GroupBox mobilePictureAttachmentsGroup;
        private Label label49;
        private CheckBox mobilePictureAttachmentsCheckbox;
        private GroupBox mobileChannelScanGroup;
        private Label label48;
        private CheckBox mobileChannelScanToggle;
        private TabPage analog4WireTab;
        private TabPage osUpdatesTab;
        private TextBox ntpTextBox;
        private RadioButton setClockRadioButton;
        private RadioButton ntpRadioButton;
        private Panel panel2;
        private DateTimePicker timePicker;
        private DateTimePicker datePicker;
        private TableLayoutPanel tableLayoutPanel4;
        private Label label17;
        private Label label33;
        private Label label34;
        private TableLayoutPanel tableLayoutPanel5;
        private Label label38;
        private Label label40;
        private Label label41;
        private Label wuLastSearch;
        private Label label43;
        private Label wuStatus;
        private Label wuLastInstall;
        private Label wuAvailUpdates;
        private Button wuDownloadInstall;
        private Button restartGateway;
        private Label label45;
        private Label label46;
        private Label label44;
        private Label windowsProductName;
        private Label windowsVersionNumber;
        private Label windowsLicenseStatus;
        private Button refreshLicenseStatus;
        private CheckBox mobileEnhancedUIGroupChannelSteeringOnly;
        private CheckBox mobileShowPttButton;
        private Label descriptionLabel;
        private Label versLabel;
        private Label label47;
        private Label operatingSystemLbl;
        private Label radioTypeLbl;
        private Label serialNumberLbl;
        private Button upgradeFirmware;
        private Nexedge.NexedgeGPS nexedgeGPS;
        private TabPage kenwoodGPSTab;
        private TabPage RTPTab;
        private Label label32;
        private GroupBox rtpGroup;
        private Label label31;
        private Label label29;
        private NumericUpDown rtpPort;
        private IPAddressControlLib.IPAddressControl rtpAddress;
        private CheckBox rtpEnabled;
        private ComboBox rtpFormat;
        private TableLayoutPanel tableLayoutPanel3;
        private CheckBox checkUseCallAckTrunked;
        private CheckBox checkUseCallAckConventional;
        private GroupBox groupNxdnExtras;
        private ToolStripMenuItem gatewayToolStripMenuItem2;
        private ToolStripMenuItem readSettingsToolStripMenuItem1;
        private ToolStripMenuItem writeSettingsToolStripMenuItem1;
        private ToolStripMenuItem restartGatewayToolStripMenuItem;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripMenuItem closeToolStripMenuItem3;
        private ToolStripMenuItem importToolStripMenuItem;
        private ToolStripMenuItem exportToolStripMenuItem;
        private ToolStripMenuItem fileToolStripMenuItem3;
        private ToolStripMenuItem openLogFolderToolStripMenuItem;
        private ToolStripSeparator toolStripSeparator2;
        private ToolStripSeparator toolStripSeparator3;
        private ToolStripMenuItem openLogAudioAndArchiveFoldersToolStripMenuItem;
        private TabPage patchPage;
        private PatchCtrl patchCtrl1;
        private Label label50;
        private Label label22;
        private NumericUpDown serverPort;
        private IPAddressControlLib.IPAddressControl dnsServerTxt;
        private IPAddressControlLib.IPAddressControl gatewayTxt;
        private IPAddressControlLib.IPAddressControl subnetTxt;
        private IPAddressControlLib.IPAddressControl ipaddressTxt;
        private GroupBox grpLegacyDevices;
        private NexedgeZoneCtrl nexedgeZoneChanCtrl1;
        private Label corTimeoutLabel;
        private Label frameSizeLabel;
        private ComboBox rtpCboFrameSize;
        private Label label1;
        private ErrorProviderEx errorProvider1;
        private ErrorProviderEx warningProvider;
    }
}
