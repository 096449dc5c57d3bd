using System.Linq;
using System.Windows.Forms;
using TurboVUi;


namespace GALRITIX;

/// <summary>
/// The permanent patch connections, edited in a grid, one per row, each beside its status as the
/// gateway last reported it.
/// </summary>
public class PatchCtrl : UserControl {
    private readonly DataGridView patchGrid;

    public PatchCtrl() {
        patchGrid = new DataGridView { Dock = DockStyle.Fill, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill };
        patchGrid.Columns.Add("Connection", "Patch connection");
        patchGrid.Columns.Add(new DataGridViewTextBoxColumn { Name = "Status", HeaderText = "Status", ReadOnly = true });
        Controls.Add(patchGrid);
    }

    /// <summary>
    /// The connections as edited; empty rows are left out.
    /// </summary>
    public string[] PatchConnections {
        get => patchGrid.Rows.Cast<DataGridViewRow>()
            .Select(r => r.Cells[0].Value as string)
            .Where(c => !string.IsNullOrEmpty(c))
            .ToArray();
        set {
            patchGrid.Rows.Clear();
            foreach (string connection in value ?? new string[0]) {
                patchGrid.Rows.Add(connection, "");
            }
        }
    }

    /// <summary>
    /// Shows each status beside the connection whose row index is the status's Id.
    /// </summary>
    public void SetPatchStatuses(PermPatchStatus[] statuses) {
        foreach (PermPatchStatus status in statuses ?? new PermPatchStatus[0]) {
            if (status.Id >= 0 && status.Id < patchGrid.Rows.Count && !patchGrid.Rows[status.Id].IsNewRow) {
                patchGrid.Rows[status.Id].Cells[1].Value = status.Status;
            }
        }
    }
}
