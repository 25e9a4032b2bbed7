Imports System.IO
Imports belneDor_Core
Imports Connector_CBSA_ACI_RNS

Public Class CBSAACIRNSTests

    ''' <summary>
    ''' A UNG group header shared by both EDIFACT files, placed between UNB and the first UNH.
    ''' </summary>
    Private Const Interchange As String = "UNG+CUSRES+SENDER+RECIP+261215:1200+GRP1+UN+D:96A'"

    <Fact>
    Public Sub EDIFACT_Files_Become_One_RNS_Per_Message_And_A_Bad_File_Is_Logged()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("CBSAACIRNS")
        ' Two UNH messages in one interchange; only MSG1 has ERC and RFF segments.
        File.WriteAllText(Path.Combine(Folder, "a_two.edi"), "UNB+UNOC:3+SENDER:ZZ+RECIP:ZZ+261215:1200+REF1'" & Interchange &
            "UNH+MSG1+CUSRES:D:96A:UN'BGM+962+DOC1+9'ERP+1:A1'ERC+ERR1'RFF+CN:CCN123'UNT+6+MSG1'UNH+MSG2+CUSRES:D:96A:UN'BGM+962+DOC2+9'ERP+1:B1'UNT+4+MSG2'UNE+2+GRP1'UNZ+1+REF1'")
        File.WriteAllText(Path.Combine(Folder, "b_bad.edi"), "this is not EDIFACT")
        ' This one has a line break after each segment terminator.
        File.WriteAllText(Path.Combine(Folder, "c_erp.edi"), ("UNB+UNOC:3+SENDER:ZZ+RECIP:ZZ+261215:1200+REF2++APPREF'" & Interchange &
            "UNH+MSG3+CUSRES:D:96A:UN'BGM+962+DOC3+9'ERP+1:C1:7'UNT+4+MSG3'UNE+1+GRP1'UNZ+1+REF2'").Replace("'", "'" & vbCrLf))
        ' Only the source folder is set; the run converts the files found there.
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Source_Folder = Folder
        Config.Call_Service = True
        Settings.Save(Config)
        Connector.Clear_Log()

        Dim Command As Process.Execution.Execution_Command = Connector.Execute(Process.Execution.Execution_Return_Type.None)

        Dim Two As String = File.ReadAllText(Path.Combine(Folder, "Converted", "a_two.edi.xml"))
        ' Splitting on <RNS> gives one more piece than there are occurrences, so a count of 2
        ' means one RNS per UNH message.
        Assert.Equal(2, Two.Split({"<RNS>"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("<ERP_Message_Sub_Item>B1</ERP_Message_Sub_Item>", Two)
        Assert.Contains("<RFF_Reference_Qualifier>CN</RFF_Reference_Qualifier>", Two)
        Assert.Contains("<RFF_Reference_Number>CCN123</RFF_Reference_Number>", Two)
        Dim Erp As String = File.ReadAllText(Path.Combine(Folder, "Converted", "c_erp.edi.xml"))
        ' In ERP+1:C1:7, C1 is the sub item and 7 the item number. In c_erp's UNB, the empty
        ' element after REF2 is skipped, leaving APPREF as the application reference.
        Assert.Contains("<ERP_Message_Sub_Item>C1</ERP_Message_Sub_Item>", Erp)
        Assert.Contains("<ERP_Message_Item_Number>7</ERP_Message_Item_Number>", Erp)
        Assert.Contains("<UNB_App_Reference>APPREF</UNB_App_Reference>", Erp)
        Assert.Contains("<UNB_Interchange_Reference_Number>REF2</UNB_Interchange_Reference_Number>", Erp)
        ' The converted sources are found again under Source.
        Assert.True(File.Exists(Path.Combine(Folder, "Source", "a_two.edi")))
        Assert.True(File.Exists(Path.Combine(Folder, "Source", "c_erp.edi")))
        ' b_bad.edi fails in Data_From_Service, yet the other two files are still converted.
        Assert.Contains("Data_From_Service", Command.Error_Message)
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Data_From_Service")
    End Sub

End Class
