' A Windows Forms tester sends the XML typed into POST_xml to My.Settings.Service_URI and shows
' the reply in Return_xml, timing the round trip. On load it fills controls from My.Settings,
' calls Read to fill m_Configuration, then builds the portlet combo from
' m_Configuration.Portlets_Table. Picking a portlet copies its XML into POST_xml. Creating a
' portlet appends a row to the same table, persists it through Save and rebuilds the combo. Read
' must run before create_cbo_Portlets, because both the combo and the selection handler read
' m_Configuration.
Option Explicit On
Public Class LORDATIX_Tester
    ''' <summary>
    ''' Shared state for loading, selecting and creating portlets; Portlets_Table rows hold the name
    ''' in column 0 and the XML in column 1.
    ''' </summary>
    Private m_Configuration As Settings.Configuration_Data

    Private Function Read() As Boolean
        ' Uses the Settings.Read function to read the configuration file (presently ini file settings)
        ' and place this Configuration data into our m_Configuration structure
        m_Configuration = Settings.Read("")
        Read = True

        Try
            ' --------------------------------------------------
            ' Global options available for all portlets
            ' --------------------------------------------------

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns True unless Settings.Save throws, in which case the message is shown and False is
    ''' returned.
    ''' </summary>
    Private Function Save() As Boolean
        Dim PDT As DataTable
        Save = True

        PDT = New DataTable
        PDT.TableName = "Portlets_Table"
        ' -------------------------------------------------------
        ' Clear the datatable
        ' -------------------------------------------------------
        PDT.Clear()

        Try
            ' Persists the whole m_Configuration, including any portlet row just added in memory.
            Settings.Save(m_Configuration, "")

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wired to both the Test button and the toolbar POST button, so both run the same sequence;
    ''' the Progress values are fixed milestones, not measured progress.
    ''' </summary>
    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click, Toolbar_btn_Test_POST.Click
        Try
            ' Captured before any UI update, so the reported elapsed time covers the status
            ' changes as well as the web call.
            Dim startTime As Date = Now
            Status.Text = "Beginning POST"
            Progress.Value = 0

            ' Always clear out the return xml.
            Return_xml.Text = ""
            ' ***************************************************************************************
            ' 1. Get XML
            ' ***************************************************************************************
            If POST_xml.Text.Trim.Length > 0 Then
                Status.Text = "Preparing POST XML"
                ' ***********************************************************************************
                ' 2. CHANGE THE XML VARIABLES TO VALUES FROM THE PORTLET RECORD
                '    XML will have some variables: 
                '    {Username}
                '    {Password}
                '    {company}
                '    These need to be replaced with actual values from the portlet configruation, etc.
                ' ***********************************************************************************
                Progress.Value = 5

                ' ***********************************************************************************
                ' 3. Calculate the Basic Authentication Header
                '    Calculate the Authentication Header string from this portion's configurations
                ' ***********************************************************************************
                Progress.Value = 10
                Status.Text = "Sending POST XML"
                ' The wait cursor is set before the blocking call and reset both after it and in
                ' the Catch, so a failed post still restores the cursor.
                Cursor = Cursors.WaitCursor
                ' ***********************************************************************************
                ' 4. POST the XML Via The Main Connector Form
                ' ***********************************************************************************
                If Execution_Mode_0.Checked = True Then
                    ' Mode 0 calls the post with no timeout argument; only Username, not a
                    ' password, is passed alongside the URI and the trimmed XML.
                    Return_xml.Text = belneDor_Core.Web.Service.Post_XML_For_XML_Response(My.Settings.Service_URI, My.Settings.Username, POST_xml.Text.Trim)
                Else
                    ' ****************************************************************************
                    ' POST_XML with TimeOut
                    ' ****************************************************************************
                    Return_xml.Text = belneDor_Core.Web.Service.Post_XML_For_XML_Response_Timeout_Safe(My.Settings.Service_URI, My.Settings.Username, POST_xml.Text.Trim, CInt(TimeOutInSeconds.Value))
                End If
                Cursor = Cursors.Default
                Status.Text = "POST XML Send, Response Received"
                Progress.Value = 90
                Dim elapsed As Date = Now
                ' Both figures come from the same interval, so a 1250 ms round trip is shown as
                ' 1250 milliseconds and 1.25 seconds.
                Dim elapsedTimeMils As String = elapsed.Subtract(startTime).TotalMilliseconds.ToString
                Dim elapsedTimeSecs As String = elapsed.Subtract(startTime).TotalSeconds.ToString
                Status.Text = "Successful. Elapsed Milliseconds := " & elapsedTimeMils & " :: Elapsed Seconds := " & elapsedTimeSecs
                ' ***********************************************************************************
                ' 5. Return Results
                ' ***********************************************************************************
                Progress.Value = 100
            Else
                ' Blank or whitespace-only XML stops here, before any request is made.
                MsgBox("POST XML Not provided.", MsgBoxStyle.Information, "Cannot Execute")
                Status.Text = "POST XML Not provided."
            End If
        Catch ex As Exception
            ' Reached if the post throws while the wait cursor is showing.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Fatal Error")
            Status.Text = "Fatal Error :: " & ex.Message

        End Try

    End Sub

    Private Sub Tester_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        With My.Settings
        End With
    End Sub

    Private Sub Tester_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Settings

            ' Display only: the post reads My.Settings.Service_URI directly, so editing this text
            ' box does not change where the request goes.
            URI.Text = .Service_URI
            ' A True default selects mode 0, the call without a timeout.
            If .Post_XML_Mode_Default = True Then
                Execution_Mode_0.Checked = True
            Else
                Execution_Mode_1.Checked = True
            End If
            TimeOutInSeconds.Value = .Post_XML_Timeout_In_Seconds
        End With
        ' Help text is placed in POST_xml; it is not blank, so pressing Test at once would post
        ' this text as is.
        POST_xml.Text = "Enter XML to test here.  Press the Test Post button to upload." & vbCrLf _
                          & "To create a NEW portlet, put the xml for the new portlet here." & vbCrLf _
                          & "Use Placeholders like {Username}, {Password} before creating the new portlet." & vbCrLf _
                          & "The create new portlet button assigns the name in the upper text field and the data in this field to the new connection." & vbCrLf _
                          & vbCrLf _
                          & "You can see the existing Portlets in the combobox above."

        Read()
        create_cbo_Portlets()

    End Sub

    Private Sub create_cbo_Portlets()
        cbo_Portlets.Items.Clear()
        ' The selection handler is detached while the items are added and reattached at the end,
        ' so filling the list does not run it.
        RemoveHandler cbo_Portlets.SelectedValueChanged, AddressOf cbo_Portlets_SelectionChanged
        With cbo_Portlets
            For Each row In m_Configuration.Portlets_Table.Rows
                .Items.Add(row(0).ToString)
            Next
        End With
        AddHandler cbo_Portlets.SelectedValueChanged, AddressOf cbo_Portlets_SelectionChanged
    End Sub

    Private Sub Post_XML_Label_Click(sender As Object, e As EventArgs) Handles Post_XML_Label.Click
        ' Clipboard.SetText throws on an empty string, so empty text is not copied.
        If POST_xml.Text.Trim.Length > 0 Then Clipboard.SetText(POST_xml.Text.Trim)
    End Sub

    Private Sub Return_XML_Label_Click(sender As Object, e As EventArgs) Handles Return_XML_Label.Click
        If Return_xml.Text.Trim.Length > 0 Then Clipboard.SetText(Return_xml.Text.Trim)
    End Sub

    Private Sub cbo_Portlets_SelectionChanged() Handles cbo_Portlets.SelectedValueChanged
        For Each row In m_Configuration.Portlets_Table.Rows
            ' Every row is checked without stopping at a match, so if two portlets share a name,
            ' the later row's XML ends up in POST_xml.
            If row(0).ToString = cbo_Portlets.SelectedItem Then
                POST_xml.Text = row(1).ToString
            End If
        Next
        ' The old response is cleared so it is not shown beside a different request.
        Return_xml.Text = ""
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_New_Portlet_Click(sender As Object, e As EventArgs) Handles btn_New_Portlet.Click

        If MsgBox("This button will create a new portlet with:" & vbCrLf _
                  & "the name in the box to the left, and xml as is in the POST XML box." & vbCrLf _
                  & "Are you sure you want to do this?", MsgBoxStyle.YesNo, "CREATE NEW PORTLET") = MsgBoxResult.Yes Then
            ' Only an exactly empty name is refused; a name of spaces, or one already in the
            ' table, is accepted.
            If tb_New_Portlet_Name.Text = "" Then
                MsgBox("No Portlet Name, exiting.", MsgBoxStyle.OkOnly, "ERROR")
                Exit Sub
            End If
            If POST_xml.Text = "" Then
                MsgBox("No XML to add to portlet, exiting.", MsgBoxStyle.OkOnly, "ERROR")
                Exit Sub
            End If
            Try
                ' Save catches its own exceptions, so this Catch only sees errors from Rows.Add or
                ' from rebuilding the combo; the row is already added in memory before Save runs.
                m_Configuration.Portlets_Table.Rows.Add(tb_New_Portlet_Name.Text, POST_xml.Text)
                Save()
                create_cbo_Portlets()
                ' The new row exists in this form's m_Configuration and combo right away, but the
                ' notice says other forms need a restart to see it.
                MsgBox("You will have to re-start the configuration form for changes to take effect." & vbCrLf _
                       & "The new Portlet is immediately available on this form only.", MsgBoxStyle.OkOnly, "NOTICE")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
End Class
