<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Monthly_Day_And_Time_Picker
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
        Me.Main_Flow = New System.Windows.Forms.FlowLayoutPanel
        Me.Day_01 = New System.Windows.Forms.CheckBox
        Me.Day_02 = New System.Windows.Forms.CheckBox
        Me.Day_03 = New System.Windows.Forms.CheckBox
        Me.Day_04 = New System.Windows.Forms.CheckBox
        Me.Day_05 = New System.Windows.Forms.CheckBox
        Me.Day_06 = New System.Windows.Forms.CheckBox
        Me.Day_07 = New System.Windows.Forms.CheckBox
        Me.Day_08 = New System.Windows.Forms.CheckBox
        Me.Day_09 = New System.Windows.Forms.CheckBox
        Me.Day_10 = New System.Windows.Forms.CheckBox
        Me.Day_11 = New System.Windows.Forms.CheckBox
        Me.Day_12 = New System.Windows.Forms.CheckBox
        Me.Day_13 = New System.Windows.Forms.CheckBox
        Me.Day_14 = New System.Windows.Forms.CheckBox
        Me.Day_15 = New System.Windows.Forms.CheckBox
        Me.Day_16 = New System.Windows.Forms.CheckBox
        Me.Day_17 = New System.Windows.Forms.CheckBox
        Me.Day_18 = New System.Windows.Forms.CheckBox
        Me.Day_19 = New System.Windows.Forms.CheckBox
        Me.Day_20 = New System.Windows.Forms.CheckBox
        Me.Day_21 = New System.Windows.Forms.CheckBox
        Me.Day_22 = New System.Windows.Forms.CheckBox
        Me.Day_23 = New System.Windows.Forms.CheckBox
        Me.Day_24 = New System.Windows.Forms.CheckBox
        Me.Day_25 = New System.Windows.Forms.CheckBox
        Me.Day_26 = New System.Windows.Forms.CheckBox
        Me.Day_27 = New System.Windows.Forms.CheckBox
        Me.Day_28 = New System.Windows.Forms.CheckBox
        Me.Day_29 = New System.Windows.Forms.CheckBox
        Me.Day_30 = New System.Windows.Forms.CheckBox
        Me.Day_31 = New System.Windows.Forms.CheckBox
        Me.At_Label = New System.Windows.Forms.Label
        Me.At_Time = New belneDor_Core.Controls.Time_Picker
        Me.lbl_Note = New System.Windows.Forms.Label
        Me.Main_Flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'Main_Flow
        '
        Me.Main_Flow.AutoSize = True
        Me.Main_Flow.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Main_Flow.Controls.Add(Me.Day_01)
        Me.Main_Flow.Controls.Add(Me.Day_02)
        Me.Main_Flow.Controls.Add(Me.Day_03)
        Me.Main_Flow.Controls.Add(Me.Day_04)
        Me.Main_Flow.Controls.Add(Me.Day_05)
        Me.Main_Flow.Controls.Add(Me.Day_06)
        Me.Main_Flow.Controls.Add(Me.Day_07)
        Me.Main_Flow.Controls.Add(Me.Day_08)
        Me.Main_Flow.Controls.Add(Me.Day_09)
        Me.Main_Flow.Controls.Add(Me.Day_10)
        Me.Main_Flow.Controls.Add(Me.Day_11)
        Me.Main_Flow.Controls.Add(Me.Day_12)
        Me.Main_Flow.Controls.Add(Me.Day_13)
        Me.Main_Flow.Controls.Add(Me.Day_14)
        Me.Main_Flow.Controls.Add(Me.Day_15)
        Me.Main_Flow.Controls.Add(Me.Day_16)
        Me.Main_Flow.Controls.Add(Me.Day_17)
        Me.Main_Flow.Controls.Add(Me.Day_18)
        Me.Main_Flow.Controls.Add(Me.Day_19)
        Me.Main_Flow.Controls.Add(Me.Day_20)
        Me.Main_Flow.Controls.Add(Me.Day_21)
        Me.Main_Flow.Controls.Add(Me.Day_22)
        Me.Main_Flow.Controls.Add(Me.Day_23)
        Me.Main_Flow.Controls.Add(Me.Day_24)
        Me.Main_Flow.Controls.Add(Me.Day_25)
        Me.Main_Flow.Controls.Add(Me.Day_26)
        Me.Main_Flow.Controls.Add(Me.Day_27)
        Me.Main_Flow.Controls.Add(Me.Day_28)
        Me.Main_Flow.Controls.Add(Me.Day_29)
        Me.Main_Flow.Controls.Add(Me.Day_30)
        Me.Main_Flow.Controls.Add(Me.Day_31)
        Me.Main_Flow.Controls.Add(Me.At_Label)
        Me.Main_Flow.Controls.Add(Me.At_Time)
        Me.Main_Flow.Controls.Add(Me.lbl_Note)
        Me.Main_Flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_Flow.Location = New System.Drawing.Point(0, 0)
        Me.Main_Flow.Name = "Main_Flow"
        Me.Main_Flow.Size = New System.Drawing.Size(485, 102)
        Me.Main_Flow.TabIndex = 8
        '
        'Day_01
        '
        Me.Day_01.AutoSize = True
        Me.Day_01.Location = New System.Drawing.Point(3, 3)
        Me.Day_01.Name = "Day_01"
        Me.Day_01.Size = New System.Drawing.Size(38, 17)
        Me.Day_01.TabIndex = 0
        Me.Day_01.Text = "01"
        Me.Day_01.UseVisualStyleBackColor = True
        '
        'Day_02
        '
        Me.Day_02.AutoSize = True
        Me.Day_02.Location = New System.Drawing.Point(47, 3)
        Me.Day_02.Name = "Day_02"
        Me.Day_02.Size = New System.Drawing.Size(38, 17)
        Me.Day_02.TabIndex = 0
        Me.Day_02.Text = "02"
        Me.Day_02.UseVisualStyleBackColor = True
        '
        'Day_03
        '
        Me.Day_03.AutoSize = True
        Me.Day_03.Location = New System.Drawing.Point(91, 3)
        Me.Day_03.Name = "Day_03"
        Me.Day_03.Size = New System.Drawing.Size(38, 17)
        Me.Day_03.TabIndex = 0
        Me.Day_03.Text = "03"
        Me.Day_03.UseVisualStyleBackColor = True
        '
        'Day_04
        '
        Me.Day_04.AutoSize = True
        Me.Day_04.Location = New System.Drawing.Point(135, 3)
        Me.Day_04.Name = "Day_04"
        Me.Day_04.Size = New System.Drawing.Size(38, 17)
        Me.Day_04.TabIndex = 0
        Me.Day_04.Text = "04"
        Me.Day_04.UseVisualStyleBackColor = True
        '
        'Day_05
        '
        Me.Day_05.AutoSize = True
        Me.Day_05.Location = New System.Drawing.Point(179, 3)
        Me.Day_05.Name = "Day_05"
        Me.Day_05.Size = New System.Drawing.Size(38, 17)
        Me.Day_05.TabIndex = 0
        Me.Day_05.Text = "05"
        Me.Day_05.UseVisualStyleBackColor = True
        '
        'Day_06
        '
        Me.Day_06.AutoSize = True
        Me.Day_06.Location = New System.Drawing.Point(223, 3)
        Me.Day_06.Name = "Day_06"
        Me.Day_06.Size = New System.Drawing.Size(38, 17)
        Me.Day_06.TabIndex = 0
        Me.Day_06.Text = "06"
        Me.Day_06.UseVisualStyleBackColor = True
        '
        'Day_07
        '
        Me.Day_07.AutoSize = True
        Me.Day_07.Location = New System.Drawing.Point(267, 3)
        Me.Day_07.Name = "Day_07"
        Me.Day_07.Size = New System.Drawing.Size(38, 17)
        Me.Day_07.TabIndex = 0
        Me.Day_07.Text = "07"
        Me.Day_07.UseVisualStyleBackColor = True
        '
        'Day_08
        '
        Me.Day_08.AutoSize = True
        Me.Day_08.Location = New System.Drawing.Point(311, 3)
        Me.Day_08.Name = "Day_08"
        Me.Day_08.Size = New System.Drawing.Size(38, 17)
        Me.Day_08.TabIndex = 0
        Me.Day_08.Text = "08"
        Me.Day_08.UseVisualStyleBackColor = True
        '
        'Day_09
        '
        Me.Day_09.AutoSize = True
        Me.Day_09.Location = New System.Drawing.Point(355, 3)
        Me.Day_09.Name = "Day_09"
        Me.Day_09.Size = New System.Drawing.Size(38, 17)
        Me.Day_09.TabIndex = 0
        Me.Day_09.Text = "09"
        Me.Day_09.UseVisualStyleBackColor = True
        '
        'Day_10
        '
        Me.Day_10.AutoSize = True
        Me.Day_10.Location = New System.Drawing.Point(399, 3)
        Me.Day_10.Name = "Day_10"
        Me.Day_10.Size = New System.Drawing.Size(38, 17)
        Me.Day_10.TabIndex = 0
        Me.Day_10.Text = "10"
        Me.Day_10.UseVisualStyleBackColor = True
        '
        'Day_11
        '
        Me.Day_11.AutoSize = True
        Me.Day_11.Location = New System.Drawing.Point(443, 3)
        Me.Day_11.Name = "Day_11"
        Me.Day_11.Size = New System.Drawing.Size(38, 17)
        Me.Day_11.TabIndex = 0
        Me.Day_11.Text = "11"
        Me.Day_11.UseVisualStyleBackColor = True
        '
        'Day_12
        '
        Me.Day_12.AutoSize = True
        Me.Day_12.Location = New System.Drawing.Point(3, 26)
        Me.Day_12.Name = "Day_12"
        Me.Day_12.Size = New System.Drawing.Size(38, 17)
        Me.Day_12.TabIndex = 0
        Me.Day_12.Text = "12"
        Me.Day_12.UseVisualStyleBackColor = True
        '
        'Day_13
        '
        Me.Day_13.AutoSize = True
        Me.Day_13.Location = New System.Drawing.Point(47, 26)
        Me.Day_13.Name = "Day_13"
        Me.Day_13.Size = New System.Drawing.Size(38, 17)
        Me.Day_13.TabIndex = 0
        Me.Day_13.Text = "13"
        Me.Day_13.UseVisualStyleBackColor = True
        '
        'Day_14
        '
        Me.Day_14.AutoSize = True
        Me.Day_14.Location = New System.Drawing.Point(91, 26)
        Me.Day_14.Name = "Day_14"
        Me.Day_14.Size = New System.Drawing.Size(38, 17)
        Me.Day_14.TabIndex = 0
        Me.Day_14.Text = "14"
        Me.Day_14.UseVisualStyleBackColor = True
        '
        'Day_15
        '
        Me.Day_15.AutoSize = True
        Me.Day_15.Location = New System.Drawing.Point(135, 26)
        Me.Day_15.Name = "Day_15"
        Me.Day_15.Size = New System.Drawing.Size(38, 17)
        Me.Day_15.TabIndex = 0
        Me.Day_15.Text = "15"
        Me.Day_15.UseVisualStyleBackColor = True
        '
        'Day_16
        '
        Me.Day_16.AutoSize = True
        Me.Day_16.Location = New System.Drawing.Point(179, 26)
        Me.Day_16.Name = "Day_16"
        Me.Day_16.Size = New System.Drawing.Size(38, 17)
        Me.Day_16.TabIndex = 0
        Me.Day_16.Text = "16"
        Me.Day_16.UseVisualStyleBackColor = True
        '
        'Day_17
        '
        Me.Day_17.AutoSize = True
        Me.Day_17.Location = New System.Drawing.Point(223, 26)
        Me.Day_17.Name = "Day_17"
        Me.Day_17.Size = New System.Drawing.Size(38, 17)
        Me.Day_17.TabIndex = 0
        Me.Day_17.Text = "17"
        Me.Day_17.UseVisualStyleBackColor = True
        '
        'Day_18
        '
        Me.Day_18.AutoSize = True
        Me.Day_18.Location = New System.Drawing.Point(267, 26)
        Me.Day_18.Name = "Day_18"
        Me.Day_18.Size = New System.Drawing.Size(38, 17)
        Me.Day_18.TabIndex = 0
        Me.Day_18.Text = "18"
        Me.Day_18.UseVisualStyleBackColor = True
        '
        'Day_19
        '
        Me.Day_19.AutoSize = True
        Me.Day_19.Location = New System.Drawing.Point(311, 26)
        Me.Day_19.Name = "Day_19"
        Me.Day_19.Size = New System.Drawing.Size(38, 17)
        Me.Day_19.TabIndex = 0
        Me.Day_19.Text = "19"
        Me.Day_19.UseVisualStyleBackColor = True
        '
        'Day_20
        '
        Me.Day_20.AutoSize = True
        Me.Day_20.Location = New System.Drawing.Point(355, 26)
        Me.Day_20.Name = "Day_20"
        Me.Day_20.Size = New System.Drawing.Size(38, 17)
        Me.Day_20.TabIndex = 0
        Me.Day_20.Text = "20"
        Me.Day_20.UseVisualStyleBackColor = True
        '
        'Day_21
        '
        Me.Day_21.AutoSize = True
        Me.Day_21.Location = New System.Drawing.Point(399, 26)
        Me.Day_21.Name = "Day_21"
        Me.Day_21.Size = New System.Drawing.Size(38, 17)
        Me.Day_21.TabIndex = 0
        Me.Day_21.Text = "21"
        Me.Day_21.UseVisualStyleBackColor = True
        '
        'Day_22
        '
        Me.Day_22.AutoSize = True
        Me.Day_22.Location = New System.Drawing.Point(443, 26)
        Me.Day_22.Name = "Day_22"
        Me.Day_22.Size = New System.Drawing.Size(38, 17)
        Me.Day_22.TabIndex = 0
        Me.Day_22.Text = "22"
        Me.Day_22.UseVisualStyleBackColor = True
        '
        'Day_23
        '
        Me.Day_23.AutoSize = True
        Me.Day_23.Location = New System.Drawing.Point(3, 49)
        Me.Day_23.Name = "Day_23"
        Me.Day_23.Size = New System.Drawing.Size(38, 17)
        Me.Day_23.TabIndex = 0
        Me.Day_23.Text = "23"
        Me.Day_23.UseVisualStyleBackColor = True
        '
        'Day_24
        '
        Me.Day_24.AutoSize = True
        Me.Day_24.Location = New System.Drawing.Point(47, 49)
        Me.Day_24.Name = "Day_24"
        Me.Day_24.Size = New System.Drawing.Size(38, 17)
        Me.Day_24.TabIndex = 0
        Me.Day_24.Text = "24"
        Me.Day_24.UseVisualStyleBackColor = True
        '
        'Day_25
        '
        Me.Day_25.AutoSize = True
        Me.Day_25.Location = New System.Drawing.Point(91, 49)
        Me.Day_25.Name = "Day_25"
        Me.Day_25.Size = New System.Drawing.Size(38, 17)
        Me.Day_25.TabIndex = 0
        Me.Day_25.Text = "25"
        Me.Day_25.UseVisualStyleBackColor = True
        '
        'Day_26
        '
        Me.Day_26.AutoSize = True
        Me.Day_26.Location = New System.Drawing.Point(135, 49)
        Me.Day_26.Name = "Day_26"
        Me.Day_26.Size = New System.Drawing.Size(38, 17)
        Me.Day_26.TabIndex = 0
        Me.Day_26.Text = "26"
        Me.Day_26.UseVisualStyleBackColor = True
        '
        'Day_27
        '
        Me.Day_27.AutoSize = True
        Me.Day_27.Location = New System.Drawing.Point(179, 49)
        Me.Day_27.Name = "Day_27"
        Me.Day_27.Size = New System.Drawing.Size(38, 17)
        Me.Day_27.TabIndex = 0
        Me.Day_27.Text = "27"
        Me.Day_27.UseVisualStyleBackColor = True
        '
        'Day_28
        '
        Me.Day_28.AutoSize = True
        Me.Day_28.Location = New System.Drawing.Point(223, 49)
        Me.Day_28.Name = "Day_28"
        Me.Day_28.Size = New System.Drawing.Size(38, 17)
        Me.Day_28.TabIndex = 0
        Me.Day_28.Text = "28"
        Me.Day_28.UseVisualStyleBackColor = True
        '
        'Day_29
        '
        Me.Day_29.AutoSize = True
        Me.Day_29.Location = New System.Drawing.Point(267, 49)
        Me.Day_29.Name = "Day_29"
        Me.Day_29.Size = New System.Drawing.Size(38, 17)
        Me.Day_29.TabIndex = 0
        Me.Day_29.Text = "29"
        Me.Day_29.UseVisualStyleBackColor = True
        '
        'Day_30
        '
        Me.Day_30.AutoSize = True
        Me.Day_30.Location = New System.Drawing.Point(311, 49)
        Me.Day_30.Name = "Day_30"
        Me.Day_30.Size = New System.Drawing.Size(38, 17)
        Me.Day_30.TabIndex = 0
        Me.Day_30.Text = "30"
        Me.Day_30.UseVisualStyleBackColor = True
        '
        'Day_31
        '
        Me.Day_31.AutoSize = True
        Me.Main_Flow.SetFlowBreak(Me.Day_31, True)
        Me.Day_31.Location = New System.Drawing.Point(355, 49)
        Me.Day_31.Name = "Day_31"
        Me.Day_31.Size = New System.Drawing.Size(38, 17)
        Me.Day_31.TabIndex = 0
        Me.Day_31.Text = "31"
        Me.Day_31.UseVisualStyleBackColor = True
        '
        'At_Label
        '
        Me.At_Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.At_Label.AutoSize = True
        Me.At_Label.Location = New System.Drawing.Point(3, 75)
        Me.At_Label.Name = "At_Label"
        Me.At_Label.Size = New System.Drawing.Size(18, 13)
        Me.At_Label.TabIndex = 2
        Me.At_Label.Text = "@"
        '
        'At_Time
        '
        Me.At_Time.Clock_Format = belneDor_Core.Controls.Time_Picker.Clock_Formats.Clock_12_Hour_AM_PM
        Me.At_Time.CustomFormat = "hh:mm tt"
        Me.At_Time.Default_Checked = True
        Me.At_Time.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.At_Time.Location = New System.Drawing.Point(27, 72)
        Me.At_Time.Name = "At_Time"
        Me.At_Time.Show_Check = False
        Me.At_Time.ShowUpDown = True
        Me.At_Time.Size = New System.Drawing.Size(100, 20)
        Me.At_Time.Suffix_Returned_Data = ","
        Me.At_Time.TabIndex = 1
        Me.At_Time.Value = New Date(2014, 2, 22, 0, 0, 0, 0)
        '
        'lbl_Note
        '
        Me.lbl_Note.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Note.AutoSize = True
        Me.lbl_Note.Location = New System.Drawing.Point(133, 75)
        Me.lbl_Note.Name = "lbl_Note"
        Me.lbl_Note.Size = New System.Drawing.Size(256, 13)
        Me.lbl_Note.TabIndex = 2
        Me.lbl_Note.Text = "Day Numbers Not in a Given Month Will Be Skipped."
        '
        'Day_Number_And_Time_Picker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Main_Flow)
        Me.Name = "Day_Number_And_Time_Picker"
        Me.Size = New System.Drawing.Size(485, 102)
        Me.Main_Flow.ResumeLayout(False)
        Me.Main_Flow.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Main_Flow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Day_01 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_02 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_03 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_04 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_05 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_06 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_07 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_08 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_09 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_10 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_11 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_12 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_13 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_14 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_15 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_16 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_17 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_18 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_19 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_20 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_21 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_22 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_23 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_24 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_25 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_26 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_27 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_28 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_29 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_30 As System.Windows.Forms.CheckBox
    Friend WithEvents Day_31 As System.Windows.Forms.CheckBox
    Friend WithEvents At_Label As System.Windows.Forms.Label
    Friend WithEvents At_Time As belneDor_Core.Controls.Time_Picker
    Friend WithEvents lbl_Note As System.Windows.Forms.Label
End Class
