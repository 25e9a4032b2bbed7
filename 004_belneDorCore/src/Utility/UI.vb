' Windows Forms helpers: one copies a whole DataGridView to the clipboard and reports this in a
' status label, using the other to fill a placeholder in a message template.
Imports System.Windows.Forms
Imports System.Net.Mail
Imports Microsoft.Win32

Namespace Utility
Public Class UI
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Changes the selection only for the copy, then clears it, so the grid ends with no selected
    ''' cells. Any exception returns False.
    ''' </summary>
    Public Shared Function Copy_To_Clipboard(ByVal Data_List As DataGridView, ByVal Status_Info As ToolStripStatusLabel) As Boolean
        Try
            With Data_List
                'set flag to retain original selection mode setting
                Dim Original_MultiSelect_Status As Boolean = .MultiSelect
                'select everything and copy to clipboard
                .MultiSelect = True
                .SelectAll()
                My.Computer.Clipboard.SetDataObject(.GetClipboardContent())
                'inform user what was done
                Status_Info.Text = Merge_Error_String(My.Resources.Resources.UI_Message_Copied_To_Clipboard, Now.ToString(My.Resources.Resources.DateTime_Format_yyyy_MM_ddTHH_mm_ss_fff), "{DateTime}")
                'reset grid selection state
                .ClearSelection()
                .MultiSelect = Original_MultiSelect_Status
            End With
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Shared Function Merge_Error_String(ByVal Error_Prefix As String, ByVal Error_Message As String, Optional ByVal Merge_Key As String = "{Message}") As String
        ' Replaces every occurrence of the key, for example "Failed: {Message}" with "timeout"
        ' gives "Failed: timeout".
        Return Error_Prefix.Replace(Merge_Key, Error_Message)
    End Function

End Class
End Namespace
