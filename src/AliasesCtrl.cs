using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using TurboVUi;


namespace GALRITIX;

/// <summary>
/// The radio aliases, edited in a grid: a radio id and its alias per row.
/// </summary>
public class AliasesCtrl : UserControl {
    private readonly DataGridView aliasesGrid;

    public AliasesCtrl() {
        aliasesGrid = new DataGridView { Dock = DockStyle.Fill, AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill };
        aliasesGrid.Columns.Add(new DataGridViewTextBoxColumn { Name = "RadioId", HeaderText = "Radio ID", ValueType = typeof(uint) });
        aliasesGrid.Columns.Add("RadioAlias", "Alias");
        Controls.Add(aliasesGrid);
    }

    public void ClearAliases() {
        aliasesGrid.Rows.Clear();
    }

    public void AddAlias(GALRITIXRadioAlias alias) {
        aliasesGrid.Rows.Add(alias.RadioId, alias.RadioAlias);
    }

    /// <summary>
    /// The aliases as edited; rows without a radio id are left out.
    /// </summary>
    public List<GALRITIXRadioAlias> GetAllAliases() {
        return aliasesGrid.Rows.Cast<DataGridViewRow>()
            .Where(r => !r.IsNewRow && r.Cells[0].Value != null)
            .Select(r => new GALRITIXRadioAlias(System.Convert.ToUInt32(r.Cells[0].Value), (r.Cells[1].Value as string) ?? ""))
            .ToList();
    }
}
