Imports belneDor_Core
Imports belneDor_Core.Common
Imports belneDor_Core.Data
Imports belneDor_Core.Utility.Configuration

Public Class LicensingTests

    <Fact>
    Public Sub Fresh_Install_Runs_In_Trial_For_About_30_Days_And_A_Wrong_Key_Is_An_Error()
        ' Deleting the settings file makes the next check see a fresh install.
        IO.File.Delete(Settings.File_Path_And_Name())
        Assert.Equal(Licensing.Licensed_State.Trial_Mode, Licensing.Check())
        ' The range 29 to 30 accepts either count for a trial that started moments ago.
        Assert.InRange(Licensing.Trial_Days_Remaining(), 29, 30)
        Dim Data As Settings.Configuration_Data = Settings.Read()
        Data.Key_Code_Client = "NOT-A-KEY"
        Data.Key_Code_Client_Name = "Client"
        Data.Key_Code_Client_Contact_Email = "client@example.com"
        ' The invalid key is saved, so Check reads it from the settings. Check_Validity then
        ' receives the same values directly.
        Assert.True(Settings.Save(Data))
        Assert.Equal(Licensing.Licensed_State.License_Error, Licensing.Check())
        Assert.Equal(Licensing.Licensed_State.License_Error, Licensing.Check_Validity("NOT-A-KEY", "Client", "client@example.com"))
        ' Removes the settings file that holds the invalid key.
        IO.File.Delete(Settings.File_Path_And_Name())
    End Sub

End Class

Public Class LoggingTests

    <Fact>
    Public Sub Write_Read_And_Clear()
        Dim Log_File As String = Connectors.File_Path_And_Name_Log_File("Core_Tests")
        Logging.Clear(Log_File)
        ' Clear ran first, so after this write the log holds the clear marker plus this one entry.
        Assert.True(Logging.Write(Log_File, New Logging.Log_Entry_Item("Tests", "Write", Logging.Log_Entry_Type.Error_General, True, "first")))
        Dim dt As DataTable = Logging.Read(Log_File)
        ' Row 0 is the "Log Cleared or Restarted" marker that Clear writes, and row 1 is the entry
        ' just written.
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("first", dt.Rows(1)("Message"))
        Assert.True(CBool(dt.Rows(1)("Is_Error")))
        dt = Logging.Clear(Log_File)
        ' Clearing again leaves only the marker row.
        Assert.Equal(1, Logging.Read(Log_File).Rows.Count)
        Assert.Equal("Log Cleared or Restarted", Logging.Read(Log_File).Rows(0)("Message"))
    End Sub

End Class
