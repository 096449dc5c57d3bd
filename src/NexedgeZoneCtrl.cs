/*
 * Rebuilds a tab control with one page per zone, and each page holds a NexedgeChanCtrl filled with
 * that zone's channels.
 */
using System.Windows.Forms;
using GALRITIX.Nexedge;
using TurboVUi;


namespace GALRITIX;

/// <summary>
/// The NEXEDGE zones, one tab each, showing the zone's channels in a NexedgeChanCtrl.
/// </summary>
public class NexedgeZoneCtrl : UserControl {
    private readonly TabControl zoneTabs;

    public NexedgeZoneCtrl() {
        zoneTabs = new TabControl { Dock = DockStyle.Fill };
        Controls.Add(zoneTabs);
    }

    public void SetZones(GenericZone[] zones) {
        // The old pages are removed first, so each call replaces the zones instead of adding to
        // them. A null array leaves no tabs.
        zoneTabs.TabPages.Clear();
        foreach (GenericZone zone in zones ?? new GenericZone[0]) {
            NexedgeChanCtrl channels = new NexedgeChanCtrl { Dock = DockStyle.Fill };
            channels.SetChannels(zone.Channels);
            TabPage page = new TabPage(zone.Number + ": " + zone.Name);
            page.Controls.Add(channels);
            zoneTabs.TabPages.Add(page);
        }
    }
}
