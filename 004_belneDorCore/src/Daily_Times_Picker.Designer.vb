<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Daily_Times_Picker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Main_Flow = New System.Windows.Forms.FlowLayoutPanel()
        Me.Time_01 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Time_02 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Time_03 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Time_04 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Time_05 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Time_06 = New Global.belneDor_Core.Controls.Time_Picker()
        Me.Main_Flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'Main_Flow
        '
        Me.Main_Flow.AutoSize = True
        Me.Main_Flow.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Main_Flow.Controls.Add(Me.Time_01)
        Me.Main_Flow.Controls.Add(Me.Time_02)
        Me.Main_Flow.Controls.Add(Me.Time_03)
        Me.Main_Flow.Controls.Add(Me.Time_04)
        Me.Main_Flow.Controls.Add(Me.Time_05)
        Me.Main_Flow.Controls.Add(Me.Time_06)
        Me.Main_Flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_Flow.Location = New System.Drawing.Point(0, 0)
        Me.Main_Flow.Name = "Main_Flow"
        Me.Main_Flow.Size = New System.Drawing.Size(318, 52)
        Me.Main_Flow.TabIndex = 0
        '
        'Time_01
        '
        Me.Time_01.Checked = False
        Me.Time_01.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_01.CustomFormat = "hh:mm tt"
        Me.Time_01.Default_Checked = False
        Me.Time_01.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_01.Location = New System.Drawing.Point(3, 3)
        Me.Time_01.Name = "Time_01"
        Me.Time_01.Show_Check = True
        Me.Time_01.ShowCheckBox = True
        Me.Time_01.ShowUpDown = True
        Me.Time_01.Size = New System.Drawing.Size(100, 20)
        Me.Time_01.Suffix_Returned_Data = ","
        Me.Time_01.TabIndex = 0
        Me.Time_01.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_02
        '
        Me.Time_02.Checked = False
        Me.Time_02.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_02.CustomFormat = "hh:mm tt"
        Me.Time_02.Default_Checked = False
        Me.Time_02.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_02.Location = New System.Drawing.Point(109, 3)
        Me.Time_02.Name = "Time_02"
        Me.Time_02.Show_Check = True
        Me.Time_02.ShowCheckBox = True
        Me.Time_02.ShowUpDown = True
        Me.Time_02.Size = New System.Drawing.Size(100, 20)
        Me.Time_02.Suffix_Returned_Data = ","
        Me.Time_02.TabIndex = 1
        Me.Time_02.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_03
        '
        Me.Time_03.Checked = False
        Me.Time_03.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_03.CustomFormat = "hh:mm tt"
        Me.Time_03.Default_Checked = False
        Me.Main_Flow.SetFlowBreak(Me.Time_03, True)
        Me.Time_03.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_03.Location = New System.Drawing.Point(215, 3)
        Me.Time_03.Name = "Time_03"
        Me.Time_03.Show_Check = True
        Me.Time_03.ShowCheckBox = True
        Me.Time_03.ShowUpDown = True
        Me.Time_03.Size = New System.Drawing.Size(100, 20)
        Me.Time_03.Suffix_Returned_Data = ","
        Me.Time_03.TabIndex = 2
        Me.Time_03.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_04
        '
        Me.Time_04.Checked = False
        Me.Time_04.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_04.CustomFormat = "hh:mm tt"
        Me.Time_04.Default_Checked = False
        Me.Time_04.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_04.Location = New System.Drawing.Point(3, 29)
        Me.Time_04.Name = "Time_04"
        Me.Time_04.Show_Check = True
        Me.Time_04.ShowCheckBox = True
        Me.Time_04.ShowUpDown = True
        Me.Time_04.Size = New System.Drawing.Size(100, 20)
        Me.Time_04.Suffix_Returned_Data = ","
        Me.Time_04.TabIndex = 3
        Me.Time_04.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_05
        '
        Me.Time_05.Checked = False
        Me.Time_05.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_05.CustomFormat = "hh:mm tt"
        Me.Time_05.Default_Checked = False
        Me.Time_05.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_05.Location = New System.Drawing.Point(109, 29)
        Me.Time_05.Name = "Time_05"
        Me.Time_05.Show_Check = True
        Me.Time_05.ShowCheckBox = True
        Me.Time_05.ShowUpDown = True
        Me.Time_05.Size = New System.Drawing.Size(100, 20)
        Me.Time_05.Suffix_Returned_Data = ","
        Me.Time_05.TabIndex = 4
        Me.Time_05.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_06
        '
        Me.Time_06.Checked = False
        Me.Time_06.Clock_Format = Global.belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_06.CustomFormat = "hh:mm tt"
        Me.Time_06.Default_Checked = False
        Me.Time_06.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_06.Location = New System.Drawing.Point(215, 29)
        Me.Time_06.Name = "Time_06"
        Me.Time_06.Show_Check = True
        Me.Time_06.ShowCheckBox = True
        Me.Time_06.ShowUpDown = True
        Me.Time_06.Size = New System.Drawing.Size(100, 20)
        Me.Time_06.Suffix_Returned_Data = ","
        Me.Time_06.TabIndex = 5
        Me.Time_06.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Daily_Multiple_Time_Picker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.Main_Flow)
        Me.Name = "Daily_Multiple_Time_Picker"
        Me.Size = New System.Drawing.Size(318, 52)
        Me.Main_Flow.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Main_Flow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Time_01 As Global.belneDor_Core.Controls.Time_Picker
    Friend WithEvents Time_02 As Global.belneDor_Core.Controls.Time_Picker
    Friend WithEvents Time_03 As Global.belneDor_Core.Controls.Time_Picker
    Friend WithEvents Time_04 As Global.belneDor_Core.Controls.Time_Picker
    Friend WithEvents Time_05 As Global.belneDor_Core.Controls.Time_Picker
    Friend WithEvents Time_06 As Global.belneDor_Core.Controls.Time_Picker

End Class
