/*
 * Runs the connector end to end against temp files. It writes four Log_Table rows through
 * Settings.Save into the real settings file, runs Connector.Execute once and checks each action.
 * It then runs Execute again to check that rows already run wait for their interval. The rows
 * cover a missing file, a purge, a compress, and a compress and move.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using Connector_Log_Mgt;
using Xunit;

public class LogMgtTests {

    [Fact]
    public void Purge_Compress_And_Move_Each_Handle_Their_Log_File_And_A_Missing_File_Is_Logged() {
        string folder = Path.Combine(Path.GetTempPath(), "belneDor_Tests", "LogMgt");
        // Clearing leftovers keeps the Single() checks on this run's zips only.
        if (Directory.Exists(folder)) Directory.Delete(folder, true);
        // dest is not created here, so the destination check needs the move step to create it.
        string destination = Path.Combine(folder, "dest");
        Directory.CreateDirectory(folder);
        foreach (string name in new[] { "purge.log", "zip.log", "move.log" }) File.WriteAllText(Path.Combine(folder, name), name);
        string message = "";
        Settings.Configuration_Data config = Settings.Read(ref message);
        // Clone copies the columns but not the rows, so the saved table has the file's column
        // names and replaces all earlier rows; values below follow Create's column order.
        DataTable dt = config.Log_Table.Clone();
        dt.Rows.Add("missing", "True", "Minute(s)", "1", Path.Combine(folder, "none.log"), "Purge", "", "0");
        dt.Rows.Add("purge", "True", "Minute(s)", "1", Path.Combine(folder, "purge.log"), "Purge", "", "0");
        // The test expects rows with "0" or an empty Last_Run_Date to run on the first Execute.
        dt.Rows.Add("zip", "True", "Minute(s)", "1", Path.Combine(folder, "zip.log"), "Compress", "", "");
        dt.Rows.Add("move", "True", "Hour(s)", "1", Path.Combine(folder, "move.log"), "Compress and Move", destination, "");
        config.Log_Table = dt;
        Assert.True(Settings.Save(config, ref message));
        Connector.Clear_Log();

        Connector.Execute(belneDor_Core.Process.Execution.Execution_Return_Type.None);

        Assert.False(File.Exists(Path.Combine(folder, "purge.log")));
        Assert.False(File.Exists(Path.Combine(folder, "zip.log")));
        string zip = Directory.GetFiles(folder, "zip.log-*.zip").Single();
        using (Ionic.Zip.ZipFile archive = Ionic.Zip.ZipFile.Read(zip)) {
            Assert.Equal("zip.log", archive.Entries.Single().FileName);
        }
        Assert.Single(Directory.GetFiles(destination, "move.log-*.zip"));
        Assert.Contains(Connector.View_Log().Rows.Cast<DataRow>(), r => r["Message"].ToString() == "No File specified or specified file not present.");
        // The stamped rows wait their interval.
        File.WriteAllText(Path.Combine(folder, "purge.log"), "again");
        Connector.Execute(belneDor_Core.Process.Execution.Execution_Return_Type.None);
        Assert.True(File.Exists(Path.Combine(folder, "purge.log")));
    }
}
