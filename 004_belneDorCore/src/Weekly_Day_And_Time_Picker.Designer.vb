<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Weekly_Day_And_Time_Picker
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
        Me.Layout_Main = New System.Windows.Forms.TableLayoutPanel()
        Me.Day_Sunday = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Time_Sunday = New belneDor_Core.Controls.Time_Picker()
        Me.Day_Tuesday = New System.Windows.Forms.CheckBox()
        Me.Day_Monday = New System.Windows.Forms.CheckBox()
        Me.Time_Tuesday = New belneDor_Core.Controls.Time_Picker()
        Me.Time_Monday = New belneDor_Core.Controls.Time_Picker()
        Me.Day_Wednesday = New System.Windows.Forms.CheckBox()
        Me.Time_Wednesday = New belneDor_Core.Controls.Time_Picker()
        Me.Day_Thursday = New System.Windows.Forms.CheckBox()
        Me.Time_Thursday = New belneDor_Core.Controls.Time_Picker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Day_Friday = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Time_Friday = New belneDor_Core.Controls.Time_Picker()
        Me.Time_Saturday = New belneDor_Core.Controls.Time_Picker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Day_Saturday = New System.Windows.Forms.CheckBox()
        Me.Layout_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Layout_Main
        '
        Me.Layout_Main.AutoSize = True
        Me.Layout_Main.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Layout_Main.ColumnCount = 7
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Layout_Main.Controls.Add(Me.Day_Tuesday, 3, 0)
        Me.Layout_Main.Controls.Add(Me.Label3, 4, 0)
        Me.Layout_Main.Controls.Add(Me.Time_Tuesday, 5, 0)
        Me.Layout_Main.Controls.Add(Me.Day_Thursday, 3, 1)
        Me.Layout_Main.Controls.Add(Me.Label5, 4, 1)
        Me.Layout_Main.Controls.Add(Me.Time_Thursday, 5, 1)
        Me.Layout_Main.Controls.Add(Me.Day_Monday, 0, 0)
        Me.Layout_Main.Controls.Add(Me.Day_Wednesday, 0, 1)
        Me.Layout_Main.Controls.Add(Me.Label2, 1, 0)
        Me.Layout_Main.Controls.Add(Me.Label4, 1, 1)
        Me.Layout_Main.Controls.Add(Me.Time_Monday, 2, 0)
        Me.Layout_Main.Controls.Add(Me.Time_Wednesday, 2, 1)
        Me.Layout_Main.Controls.Add(Me.Day_Friday, 0, 2)
        Me.Layout_Main.Controls.Add(Me.Label6, 1, 2)
        Me.Layout_Main.Controls.Add(Me.Time_Friday, 2, 2)
        Me.Layout_Main.Controls.Add(Me.Day_Saturday, 0, 3)
        Me.Layout_Main.Controls.Add(Me.Label7, 1, 3)
        Me.Layout_Main.Controls.Add(Me.Time_Saturday, 2, 3)
        Me.Layout_Main.Controls.Add(Me.Day_Sunday, 3, 3)
        Me.Layout_Main.Controls.Add(Me.Label1, 4, 3)
        Me.Layout_Main.Controls.Add(Me.Time_Sunday, 5, 3)
        Me.Layout_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Layout_Main.Location = New System.Drawing.Point(0, 0)
        Me.Layout_Main.Name = "Layout_Main"
        Me.Layout_Main.RowCount = 4
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.Size = New System.Drawing.Size(425, 104)
        Me.Layout_Main.TabIndex = 0
        '
        'Day_Sunday
        '
        Me.Day_Sunday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Sunday.AutoSize = True
        Me.Day_Sunday.ForeColor = System.Drawing.Color.Blue
        Me.Day_Sunday.Location = New System.Drawing.Point(222, 82)
        Me.Day_Sunday.Name = "Day_Sunday"
        Me.Day_Sunday.Size = New System.Drawing.Size(62, 17)
        Me.Day_Sunday.TabIndex = 0
        Me.Day_Sunday.Text = "Sunday"
        Me.Day_Sunday.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(298, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "@"
        '
        'Time_Sunday
        '
        Me.Time_Sunday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Sunday.CustomFormat = "hh:mm tt"
        Me.Time_Sunday.Default_Checked = True
        Me.Time_Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Sunday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Sunday.Location = New System.Drawing.Point(322, 81)
        Me.Time_Sunday.Name = "Time_Sunday"
        Me.Time_Sunday.Show_Check = False
        Me.Time_Sunday.ShowUpDown = True
        Me.Time_Sunday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Sunday.Suffix_Returned_Data = ","
        Me.Time_Sunday.TabIndex = 2
        Me.Time_Sunday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Day_Tuesday
        '
        Me.Day_Tuesday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Tuesday.AutoSize = True
        Me.Day_Tuesday.Location = New System.Drawing.Point(222, 4)
        Me.Day_Tuesday.Name = "Day_Tuesday"
        Me.Day_Tuesday.Size = New System.Drawing.Size(67, 17)
        Me.Day_Tuesday.TabIndex = 0
        Me.Day_Tuesday.Text = "Tuesday"
        Me.Day_Tuesday.UseVisualStyleBackColor = True
        '
        'Day_Monday
        '
        Me.Day_Monday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Monday.AutoSize = True
        Me.Day_Monday.Location = New System.Drawing.Point(3, 4)
        Me.Day_Monday.Name = "Day_Monday"
        Me.Day_Monday.Size = New System.Drawing.Size(64, 17)
        Me.Day_Monday.TabIndex = 0
        Me.Day_Monday.Text = "Monday"
        Me.Day_Monday.UseVisualStyleBackColor = True
        '
        'Time_Tuesday
        '
        Me.Time_Tuesday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Tuesday.CustomFormat = "hh:mm tt"
        Me.Time_Tuesday.Default_Checked = True
        Me.Time_Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Tuesday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Tuesday.Location = New System.Drawing.Point(322, 3)
        Me.Time_Tuesday.Name = "Time_Tuesday"
        Me.Time_Tuesday.Show_Check = False
        Me.Time_Tuesday.ShowUpDown = True
        Me.Time_Tuesday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Tuesday.Suffix_Returned_Data = ","
        Me.Time_Tuesday.TabIndex = 2
        Me.Time_Tuesday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_Monday
        '
        Me.Time_Monday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Monday.CustomFormat = "hh:mm tt"
        Me.Time_Monday.Default_Checked = True
        Me.Time_Monday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Monday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Monday.Location = New System.Drawing.Point(116, 3)
        Me.Time_Monday.Name = "Time_Monday"
        Me.Time_Monday.Show_Check = False
        Me.Time_Monday.ShowUpDown = True
        Me.Time_Monday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Monday.Suffix_Returned_Data = ","
        Me.Time_Monday.TabIndex = 2
        Me.Time_Monday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Day_Wednesday
        '
        Me.Day_Wednesday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Wednesday.AutoSize = True
        Me.Day_Wednesday.Location = New System.Drawing.Point(3, 30)
        Me.Day_Wednesday.Name = "Day_Wednesday"
        Me.Day_Wednesday.Size = New System.Drawing.Size(83, 17)
        Me.Day_Wednesday.TabIndex = 0
        Me.Day_Wednesday.Text = "Wednesday"
        Me.Day_Wednesday.UseVisualStyleBackColor = True
        '
        'Time_Wednesday
        '
        Me.Time_Wednesday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Wednesday.CustomFormat = "hh:mm tt"
        Me.Time_Wednesday.Default_Checked = True
        Me.Time_Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Wednesday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Wednesday.Location = New System.Drawing.Point(116, 29)
        Me.Time_Wednesday.Name = "Time_Wednesday"
        Me.Time_Wednesday.Show_Check = False
        Me.Time_Wednesday.ShowUpDown = True
        Me.Time_Wednesday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Wednesday.Suffix_Returned_Data = ","
        Me.Time_Wednesday.TabIndex = 2
        Me.Time_Wednesday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Day_Thursday
        '
        Me.Day_Thursday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Thursday.AutoSize = True
        Me.Day_Thursday.Location = New System.Drawing.Point(222, 30)
        Me.Day_Thursday.Name = "Day_Thursday"
        Me.Day_Thursday.Size = New System.Drawing.Size(70, 17)
        Me.Day_Thursday.TabIndex = 0
        Me.Day_Thursday.Text = "Thursday"
        Me.Day_Thursday.UseVisualStyleBackColor = True
        '
        'Time_Thursday
        '
        Me.Time_Thursday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Thursday.CustomFormat = "hh:mm tt"
        Me.Time_Thursday.Default_Checked = True
        Me.Time_Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Thursday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Thursday.Location = New System.Drawing.Point(322, 29)
        Me.Time_Thursday.Name = "Time_Thursday"
        Me.Time_Thursday.Show_Check = False
        Me.Time_Thursday.ShowUpDown = True
        Me.Time_Thursday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Thursday.Suffix_Returned_Data = ","
        Me.Time_Thursday.TabIndex = 2
        Me.Time_Thursday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(298, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "@"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(92, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "@"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(92, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "@"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "@"
        '
        'Day_Friday
        '
        Me.Day_Friday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Friday.AutoSize = True
        Me.Day_Friday.Location = New System.Drawing.Point(3, 56)
        Me.Day_Friday.Name = "Day_Friday"
        Me.Day_Friday.Size = New System.Drawing.Size(54, 17)
        Me.Day_Friday.TabIndex = 0
        Me.Day_Friday.Text = "Friday"
        Me.Day_Friday.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(92, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "@"
        '
        'Time_Friday
        '
        Me.Time_Friday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Friday.CustomFormat = "hh:mm tt"
        Me.Time_Friday.Default_Checked = True
        Me.Time_Friday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Friday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Friday.Location = New System.Drawing.Point(116, 55)
        Me.Time_Friday.Name = "Time_Friday"
        Me.Time_Friday.Show_Check = False
        Me.Time_Friday.ShowUpDown = True
        Me.Time_Friday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Friday.Suffix_Returned_Data = ","
        Me.Time_Friday.TabIndex = 2
        Me.Time_Friday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Time_Saturday
        '
        Me.Time_Saturday.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.Time_Saturday.CustomFormat = "hh:mm tt"
        Me.Time_Saturday.Default_Checked = True
        Me.Time_Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Time_Saturday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time_Saturday.Location = New System.Drawing.Point(116, 81)
        Me.Time_Saturday.Name = "Time_Saturday"
        Me.Time_Saturday.Show_Check = False
        Me.Time_Saturday.ShowUpDown = True
        Me.Time_Saturday.Size = New System.Drawing.Size(100, 20)
        Me.Time_Saturday.Suffix_Returned_Data = ","
        Me.Time_Saturday.TabIndex = 2
        Me.Time_Saturday.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(92, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "@"
        '
        'Day_Saturday
        '
        Me.Day_Saturday.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Day_Saturday.AutoSize = True
        Me.Day_Saturday.ForeColor = System.Drawing.Color.Blue
        Me.Day_Saturday.Location = New System.Drawing.Point(3, 82)
        Me.Day_Saturday.Name = "Day_Saturday"
        Me.Day_Saturday.Size = New System.Drawing.Size(68, 17)
        Me.Day_Saturday.TabIndex = 0
        Me.Day_Saturday.Text = "Saturday"
        Me.Day_Saturday.UseVisualStyleBackColor = True
        '
        'Weekday_And_Time_Picker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.Layout_Main)
        Me.Name = "Weekday_And_Time_Picker"
        Me.Size = New System.Drawing.Size(425, 104)
        Me.Layout_Main.ResumeLayout(False)
        Me.Layout_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Layout_Main As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Day_Sunday As System.Windows.Forms.CheckBox
    Friend WithEvents Day_Monday As System.Windows.Forms.CheckBox
    Friend WithEvents Day_Tuesday As System.Windows.Forms.CheckBox
    Friend WithEvents Day_Wednesday As System.Windows.Forms.CheckBox
    Friend WithEvents Day_Thursday As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Time_Sunday As Controls.Time_Picker
    Friend WithEvents Time_Monday As Controls.Time_Picker
    Friend WithEvents Time_Tuesday As Controls.Time_Picker
    Friend WithEvents Time_Wednesday As Controls.Time_Picker
    Friend WithEvents Time_Thursday As Controls.Time_Picker
    Friend WithEvents Day_Friday As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Time_Friday As Controls.Time_Picker
    Friend WithEvents Time_Saturday As Controls.Time_Picker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Day_Saturday As System.Windows.Forms.CheckBox
End Class
