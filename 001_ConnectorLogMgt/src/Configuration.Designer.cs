namespace Connector_Log_Mgt {
    partial class Configuration {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.Toolbar = new System.Windows.Forms.ToolStrip();
            this.Toolbar_Save = new System.Windows.Forms.ToolStripButton();
            this.lbl_Change_State = new System.Windows.Forms.ToolStripLabel();
            this.Toolbar_Close = new System.Windows.Forms.ToolStripButton();
            this.chk_Robust_Logging = new System.Windows.Forms.CheckBox();
            this.lbl_Help = new System.Windows.Forms.Label();
            this.dgv_Log_Table = new System.Windows.Forms.DataGridView();
            this.Folder_Browser_Dialog = new System.Windows.Forms.FolderBrowserDialog();
            ((System.ComponentModel.ISupportInitialize)(this.dgv_Log_Table)).BeginInit();
            this.Toolbar.SuspendLayout();
            this.SuspendLayout();
            //
            // Toolbar
            //
            this.Toolbar.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.Toolbar_Save, this.lbl_Change_State, this.Toolbar_Close });
            this.Toolbar.Name = "Toolbar";
            this.Toolbar_Save.Name = "Toolbar_Save";
            this.Toolbar_Save.Click += new System.EventHandler(this.Toolbar_Save_Click);
            this.lbl_Change_State.Name = "lbl_Change_State";
            this.Toolbar_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.Toolbar_Close.Name = "Toolbar_Close";
            this.Toolbar_Close.Click += new System.EventHandler(this.Toolbar_Close_Click);
            //
            // chk_Robust_Logging
            //
            this.chk_Robust_Logging.Location = new System.Drawing.Point(12, 32);
            this.chk_Robust_Logging.Name = "chk_Robust_Logging";
            this.chk_Robust_Logging.Size = new System.Drawing.Size(200, 24);
            //
            // lbl_Help
            //
            this.lbl_Help.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lbl_Help.Location = new System.Drawing.Point(220, 32);
            this.lbl_Help.Name = "lbl_Help";
            this.lbl_Help.Text = "Add a row per log file. Double-click Log File to browse for the file and Destination Folder for the folder. Purge deletes the file, Compress zips it to a time-stamped .zip beside it, Compress and Move puts that zip into the destination folder. A row runs every n Minute(s), Hour(s), Day(s), Week(s) or Month(s) after its last run, while Active is ticked.";
            this.lbl_Help.Size = new System.Drawing.Size(650, 60);
            //
            // dgv_Log_Table
            //
            this.dgv_Log_Table.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.dgv_Log_Table.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgv_Log_Table.Location = new System.Drawing.Point(12, 98);
            this.dgv_Log_Table.Name = "dgv_Log_Table";
            this.dgv_Log_Table.Size = new System.Drawing.Size(858, 340);
            this.dgv_Log_Table.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgv_Log_Table_CellDoubleClick);
            //
            // Configuration
            //
            this.ClientSize = new System.Drawing.Size(882, 450);
            this.Controls.Add(this.dgv_Log_Table);
            this.Controls.Add(this.lbl_Help);
            this.Controls.Add(this.chk_Robust_Logging);
            this.Controls.Add(this.Toolbar);
            this.Name = "Configuration";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Configuration";
            this.Load += new System.EventHandler(this.Configuration_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Configuration_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.dgv_Log_Table)).EndInit();
            this.Toolbar.ResumeLayout(false);
            this.Toolbar.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.ToolStrip Toolbar;
        private System.Windows.Forms.ToolStripButton Toolbar_Save;
        private System.Windows.Forms.ToolStripLabel lbl_Change_State;
        private System.Windows.Forms.ToolStripButton Toolbar_Close;
        private System.Windows.Forms.CheckBox chk_Robust_Logging;
        private System.Windows.Forms.Label lbl_Help;
        private System.Windows.Forms.DataGridView dgv_Log_Table;
        private System.Windows.Forms.FolderBrowserDialog Folder_Browser_Dialog;
    }
}
