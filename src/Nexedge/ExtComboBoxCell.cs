using System.Collections;
using System.Windows.Forms;


namespace GALRITIX.Nexedge; 

/// <summary>
/// A combo cell that can blank itself out but still keeps its items and value, ready to restore
/// them.
/// </summary>
public class ExtComboBoxCell : DataGridViewComboBoxCell {
    private ArrayList tempList;
    private object lastValue;
    private bool visible;

    public ExtComboBoxCell() {
        tempList = new ArrayList();
        lastValue = new object();
        visible = true;
        DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing;
    }

    /// <summary>
    /// Hides the base Value; while hidden, writes go only to lastValue and reads return it.
    /// </summary>
    public new object Value {
        get => visible ? base.Value : lastValue;
        set {
            if (visible) {
                base.Value = value;
            }

            lastValue = value;
        }
    }

    public bool Visible {
        get => visible;
        set {
            if (value) {
                ShowItems();
                return;
            }

            HideItems();
        }
    }

    public void HideItems() {
        if (visible) {
            visible = false;
            // The items are copied before clearing, since a combo cell's value has to match one of
            // its items.
            tempList = new ArrayList(Items);
            lastValue = base.Value;
            Items.Clear();
            base.Value = null;
        }
    }

    public void ShowItems() {
        if (!visible) {
            visible = true;
            // Nothing is restored when there were no items to save, so an empty cell stays blank.
            if (tempList.Count > 0) {
                Items.Clear();
                foreach (object temp in tempList) {
                    Items.Add(temp);
                }

                base.Value = lastValue;
            }
        }
    }
}
