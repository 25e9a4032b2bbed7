Imports System.IO
Imports belneDor_Core
Imports Connector_AldaTix

' Needs hosts/start: the AldaTix stand-in (stubs/AldaTix.vb) on 127.0.0.1:8084, user belnedor.
Public Class AldaTixTests

    ''' <summary>
    ''' Definitions the first run starts from: databaseInsertionTime, speed, latitude and longitude,
    ''' all included. The held records also carry id and driver, which these don't list.
    ''' </summary>
    Private Const Fields As String = "<Fields><Field><Field_Name>databaseInsertionTime</Field_Name><Include>true</Include><Data_Type>20</Data_Type><Nullable>false</Nullable><Default_If_Blank></Default_If_Blank><Conversion>0</Conversion></Field>" &
        "<Field><Field_Name>speed</Field_Name><Include>true</Include><Data_Type>11</Data_Type><Nullable>false</Nullable><Default_If_Blank>0</Default_If_Blank><Conversion>60</Conversion></Field>" &
        "<Field><Field_Name>latitude</Field_Name><Include>true</Include><Data_Type>1</Data_Type><Nullable>false</Nullable><Default_If_Blank></Default_If_Blank><Conversion>72</Conversion></Field>" &
        "<Field><Field_Name>longitude</Field_Name><Include>true</Include><Data_Type>1</Data_Type><Nullable>false</Nullable><Default_If_Blank></Default_If_Blank><Conversion>71</Conversion></Field></Fields>"

    ''' <summary>
    ''' Builds one held record. Its insertion time is written as UTC to the millisecond with a Z
    ''' suffix, and its driver is "D" followed by the id.
    ''' </summary>
    Private Shared Function Record(ByVal Id As Integer, ByVal Inserted As Date, ByVal Speed As String) As String
        Return "<Record><id>" & Id & "</id><speed>" & Speed & "</speed><driver>D" & Id & "</driver><latitude>0513027N</latitude><longitude>-122.99999</longitude><databaseInsertionTime>" & Inserted.ToUniversalTime.ToString("yyyy-MM-ddTHH:mm:ss.fff") & "Z</databaseInsertionTime></Record>"
    End Function

    ''' <summary>
    ''' Saves the settings the connector reads, clears the log so later log checks see only this
    ''' run, then runs the connector once. When Last_Run_Date is left out, the saved last run date
    ''' and field definitions stay as the previous run left them, which is how the second run
    ''' continues from the first.
    ''' </summary>
    Private Shared Function Run(ByVal Folder As String, ByVal Password As String, Optional ByVal Last_Run_Date As Date = Nothing) As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Service_URI = "http://127.0.0.1:8084/records"
        Config.Customer_Key = "C1"
        Config.Username = "belnedor"
        Config.Password = Password
        Config.Output_Folder = Folder
        Config.Call_Service = True
        If Last_Run_Date <> Nothing Then
            Config.Last_Run_Date = Last_Run_Date
            Config.Field_Definition_XML = Fields
        End If
        Settings.Save(Config)
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    Private Shared Function Output(ByVal Folder As String) As XDocument
        ' Single fails unless exactly one output file is there. Deleting it lets the next call
        ' find only the newer run's file.
        Dim Latest As String = Directory.GetFiles(Folder, "AldaTix_*.xml").Single
        Dim Result As XDocument = XDocument.Load(Latest)
        File.Delete(Latest)
        Return Result
    End Function

    <Fact>
    Public Sub Records_Of_The_Window_Are_Converted_And_The_Next_Run_Brings_Only_Newer_Ones()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("AldaTix")
        Dim Held As String = "/tmp/belneDor_stubs/aldatix/C1.xml"
        Directory.CreateDirectory(Path.GetDirectoryName(Held))
        Dim First As Date = Now.AddMinutes(-20)
        ' Record 1 is three hours old, so it falls before the last run date of an hour ago.
        ' Records 2 and 3, 25 and 20 minutes old, fall after it.
        File.WriteAllText(Held, "<Records>" & Record(1, Now.AddHours(-3), "10") & Record(2, First.AddMinutes(-5), "100") & Record(3, First, "50") & "</Records>")

        Dim Command As Process.Execution.Execution_Command = Run(Folder, "belnedor", Now.AddHours(-1))

        Assert.Equal("", Command.Error_Message)
        Dim Records As List(Of XElement) = Output(Folder).Descendants("Record").ToList
        ' Record 2's speed was 100, and 100 × 0.621371 gives 62.137.
        Assert.Equal({"2", "3"}, Records.Select(Function(r) r.Element("id").Value))
        ' Conversion 60 is kilometres to miles per hour.
        Assert.Equal(62.137, CDbl(Records(0).Element("speed").Value), 2)
        ' Conversion 72 reads DDDMMSS and a compass letter as degrees; 71 writes degrees as
        ' DDDMMSS and a letter, the seconds rounding up into the minutes.
        Assert.Equal("51.508", Records(0).Element("latitude").Value)
        ' Worked: 0513027N is 51 + 30/60 + 27/3600 = 51.5075, written 51.508. -122.99999 degrees
        ' is 122°59'59.96"; the seconds round to 60 and carry up to 123°00'00", west because the
        ' value is negative.
        Assert.Equal("1230000W", Records(0).Element("longitude").Value)
        ' A field the definitions don't know is added to them, not included.
        Assert.Contains("<Field_Name>driver</Field_Name><Include>false</Include>", Settings.Read().Field_Definition_XML.Replace(vbLf, "").Replace(vbCr, "").Replace(" ", ""))
        ' The last run date becomes record 3's insertion time, the newest received, compared here
        ' only to the second.
        Assert.Equal(First.ToString("yyyy-MM-dd HH:mm:ss"), Settings.Read().Last_Run_Date.ToString("yyyy-MM-dd HH:mm:ss"))

        ' Record 3 has the same time as the saved last run date, so it isn't newer; record 4 is.
        File.WriteAllText(Held, "<Records>" & Record(3, First, "50") & Record(4, Now.AddMinutes(-1), "20") & "</Records>")
        Run(Folder, "belnedor")

        ' Only record 4 is new; the fields added as not included (id, driver) are left out now.
        Records = Output(Folder).Descendants("Record").ToList
        ' Record 4's 20 × 0.621371 gives 12.427.
        Assert.Equal(12.427, CDbl(Records.Single.Element("speed").Value), 2)
        Assert.Null(Records(0).Element("driver"))
    End Sub

    <Fact>
    Public Sub The_Field_Grid_Saves_Twice_In_One_Dialog_And_Keeps_Its_Definitions()
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Field_Definition_XML = Fields
        Settings.Save(Config)
        Using Dialog As New Configuration
            Dialog.Show()
            ' Save isn't public, so it is looked up by reflection. If it is renamed, GetMethod
            ' returns Nothing and Invoke throws.
            Dim Save As Reflection.MethodInfo = GetType(Configuration).GetMethod("Save", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.True(CBool(Save.Invoke(Dialog, Nothing)))
            Assert.True(CBool(Save.Invoke(Dialog, Nothing)))
        End Using
        Assert.Contains("<Field_Name>speed</Field_Name>", Settings.Read().Field_Definition_XML)
    End Sub

    <Fact>
    Public Sub A_Wrong_Password_Ends_In_The_Logged_Error()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("AldaTix")

        ' Last_Run_Date is left out, so the saved date and definitions stay as they are.
        Dim Command As Process.Execution.Execution_Command = Run(Folder, "wrong")

        Assert.Contains("Data_From_Service ::", Command.Error_Message)
        ' No output file is written when the service call fails.
        Assert.Empty(Directory.GetFiles(Folder))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Execute")
    End Sub

End Class
