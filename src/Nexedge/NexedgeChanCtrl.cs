using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace GALRITIX.Nexedge
{
    public partial class NexedgeChanCtrl : UserControl
    {
        public event MethodInvoker OnChange;

        public NexedgeChanCtrl()
        {
            InitializeComponent();
            channelGrid.AllowUserToDeleteRows = false;
            channelGrid.AllowUserToAddRows = false;
            channelGrid.AllowUserToResizeRows = false;
            channelGrid.RowHeadersWidth = 70;
            channelGrid.EditMode = DataGridViewEditMode.EditOnEnter;
            channelGrid.CellValueChanged += new DataGridViewCellEventHandler(channelGrid_CellValueChanged);
            // An empty list still builds all sixteen placeholder rows, so the grid never starts
            // blank.
            this.SetChannels(new TurboVUi.GenericChannel[0]);
        }

        void channelGrid_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            var row = channelGrid.Rows[e.RowIndex] as ChannelRow;
            var c = row.Cells[e.ColumnIndex];
            // The row updates its own state before listeners are told, so handlers read the new
            // values.
            row.OnCellChange(c);

            if (OnChange != null)
                OnChange();
        }

        public void SetChannels(IEnumerable<TurboVUi.GenericChannel> channels)
        {
            this.channelGrid.Rows.Clear();

            // Only numbers 1 to 16 get rows, and any other channel is dropped. SingleOrDefault
            // throws if two channels share a number.
            for (int i = 1; i <= 16; ++i )
            {
                var chan = channels.Where(c => c.Number == i).SingleOrDefault();
                if (chan != null)
                {
                    this.channelGrid.Rows.Add(new ChannelRow(chan));
                }
                else
                {
                    this.channelGrid.Rows.Add(new ChannelRow(i));
                }
            }
        }

        public TurboVUi.GenericChannel[] GetChannels()
        {
            // Rows with an empty name are left out, and the result is sorted by channel number.
            return this.channelGrid
                        .Rows
                        .Cast<ChannelRow>()
                        .Where(r => !String.IsNullOrEmpty(r.Name))
                        .Select(r => r.GetChannel())
                        .OrderBy(c => c.Number)
                        .ToArray();

        }
    }
}
