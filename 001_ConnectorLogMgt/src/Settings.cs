/*
 * Reads and writes one XML settings file whose path comes from the core library by connector name.
 * The file holds a Connector table and a Log_Table of string columns, one row per log file. The
 * first Connector row carries the Configured, Last_Run_Date, Call_Service and Robust_Logging
 * values. Read creates the file when it is missing, and both Read and Save add any missing
 * Connector columns and fill empty values before using the row. Save re-reads the file, so it
 * expects the file to exist, and it replaces the Log_Table rows wholesale.
 */
using System;
using System.Data;

namespace Connector_Log_Mgt {
    /// <summary>
    /// Loads and stores this connector's XML settings file: the Connector row and the Log_Table
    /// rows, one per log file to purge, zip, or zip and move.
    /// </summary>
    public class Settings {

        /// <summary>
        /// Log_Table is a reference held in a struct, so copies of the struct share one DataTable;
        /// the form edits it in place.
        /// </summary>
        public struct Configuration_Data {
            public bool Configured;
            public DateTime Last_Run_Date;
            public bool Call_Service;
            public bool Robust_Logging;
            public DataTable Log_Table;
        }

        private Settings() {
        }

        public static Configuration_Data Read(ref string Error_Message) {
            Configuration_Data configuration = new Configuration_Data();
            try {
                string file_name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Resources.Connector_Name);
                //A missing file is written with default rows first.
                if (!System.IO.File.Exists(file_name)) {
                    Create(file_name);
                }
                DataSet ds = new DataSet("Configuration");
                ds.ReadXml(file_name);
                DataTable dt = ds.Tables["Connector"];
                Ensure_Structure_Table(dt);
                if (dt.Rows.Count == 0) {
                    Create_Default_Row(dt);
                }
                DataRow r = dt.Rows[0];
                Ensure_Structure_Row(r);
                configuration.Configured = Convert.ToBoolean(r["Configured"]);
                // Last_Run_Date is stored as a string and parsed here by Convert.ToDateTime, so
                // the format Save writes must be one this parse reads back.
                configuration.Last_Run_Date = Convert.ToDateTime(r["Last_Run_Date"]);
                configuration.Call_Service = Convert.ToBoolean(r["Call_Service"]);
                configuration.Robust_Logging = Convert.ToBoolean(r["Robust_Logging"]);
                configuration.Log_Table = ds.Tables["Log_Table"];
            } catch (Exception ex) {
                // On failure only the message is set, and the returned data keeps its defaults:
                // false flags, DateTime.MinValue and a null Log_Table.
                Error_Message = "Settings.Read() == " + ex.Message;
            }
            return configuration;
        }

        public static bool Save(Configuration_Data m_Configuration, ref string Error_Message) {
            bool successful = true;
            try {
                string file_name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Resources.Connector_Name);
                DataSet ds = new DataSet("Configuration");
                ds.ReadXml(file_name);
                DataTable dt = ds.Tables["Connector"];
                DataTable log_table = ds.Tables["Log_Table"];
                Ensure_Structure_Table(dt);
                if (dt.Rows.Count == 0) {
                    Create_Default_Row(dt);
                }
                DataRow r = dt.Rows[0];
                Ensure_Structure_Row(r);
                r["Configured"] = m_Configuration.Configured;
                r["Last_Run_Date"] = m_Configuration.Last_Run_Date.ToString(My.Resources.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff);
                r["Call_Service"] = m_Configuration.Call_Service;
                r["Robust_Logging"] = m_Configuration.Robust_Logging;
                //The file's rows are rebuilt from the given table, by the file's column names;
                //rows without a name are dropped.
                log_table.Clear();
                foreach (DataRow row in m_Configuration.Log_Table.Rows) {
                    DataRow new_row = log_table.NewRow();
                    foreach (DataColumn col in log_table.Columns) {
                        // Copying by the file's column names means the given table must have every
                        // one of them, or this throws and Save returns false; extra columns in the
                        // given table are ignored.
                        new_row[col.ColumnName] = row[col.ColumnName];
                    }
                    // A null name becomes "" through DBNull.ToString, so such a row is dropped as
                    // well.
                    if (new_row["This_Item_Name"].ToString() != "") {
                        log_table.Rows.Add(new_row);
                    }
                }
                ds.AcceptChanges();
                // WriteSchema stores the column types and defaults inline, so a later ReadXml gets
                // the Every n and Last_Run_Date defaults back.
                ds.WriteXml(file_name, XmlWriteMode.WriteSchema);
            } catch (Exception ex) {
                Error_Message = "Settings.Save() == " + ex.Message;
                successful = false;
            }
            return successful;
        }

        private static void Create(string file_name) {
            DataSet ds = new DataSet("Configuration");
            DataTable dt = new DataTable("Connector");
            Ensure_Structure_Table(dt);
            Create_Default_Row(dt);
            ds.Tables.Add(dt);
            DataTable log_table = new DataTable("Log_Table");
            // All eight columns are strings. This order is the order a value list fills, as in
            // Rows.Add("name", "True", ...).
            foreach (string name in new string[] { "This_Item_Name", "Active", "Scheduling_Frequency", "Every n", "Log File", "Purge Or Zip", "Destination Folder", "Last_Run_Date" }) {
                log_table.Columns.Add(name, typeof(string));
            }
            log_table.Columns["Every n"].DefaultValue = "1";
            //"0" means never run, so a new row is due at once.
            log_table.Columns["Last_Run_Date"].DefaultValue = "0";
            ds.Tables.Add(log_table);
            ds.AcceptChanges();
            ds.WriteXml(file_name, XmlWriteMode.WriteSchema);
        }

        private static void Create_Default_Row(DataTable dt) {
            DataRow r = dt.NewRow();
            // Ensure_Structure_Row fills the still-null values of the new row, then AcceptChanges
            // marks it unchanged.
            dt.Rows.Add(r);
            Ensure_Structure_Row(r);
            dt.AcceptChanges();
        }

        private static void Ensure_Structure_Table(DataTable dt) {
            foreach (string name in new string[] { "Configured", "Last_Run_Date", "Call_Service", "Robust_Logging" }) {
                if (!dt.Columns.Contains(name)) {
                    // Columns added here get the default string type, so an older file without
                    // these columns gains them before any row is read.
                    dt.Columns.Add(name);
                }
            }
            dt.AcceptChanges();
        }

        private static void Ensure_Structure_Row(DataRow r) {
            if (r.IsNull("Configured")) r["Configured"] = My.MySettings.Default.Configured;
            // A missing Last_Run_Date becomes 15 minutes before now: read at 10:30, it stores
            // 10:15 in the resource date format.
            if (r.IsNull("Last_Run_Date")) r["Last_Run_Date"] = DateTime.Now.AddMinutes(-15).ToString(My.Resources.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff);
            if (r.IsNull("Call_Service")) r["Call_Service"] = My.MySettings.Default.Call_Service;
            if (r.IsNull("Robust_Logging")) r["Robust_Logging"] = My.MySettings.Default.Robust_Logging;
        }
    }
}
