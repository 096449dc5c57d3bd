using System;
using System.Windows.Forms;
using TurboVUi;


namespace GALRITIX.Nexedge; 

internal class ChannelRow : DataGridViewRow {
    private DataGridViewTextBoxCell nameCell;
    private ExtComboBoxCell channelTypeCell;
    private ExtComboBoxCell systemModeCell;
    private ExtComboBoxCell pttIdCell;
    private bool hasLoaded;

    public ChannelRow() {
        nameCell = new DataGridViewTextBoxCell();
        channelTypeCell = new ExtComboBoxCell();
        systemModeCell = new ExtComboBoxCell();
        pttIdCell = new ExtComboBoxCell();
    }

    /// <summary>
    /// An empty row for channel number <paramref name="number"/>: no name, so its combos stay
    /// hidden until one is typed.
    /// </summary>
    public ChannelRow(int number) : this(new GenericChannel(number, null, Status_ChannelType.Type1, Status_SystemMode.Conventional, deleted: false, TxAniType.Ptt)) {
    }

    public ChannelRow(GenericChannel chan) {
        nameCell = new DataGridViewTextBoxCell();
        channelTypeCell = new ExtComboBoxCell();
        systemModeCell = new ExtComboBoxCell();
        pttIdCell = new ExtComboBoxCell();
        Id = chan.Number;
        Cells.Add(nameCell);
        channelTypeCell.Items.Add("Type I (Analog)");
        channelTypeCell.Items.Add("Type II (Digital)");
        Cells.Add(channelTypeCell);
        systemModeCell.Items.Add("Conventional");
        systemModeCell.Items.Add("Trunked");
        Cells.Add(systemModeCell);
        pttIdCell.Items.Add("Off");
        pttIdCell.Items.Add("PTT ID");
        pttIdCell.Items.Add("PTT Monitor");
        pttIdCell.Items.Add("Beep ID");
        Cells.Add(pttIdCell);
        Name = chan.Name;
        ChannelType = chan.Type;
        SystemMode = chan.SystemMode;
        PttId = chan.AnalogTransmitAniMode;
        // Visibility is applied once, after all four values are set; setters called earlier skip
        // OnCellChange while hasLoaded is false.
        hasLoaded = true;
        OnCellChange(null);
    }

    /// <summary>
    /// The cell argument is ignored; visibility is recomputed from the current values. A row with
    /// an empty name hides every combo, and the PTT ID combo (the analog transmit ID) shows only for
    /// analog channels.
    /// </summary>
    public void OnCellChange(DataGridViewCell cell) {
        if (hasLoaded) {
            var hasName = !string.IsNullOrEmpty((string)nameCell.Value);
            var isDigital = (string)channelTypeCell.Value == "Type II (Digital)";
            channelTypeCell.Visible = hasName;
            systemModeCell.Visible = hasName;
            pttIdCell.Visible = hasName && !isDigital;
        }
    }

    public int Id {
        // Throws if the header cell holds no number, as with a row made by the parameterless
        // constructor.
        get => int.Parse((string)HeaderCell.Value);
        private set {
            HeaderCell.Value = value.ToString();
            OnCellChange(HeaderCell);
        }
    }

    public string Name {
        get => (string)nameCell.Value;
        private set {
            nameCell.Value = value;
            OnCellChange(nameCell);
        }
    }

    public Status_ChannelType ChannelType {
        get {
            if ((string)channelTypeCell.Value == "Type I (Analog)") {
                return Status_ChannelType.Type1;
            }

            // Any value other than the two labels, including null, reads back as Type1.
            return (string)channelTypeCell.Value == "Type II (Digital)" ? Status_ChannelType.Type2 : Status_ChannelType.Type1;
        }
        private set {
            channelTypeCell.Value = value switch {
                Status_ChannelType.Type1 => "Type I (Analog)",
                Status_ChannelType.Type2 => "Type II (Digital)",
                _ => "Type I (Analog)",
            };
            OnCellChange(channelTypeCell);
        }
    }

    public Status_SystemMode SystemMode {
        get {
            if ((string)systemModeCell.Value == "Conventional") {
                return Status_SystemMode.Conventional;
            }

            return (string)systemModeCell.Value == "Trunked" ? Status_SystemMode.Trunked : Status_SystemMode.Conventional;
        }
        private set {
            systemModeCell.Value = value switch {
                Status_SystemMode.Conventional => "Conventional",
                Status_SystemMode.Trunked => "Trunked",
                _ => "Conventional",
            };
            OnCellChange(systemModeCell);
        }
    }

    public TxAniType PttId {
        get {
            if ((string)pttIdCell.Value == "Off") {
                return TxAniType.Disabled;
            }

            if ((string)pttIdCell.Value == "PTT ID") {
                return TxAniType.Ptt;
            }

            if ((string)pttIdCell.Value == "PTT Monitor") {
                return TxAniType.PttMonitor;
            }

            // An unknown or null label reads as Ptt, not Disabled.
            return (string)pttIdCell.Value == "Beep ID" ? TxAniType.Beep : TxAniType.Ptt;
        }
        private set {
            pttIdCell.Value = value switch {
                TxAniType.Disabled => "Off",
                TxAniType.Ptt => "PTT ID",
                TxAniType.PttMonitor => "PTT Monitor",
                TxAniType.Beep => "Beep ID",
                _ => "PTT ID",
            };
            OnCellChange(pttIdCell);
        }
    }

    /// <summary>
    /// Hidden combos still report their last value, so a channel without a name keeps its stored
    /// type, mode and PTT setting.
    /// </summary>
    public GenericChannel GetChannel() {
        return new GenericChannel(Id, Name, ChannelType, SystemMode, deleted: false, PttId);
    }
}
