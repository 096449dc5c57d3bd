/*
 * Lays out an admin password box above a two-column grid of user names and passwords, and turns
 * the edited rows back into Account objects. Callers fill it with ClearAccounts and AddAccount,
 * then read AdminPassword and GetAllAcounts when the settings are gathered.
 */
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;


namespace GALRITIX;

/// <summary>
/// The gateway's user accounts, edited in a grid (a user name and its password per row), and the
/// admin password to set with them.
/// </summary>
public class AccountsCtrl : UserControl {
    private readonly TextBox adminPasswordTxt;
    private readonly DataGridView accountsGrid;

    public class Account {
        private readonly string name;
        private readonly string password;

        public Account(string name, string password) {
            this.name = name;
            this.password = password;
        }

        public string Name() => name;

        public string Password() => password;
    }

    public AccountsCtrl() {
        Label adminLabel = new Label { Text = "Admin password:", AutoSize = true, Location = new System.Drawing.Point(3, 6) };
        // PasswordChar only masks what is drawn, so Text and AdminPassword still hold the plain
        // characters.
        adminPasswordTxt = new TextBox { Location = new System.Drawing.Point(130, 3), Width = 200, PasswordChar = '*' };
        accountsGrid = new DataGridView {
            Location = new System.Drawing.Point(3, 32),
            Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right,
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
        };
        accountsGrid.Columns.Add("User", "User");
        accountsGrid.Columns.Add("Password", "Password");
        Controls.Add(adminLabel);
        Controls.Add(adminPasswordTxt);
        Controls.Add(accountsGrid);
        // The grid is sized once from the control's own size, keeping the 3-pixel margin and the
        // 32-pixel top offset. A default 150 by 150 control gives a 144 by 115 grid, and the
        // four-sided Anchor then stretches it as the control resizes.
        accountsGrid.Size = new System.Drawing.Size(Width - 6, Height - 35);
    }

    public string AdminPassword {
        get => adminPasswordTxt.Text;
        set => adminPasswordTxt.Text = value;
    }

    public void ClearAccounts() {
        accountsGrid.Rows.Clear();
    }

    public void AddAccount(string user, string pass) {
        accountsGrid.Rows.Add(user, pass);
    }

    /// <summary>
    /// The accounts as edited; rows without a user name are left out.
    /// </summary>
    public List<Account> GetAllAcounts() {
        // The grid's blank new-entry row is skipped, as is any row whose user cell is empty or not
        // a string. A missing password becomes an empty string, so a row ("ops", null) yields
        // Account("ops", "").
        return accountsGrid.Rows.Cast<DataGridViewRow>()
            .Where(r => !r.IsNewRow && !string.IsNullOrEmpty(r.Cells[0].Value as string))
            .Select(r => new Account((string)r.Cells[0].Value, (r.Cells[1].Value as string) ?? ""))
            .ToList();
    }
}
