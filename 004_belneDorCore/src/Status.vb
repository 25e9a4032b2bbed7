''' <summary>
''' Shows the log of one connector in a grid, newest entries first, and lets the user refresh it,
''' copy it, or clear it. Loading the form only sets captions from resources. The caller must then
''' call Load_Data, which stores the connector key and fills the grid. The refresh, copy and clear
''' buttons all act on that stored key and on the grid it filled. Clearing asks for confirmation
''' first and then reloads the grid.
''' </summary>
Public Class Status

    '///////////////////////////////////////////////////////////////////////////
    ' WINDOWS FORM EVENTS
    '///////////////////////////////////////////////////////////////////////////

    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only captions are set here; the grid stays empty until a caller supplies a connector
        ' through Load_Data.
        Configure()

    End Sub
    Private Sub btn_Copy_To_Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy_To_Clipboard.Click

        Copy_To_Clipboard()

    End Sub
    Private Sub btn_Clear_Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear_Log.Click

        Clear_Log()

    End Sub
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click

        Me.Close()

    End Sub
    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click

        Refresh_Log()

    End Sub

    '///////////////////////////////////////////////////////////////////////////
    ' CONFIGURATION
    '///////////////////////////////////////////////////////////////////////////

    Private Sub Configure()

        Me.Text = My.Resources.Form_Name_Status
        Me.Icon = My.Resources.Status

        btn_Close.Text = My.Resources.UI_Button_Close
        btn_Refresh.Text = My.Resources.UI_Status_Refresh
        btn_Clear_Log.Text = My.Resources.UI_Button_Clear_Log
        btn_Copy_To_Clipboard.Text = My.Resources.UI_Button_Copy_To_Clipboard
        Statusbar_Information.Text = My.Resources.UI_Statusbar_Information_Ready

    End Sub

    '///////////////////////////////////////////////////////////////////////////
    ' DATA LOADING AND MANUPULATION
    '///////////////////////////////////////////////////////////////////////////

    Private m_Connector_Key As String = ""                                  ' active Connector
    Private m_ds_Configuration As DataSet = Nothing                         ' large variable for all settings/parameters
    Private m_dt_Connectors As DataTable = Nothing                          ' the datatable containing the list of Connectors
    Private m_dr_Current As DataRow = Nothing                               ' current selected Connector

    ''' <summary>
    ''' Public entry point: it records the key, picks the "Connector" table out of the shared
    ''' configuration set, labels the form and loads the log for that key.
    ''' </summary>
    Public Sub Load_Data(ByVal Connector_Key As String, ByRef ds_Configuration As DataSet)

        m_Connector_Key = Connector_Key
        m_ds_Configuration = ds_Configuration
        m_dt_Connectors = ds_Configuration.Tables("Connector")

        lbl_Connector_Key.Text = My.Resources.UI_For_Connector & m_Connector_Key

        Refresh_Log()

    End Sub
    Private Sub Refresh_Log()

        ' The log table for the stored key is wrapped in a DataView, so the sort below changes
        ' only this view and not the underlying table.
        Dim v_Log As New DataView(belneDor_Core.Utility.Connector.Log_View(m_Connector_Key))
        v_Log.Sort = "Date_And_Time DESC"                                                       ' Так удобней просматривать - в начале то, что только что записано

        With Data_List_Log
            ' With auto-generation off, the grid shows only the columns defined in the designer,
            ' bound to matching log fields.
            .AutoGenerateColumns = False
            .DataSource = v_Log
        End With

        ' Clearing the local variable does not free the view, because the grid's DataSource still
        ' refers to it.
        v_Log = Nothing

    End Sub
    Private Sub Copy_To_Clipboard()

        ' The shared helper receives both the grid and the status bar.
        Utility.UI.Copy_To_Clipboard(Data_List_Log, Statusbar_Information)

    End Sub
    Private Sub Clear_Log()

        ' Only a Yes answer clears the log; any other answer leaves it untouched.
        If MsgBox( _
            My.Resources.Message_Confirm_Clear_Log, _
            MsgBoxStyle.YesNo Or MsgBoxStyle.Information, _
            My.Resources.Title_Confirm_Clear_Log _
            ) = MsgBoxResult.Yes Then

            Utility.Connector.Log_Clear(m_Connector_Key)
            ' The reload keeps the grid from showing entries that have just been removed.
            Refresh_Log()

        End If

    End Sub

End Class
