Imports System.IO
Imports belneDor_Core
Imports Connector_QUASAREL

Public Class QUASARELTests

    ''' <summary>
    ''' Builds a record of Count comma-separated fields: the type followed by Count - 1 numbered
    ''' values. For example, Record("TT", 3, "x") is "TT,x1,x2".
    ''' </summary>
    Private Shared Function Record(ByVal Type As String, ByVal Count As Integer, ByVal Prefix As String) As String
        Return Type & String.Concat(Enumerable.Range(1, Count - 1).Select(Function(i) "," & Prefix & i.ToString))
    End Function

    <Fact>
    Public Sub Batch_File_Becomes_Head_Lines_And_Tax_XML_And_Moves_To_Converted()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("QUASAREL")
        Dim Source As String = Path.Combine(Folder, "in")
        Dim Dest As String = Path.Combine(Folder, "out")
        Directory.CreateDirectory(Source)
        Directory.CreateDirectory(Dest)
        Dim Lines As New List(Of String) From {"FH,1,SEQ001,20261215,TRX"}
        For Each Tx As String In {"A", "B"}
            ' Each transaction gets its own prefix, so every value in the output can be traced to
            ' its record and field position.
            Lines.AddRange({Record("TA", 40, Tx & "ta"), Record("TL", 20, Tx & "tl"), Record("TX", 15, Tx & "tx"), Record("LL", 14, Tx & "ll"), Record("TT", 9, Tx & "tt")})
            ' The second transaction has no TI or MI record: its head keeps those values empty.
            If Tx = "A" Then Lines.AddRange({"TI,1,2,3,UNIT,UA", Record("MI", 6, "Ami")})
        Next
        Lines.Add("FT,1,2,2,16,+,1000")
        ' Lines are joined with line feeds, and the file ends with one.
        File.WriteAllText(Path.Combine(Source, "batch.dat"), String.Join(vbLf, Lines) & vbLf)
        ' Not a .dat or .csv file, so it must stay in the source folder and be logged by name.
        File.WriteAllText(Path.Combine(Source, "notes.txt"), "not a batch" & vbLf)
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Source_Folder = Source
        Config.Dest_Folder = Dest
        Config.Call_Service = True
        Config.Robust_Logging = True
        Settings.Save(Config)
        Connector.Clear_Log()

        Connector.Execute(Process.Execution.Execution_Return_Type.None)

        Assert.Equal(2, Count_Of(Path.Combine(Dest, "Head_batch.dat.xml"), "<QUASAREL_Record>"))
        Assert.Equal(2, Count_Of(Path.Combine(Dest, "TX_Lines_batch.dat.xml"), "<QUASAREL_TL_Record>"))
        Assert.Equal(2, Count_Of(Path.Combine(Dest, "TX_Tax_batch.dat.xml"), "<QUASAREL_TX_Record>"))
        Dim Head As String = File.ReadAllText(Path.Combine(Dest, "Head_batch.dat.xml"))
        ' Bta3 is the field at zero-based position 3 of transaction B's TA record, so the head
        ' takes Transaction_ID from that position.
        Assert.Contains("<Transaction_ID>Bta3</Transaction_ID>", Head)
        ' Splits on the opening tag and keeps the text up to the next "<", which gives each head's
        ' Unit value in document order: "UA" from A's TI record and empty for B. An empty value
        ' must be written as an open and close tag pair, because a self-closing tag would not
        ' match.
        Assert.Equal({"UA", ""}, Head.Split({"<Unit>"}, StringSplitOptions.None).Skip(1).Select(Function(x) x.Split("<"c)(0)))
        ' The same check for Carrier_Name: Ami4 is field 4 of A's MI record.
        Assert.Equal({"Ami4", ""}, Head.Split({"<Carrier_Name>"}, StringSplitOptions.None).Skip(1).Select(Function(x) x.Split("<"c)(0)))
        ' The processed batch moves into a Converted subfolder of the source folder.
        Assert.True(File.Exists(Path.Combine(Source, "Converted", "batch.dat")))
        Assert.True(File.Exists(Path.Combine(Source, "notes.txt")))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) r("Message").ToString = "File not a .dat or .csv format file" AndAlso r("Additional_Data").ToString = "notes.txt")
    End Sub

    Private Shared Function Count_Of(ByVal File_Name As String, ByVal Text As String) As Integer
        ' Counts occurrences by how much the file text shrinks when Text is removed, divided by
        ' Text's length. Two "<QUASAREL_Record>" (17 characters) shrink it by 34, and 34 \ 17 = 2.
        Return (File.ReadAllText(File_Name).Length - File.ReadAllText(File_Name).Replace(Text, "").Length) \ Text.Length
    End Function

End Class
