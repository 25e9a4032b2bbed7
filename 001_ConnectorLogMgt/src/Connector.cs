/*
 * Runs as a scheduled connector that, on each Execute call, reads a settings table of log files
 * and, for each active row whose interval has passed since its recorded last run, zips, moves or
 * deletes that file. Execute loads the configuration into a static field that the logging helpers
 * read for the Robust_Logging flag, and clears it in a finally block. Errors caught during a run
 * are added to the shared Execution_Command and written to the connector's own log. Registration
 * data, the configuration dialog, and viewing or clearing the log are thin wrappers over the core
 * library, located through Key.
 */
using System;
using System.Linq;
using System.Data;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using belneDor_Core.Data;
using Ionic.Zip;
using Ionic.Crc;
using Ionic.Zlib;
using belneDor_Core.Utility.Configuration;
using static belneDor_Core.Process.Execution;
using static belneDor_Core.Scheduler.Queue;
using System.Windows.Forms;

namespace Connector_Log_Mgt {
    /// <summary>
    /// Holds only static members; the private constructor below keeps it from being created, so all
    /// state lives in the two static fields.
    /// </summary>
    public class Connector {
        
        //Class-level variables.
        private static Settings.Configuration_Data m_Configuration;
        /// <summary>
        /// Created at the start of each Execute call, returned to the caller, and given error text
        /// through Append_Error_Message.
        /// </summary>
        private static Execution_Command m_Execution_Command;

        //identify the connector in a consistent and
        //unique manner.
        public static string Key {
            get {
                // Besides naming the connector, this value locates its own log file for Clear_Log,
                // View_Log and both Log_Message helpers.
                return My.Resources.Resources.Connector_Key;
            }
        }

        //Display name of the connector.
        public static string Name {
            get {
                return My.Resources.Resources.Connector_Name;
            }
        }

        //Brief description of the connector.
        public static string Description {
            get {
                return My.Resources.Resources.Connector_Description;
            }
        }

        public static string Access_Type {
            get {
                return My.Resources.Resources.Connector_Access_Type;
            }
        }

        //Connector registration data for the scheduler.
        public static Connector_Data Connector_Data {
            get {
                // A new instance is built on each access from the resource-backed properties
                // above.
                return new Connector_Data(Key, Name, Description, Access_Type, false, false, DateTime.MinValue, "OK", 0);
            }
        }

        /// <summary>
        /// Any exception while creating or showing the dialog is turned into DialogResult.Abort
        /// instead of being thrown to the caller.
        /// </summary>
        public static DialogResult Display_Configuration_Dialog() {
            DialogResult result = DialogResult.None;
            try {
                Configuration dialog = new Configuration();
                result = dialog.ShowDialog();
            } catch (Exception) {
                result = DialogResult.Abort;
            }
            return result;
        }

