/*
 * Lets a user edit the connector's log-file rows and the robust logging flag, then writes them
 * back through Settings. Load reads the settings once into m_Configuration and binds its Log_Table
 * straight to the grid. Grid edits therefore change that DataTable in place, and Save hands the
 * same table to Settings.Save. The change handlers are attached only after binding, so the initial
 * fill does not count as a change. m_Configuration_Changed drives the toolbar label and the
 * discard prompt on close, while m_Configuration_Changes_Saved decides the dialog result returned
 * to the caller.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Connector_Log_Mgt {
    /// <summary>
    /// Edits the Log_Table rows and the Robust Logging flag; Save marks the connector configured.
    /// </summary>
    public partial class Configuration : Form {
        private Settings.Configuration_Data m_Configuration;
        private bool m_Configuration_Changed = false;
        private bool m_Configuration_Changes_Saved = false;

        public Configuration() {
            InitializeComponent();
        }

        private void Configuration_Load(object sender, EventArgs e) {
            Toolbar_Save.Text = My.Resources.Resources.UI_Button_Save;
            Toolbar_Close.Text = My.Resources.Resources.UI_Button_Close;
            chk_Robust_Logging.Text = My.Resources.Resources.UI_Robust_Logging;
            string message = "";
            m_Configuration = Settings.Read(ref message);
            chk_Robust_Logging.Checked = m_Configuration.Robust_Logging;
            dgv_Log_Table.DataSource = m_Configuration.Log_Table;
            // Each of these names must already be a column of the bound table, because
            // Replace_Column looks it up by name; the combo items are the values a row can be set
            // to.
            Replace_Column(new DataGridViewCheckBoxColumn(), "Active");
            Replace_Column(new DataGridViewComboBoxColumn(), "Scheduling_Frequency", "Minute(s)", "Hour(s)", "Day(s)", "Week(s)", "Month(s)");
            Replace_Column(new DataGridViewComboBoxColumn(), "Purge Or Zip", "Purge", "Compress", "Compress and Move");
            chk_Robust_Logging.CheckedChanged += Configuration_Changed;
            dgv_Log_Table.CellValueChanged += Configuration_Changed;
            dgv_Log_Table.UserDeletedRow += Configuration_Changed;
            Update_Change_State();
        }

        /// <summary>
        /// Puts a check box or combo column in the place of a bound text column, bound to the same field.
        /// </summary>
        private void Replace_Column(DataGridViewColumn column, string name, params string[] items) {
            // The new column takes the removed one's index and field name, so column order and
            // binding stay as they were; a name not in the grid makes Columns[name] null and this
            // line throw.
            int index = dgv_Log_Table.Columns[name].Index;
            dgv_Log_Table.Columns.RemoveAt(index);
            column.Name = name;
            column.DataPropertyName = name;
            if (column is DataGridViewComboBoxColumn) {
                ((DataGridViewComboBoxColumn)column).Items.AddRange(items);
            }
            dgv_Log_Table.Columns.Insert(index, column);
        }

        private void dgv_Log_Table_CellDoubleClick(object sender, DataGridViewCellEventArgs e) {
            // Header double-clicks arrive with row index -1 and are ignored. Setting cell.Value
            // raises CellValueChanged, which marks the form changed.
            if (e.RowIndex < 0) return;
            DataGridViewCell cell = dgv_Log_Table.Rows[e.RowIndex].Cells[e.ColumnIndex];
            if (dgv_Log_Table.Columns[e.ColumnIndex].Name == "Log File") {
                using (OpenFileDialog dialog = new OpenFileDialog()) {
                    if (dialog.ShowDialog() == DialogResult.OK) cell.Value = dialog.FileName;
                }
            } else if (dgv_Log_Table.Columns[e.ColumnIndex].Name == "Destination Folder") {
                if (Folder_Browser_Dialog.ShowDialog() == DialogResult.OK) cell.Value = Folder_Browser_Dialog.SelectedPath;
            }
        }

        private void Configuration_Changed(object sender, EventArgs e) {
            m_Configuration_Changed = true;
            Update_Change_State();
        }

        private void Toolbar_Save_Click(object sender, EventArgs e) {
            // Both commits are needed so a cell still being edited reaches the DataTable before it
            // is saved; without them the last typed value would not be written.
            dgv_Log_Table.EndEdit();
            BindingContext[dgv_Log_Table.DataSource].EndCurrentEdit();
            // Saving always marks the connector configured and sets Call_Service, whatever was
            // read.
            m_Configuration.Configured = true;
            m_Configuration.Call_Service = true;
            m_Configuration.Robust_Logging = chk_Robust_Logging.Checked;
            string message = "";
            if (Settings.Save(m_Configuration, ref message)) {
                m_Configuration_Changes_Saved = true;
                m_Configuration_Changed = false;
            } else {
                MessageBox.Show(message);
            }
            Update_Change_State();
        }

        private void Toolbar_Close_Click(object sender, EventArgs e) {
            Close();
        }

        private void Configuration_FormClosing(object sender, FormClosingEventArgs e) {
            if (m_Configuration_Changed && MessageBox.Show(My.Resources.Resources.Message_Discard_Changes, My.Resources.Resources.Title_Discard_Changes, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.No) {
                e.Cancel = true;
            }
            // OK is returned if any save succeeded while the form was open, even when later edits
            // are discarded.
            DialogResult = m_Configuration_Changes_Saved ? DialogResult.OK : DialogResult.Cancel;
        }

        private void Update_Change_State() {
            string issues = m_Configuration.Configured ? "" : My.Resources.Resources.Message_Connector_Not_Configured;
            // An unconfigured connector counts as having pending changes before any edit, so
            // closing asks to discard until a save succeeds and sets Configured.
            if (m_Configuration_Changed || issues.Length > 0) {
                m_Configuration_Changed = true;
                lbl_Change_State.Text = My.Resources.Resources.UI_Message_Changes_Pending + issues;
                lbl_Change_State.ForeColor = Color.Red;
            } else {
                lbl_Change_State.Text = My.Resources.Resources.UI_Message_No_Changes_Pending;
                lbl_Change_State.ForeColor = Color.Black;
            }
        }
    }
}
