<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "EXE - Open any file with arguments and a window style"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(12, 34)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "WAV - Play a WAV or MP3 sound file"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(12, 56)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "DLY - Wait a number of milliseconds"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(12, 78)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "MMC - Move the mouse to x,y and click"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(12, 100)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "AC1 - Bring a running program forward by its process name"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(12, 122)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "AC2 - Focus a window by its caption"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(12, 144)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabIndex = 6
        Me.RadioButton7.Text = "TXT - Type text or a key shortcut"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(12, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 22)
        Me.Label1.TabIndex = 8
        Me.Label1.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label1, "Job 1: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(12, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(270, 22)
        Me.Label2.TabIndex = 9
        Me.Label2.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label2, "Job 2: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(12, 242)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(270, 22)
        Me.Label3.TabIndex = 10
        Me.Label3.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label3, "Job 3: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(12, 268)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(270, 22)
        Me.Label4.TabIndex = 11
        Me.Label4.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label4, "Job 4: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(12, 294)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(270, 22)
        Me.Label5.TabIndex = 12
        Me.Label5.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label5, "Job 5: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(12, 320)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(270, 22)
        Me.Label6.TabIndex = 13
        Me.Label6.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label6, "Job 6: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(12, 346)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(270, 22)
        Me.Label7.TabIndex = 14
        Me.Label7.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label7, "Job 7: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(12, 372)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(270, 22)
        Me.Label8.TabIndex = 15
        Me.Label8.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label8, "Job 8: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(12, 398)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(270, 22)
        Me.Label9.TabIndex = 16
        Me.Label9.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label9, "Job 9: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(12, 424)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(270, 22)
        Me.Label10.TabIndex = 17
        Me.Label10.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label10, "Job 10: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(292, 190)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(270, 22)
        Me.Label13.TabIndex = 18
        Me.Label13.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label13, "Job 11: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Location = New System.Drawing.Point(292, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(270, 22)
        Me.Label14.TabIndex = 19
        Me.Label14.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label14, "Job 12: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(292, 242)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(270, 22)
        Me.Label15.TabIndex = 20
        Me.Label15.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label15, "Job 13: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(292, 268)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(270, 22)
        Me.Label16.TabIndex = 21
        Me.Label16.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label16, "Job 14: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(292, 294)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(270, 22)
        Me.Label17.TabIndex = 22
        Me.Label17.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label17, "Job 15: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(292, 320)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(270, 22)
        Me.Label18.TabIndex = 23
        Me.Label18.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label18, "Job 16: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label19
        '
        Me.Label19.AutoEllipsis = True
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(292, 346)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(270, 22)
        Me.Label19.TabIndex = 24
        Me.Label19.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label19, "Job 17: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label20
        '
        Me.Label20.AutoEllipsis = True
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Location = New System.Drawing.Point(292, 372)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(270, 22)
        Me.Label20.TabIndex = 25
        Me.Label20.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label20, "Job 18: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label21
        '
        Me.Label21.AutoEllipsis = True
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Location = New System.Drawing.Point(292, 398)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(270, 22)
        Me.Label21.TabIndex = 26
        Me.Label21.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label21, "Job 19: click to fill it with the job type chosen above, right click to empty it")
        '
        'Label22
        '
        Me.Label22.AutoEllipsis = True
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Location = New System.Drawing.Point(292, 424)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(270, 22)
        Me.Label22.TabIndex = 27
        Me.Label22.UseMnemonic = False
        Me.ToolTip1.SetToolTip(Me.Label22, "Job 20: click to fill it with the job type chosen above, right click to empty it")
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Green
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(246, 455)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 41)
        Me.Button1.TabIndex = 28
        Me.Button1.TabStop = False
        Me.Button1.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.Button1, "Click here to save the jobs of this button or click the X to cancel")
        Me.Button1.UseMnemonic = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(574, 508)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton5)
        Me.Controls.Add(Me.RadioButton6)
        Me.Controls.Add(Me.RadioButton7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Program Button"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
End Class