        /// <summary>
        /// Acts on the connector's own log, not on the files that Execute manages, and reports
        /// success as a non-null result from Logging.Clear.
        /// </summary>
        public static bool Clear_Log() {
            if (Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)) != null) {
                return true;
            } else {
                return false;
            }
        }

        /// <summary>
        /// Reads the connector's own log file into a table, with true passed as the second
        /// argument.
        /// </summary>
        public static DataTable View_Log() {
            return Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), true);
        }

        /// <summary>
        /// Exceptions are not thrown to the caller: they end the loop, are logged, and show up in
        /// the returned command's Error_Message.
        /// </summary>
        public static Execution_Command Execute(Execution_Return_Type Return_Data_As) {
            // Declared outside the loop, so a row whose frequency matches no case keeps the
            // previous row's value, or DateTime.MinValue for the first row.
            DateTime next_run_date = default(DateTime);
            try {
                    Log_Message_Robust("Execute", "Connector Execution begins.", Logging.Log_Entry_Type.Execute, "Return_Data_As :: " + Return_Data_As.ToString());
                    m_Execution_Command = new Execution_Command(Return_Data_As, true);
                    string read_message = "";
                    m_Configuration = Settings.Read(ref read_message);
                    //Track what time execution began.
                    m_Execution_Command.This_Run_Date = DateAndTime.Now;
                    DataTable dt = m_Configuration.Log_Table;
                    foreach(DataRow dr in dt.Rows)
                    {
                        DateTime last_run_date;
                        // A stored "0" or empty value becomes MinValue, so any interval added to
                        // it is far in the past and an active row is due at once.
                        if(dr["Last_Run_Date"].ToString()=="0"||dr["Last_Run_Date"].ToString()==""){
                            last_run_date=DateTime.MinValue;
                        }else{
                            // Text in any other format throws a FormatException, which the outer
                            // catch handles, and the remaining rows are skipped for this run.
                            last_run_date=DateTime.ParseExact(dr["Last_Run_Date"].ToString(),"yyyyMMdd HH.mm.ss.fff",null);
                        }
                        string frequency=dr["Scheduling_Frequency"].ToString();
                        // For example, a last run at 10:00 with "Hour(s)" and Every n of 3 gives
                        // 13:00; "Week(s)" with 2 adds 14 days, and the checked multiply throws on
                        // overflow.
                        switch(frequency){
                            case "Minute(s)":
                                next_run_date=last_run_date.AddMinutes(Conversions.ToInteger(dr["Every n"].ToString()));
                            break;
                            case "Hour(s)":
                                next_run_date=last_run_date.AddHours(Conversions.ToInteger(dr["Every n"].ToString()));
                            break;
                            case "Day(s)":
                                next_run_date=last_run_date.AddDays(Conversions.ToInteger(dr["Every n"].ToString()));
                            break;                            
                            case "Week(s)":
                                next_run_date=last_run_date.AddDays(checked(7*Conversions.ToInteger(dr["Every n"].ToString())));
                            break;
                            case "Month(s)":
                                next_run_date=last_run_date.AddMonths(Conversions.ToInteger(dr["Every n"].ToString()));
                            break;                                
                            default:
                            break;
                        }
                        dr["This_Item_Name"].ToString();
                        // A row is due only when its next run time is strictly earlier than now
                        // and its Active text is exactly "True".
                        if(DateTime.Compare(next_run_date,Microsoft.VisualBasic.DateAndTime.Now)<0 && dr["Active"].ToString()=="True"){
                            //Record this time as last attempt.
                            dr["Last_Run_Date"]=Strings.Format(DateAndTime.Now,"yyyyMMdd HH.mm.ss.fff").ToString();
                            m_Configuration.Log_Table=dt;
                            string save_message = "";
                            Settings.Save(m_Configuration, ref save_message);
                            // The same file path is read from the row at each step below; the
                            // missing-file branch writes a log entry and nothing else.
                            if(System.IO.File.Exists(dr["Log File"].ToString())){
                                if(dr["Purge Or Zip"].ToString().ToLower()=="compress"){
                                    Zip_Compress(dr["Log File"].ToString());
                                    FileSystem.Rename(dr["Log File"].ToString()+".zip",dr["Log File"].ToString()+"-"+Strings.Format(DateAndTime.Now,"yyyyMMdd HHmmss")+".zip" );
                                }
                                // The destination folder is created if it is absent, and the zip
                                // is moved there under the file's name plus the same timestamp
                                // suffix.
                                if(dr["Purge Or Zip"].ToString().ToLower()=="compress and move"){
                                    if(!Directory.Exists(dr["Destination Folder"].ToString())){
                                        Directory.CreateDirectory(dr["Destination Folder"].ToString());
                                    }
                                    Zip_Compress(dr["Log File"].ToString());
                                    System.IO.File.Move(dr["Log File"].ToString()+".zip",dr["Destination Folder"].ToString()+"\\"+System.IO.Path.GetFileName(dr["Log File"].ToString())+"-"+Strings.Format(DateAndTime.Now,"yyyyMMdd HHmmss")+".zip");
                                }
                                // Runs for every option value, so a row with neither compress
                                // option simply has its file deleted.
                                if(System.IO.File.Exists(dr["Log File"].ToString())){
                                    System.IO.File.Delete(dr["Log File"].ToString());
                                }                                
                            }else{
                                //insert log entry that no File or File not present
                                Log_Message("EXECUTE", "No File specified or specified file not present.", Logging.Log_Entry_Type.Execute,"");
                            }
                        }
                    }
                    Log_Message_Robust("Execute", "Connector Execution ends.", Logging.Log_Entry_Type.Execute,"Completed at :: " + DateAndTime.Now.ToString());
            } catch (Exception ex) {
                //Log and display the error.
                Log_Message_Error_Operational("Execute", ref ex);
            } finally {
                // Runs after success or failure, so the next Execute call always reads settings
                // again.
                m_Configuration = default(Settings.Configuration_Data);
            }
            return m_Execution_Command;
        }

        /// <summary>
        /// The file is added at the root of the archive, and the archive is saved next to it as the
        /// file path plus ".zip", which the callers then rename or move.
        /// </summary>
        private static void Zip_Compress(string file){
            using(Ionic.Zip.ZipFile zip = new ZipFile()){
                    zip.AddFile(file, "");
                    zip.Save(file+".zip");
            }
            return;
        }

        private static void Clean_Up_UCT_Date_Issue(ref string SOAP_Result) {
            //Strip the UTC marker from inserted datetimes.
            SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>");
            SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>");
        }

        /// <summary>
        /// Adds the message to the command's error text and writes it to the log with the stack
        /// trace as extra data.
        /// </summary>
        private static void Log_Message_Error_Operational(string Source_Sub, ref Exception ex) {
            //Add to the error message.
            Append_Error_Message(Source_Sub, ex.Message);
            Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational, ex.StackTrace);
        }

        /// <summary>
        /// Writes only when the loaded configuration has Robust_Logging set; otherwise the call
        /// does nothing.
        /// </summary>
        private static void Log_Message_Robust(string Source_Sub, string Message, belneDor_Core.Data.Logging.Log_Entry_Type Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Information, string Additional_Data = "") {
            //Log a detailed entry, if necessary.
            if (m_Configuration.Robust_Logging) {
                belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), new belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, false, Message, Additional_Data));
            }
        }

        /// <summary>
        /// Always writes, as a Summary entry with the flag set to true, whatever Entry_Type is
        /// passed in.
        /// </summary>
        private static void Log_Message(string Source_Sub, string Message, belneDor_Core.Data.Logging.Log_Entry_Type Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Information, string Additional_Data = "") {
           belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), new belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Logging.Log_Entry_Type.Summary, true, Message, Additional_Data));
        }

        private static void Write_Settings(DataTable dt) {
            Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Logging.Log_Entry_Type.Execute, m_Configuration.Call_Service.ToString());
            if (m_Configuration.Call_Service) {
            	m_Execution_Command.This_Run_Date = DateAndTime.Now;
           		m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date;
            	Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Logging.Log_Entry_Type.Execute, m_Configuration.Last_Run_Date.ToString());
            	string save_message = "";
            	if (!Settings.Save(m_Configuration, ref save_message)) {
                	Log_Message("Write_Settings", "Settings Save Failed.", belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational);
            	}			
            }
        }

		/// <summary>
		/// Joins messages with CRLF: the first call gives "Execute :: msg", and later calls start a
		/// new line before adding theirs.
		/// </summary>
		private static void Append_Error_Message(string Error_Source, string Error_Message){
            if(m_Execution_Command.Error_Message.Length>0){
                m_Execution_Command.Error_Message+="\r\n";
            }
            m_Execution_Command.Error_Message+=Error_Source+" :: "+Error_Message;
        }

        /// <summary>
        /// Private so that the class is only used through its static members.
        /// </summary>
        private Connector() {
            //Prevent instantiation.
        }
    }

}
