<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.showHistory = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ipAddressTimekeeper = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.receiveLed = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.startButton = New System.Windows.Forms.Button
        Me.delayManualStart = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.manualStartCheckbox = New System.Windows.Forms.CheckBox
        Me.autoRearmCheckbox = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.saveRun = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rightArrive = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.leftArrive = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.rightStart = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.leftStart = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.leftTime = New System.Windows.Forms.RichTextBox
        Me.rightTime = New System.Windows.Forms.RichTextBox
        Me.leftName = New System.Windows.Forms.TextBox
        Me.rightName = New System.Windows.Forms.TextBox
        Me.waitAnimation = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.rightArrive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leftArrive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rightStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leftStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.waitAnimation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.showHistory)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.ipAddressTimekeeper)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.receiveLed)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.startButton)
        Me.Panel1.Controls.Add(Me.delayManualStart)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.manualStartCheckbox)
        Me.Panel1.Controls.Add(Me.autoRearmCheckbox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 354)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 64)
        Me.Panel1.TabIndex = 2
        '
        'showHistory
        '
        Me.showHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.showHistory.Location = New System.Drawing.Point(696, 32)
        Me.showHistory.Name = "showHistory"
        Me.showHistory.Size = New System.Drawing.Size(118, 23)
        Me.showHistory.TabIndex = 10
        Me.showHistory.Text = "SHOW HISTORY"
        Me.ToolTip1.SetToolTip(Me.showHistory, "Show Photocell Status")
        Me.showHistory.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(820, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "SHOW STATUS"
        Me.ToolTip1.SetToolTip(Me.Button2, "Show Photocell Status")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(749, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.Button1, "Find Ip address of the Gateway (TK Station)")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ipAddressTimekeeper
        '
        Me.ipAddressTimekeeper.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ipAddressTimekeeper.Enabled = False
        Me.ipAddressTimekeeper.Location = New System.Drawing.Point(661, 7)
        Me.ipAddressTimekeeper.Name = "ipAddressTimekeeper"
        Me.ipAddressTimekeeper.Size = New System.Drawing.Size(82, 20)
        Me.ipAddressTimekeeper.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(475, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Ip Address of the Timekeeper station"
        '
        'receiveLed
        '
        Me.receiveLed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.receiveLed.AutoSize = True
        Me.receiveLed.BackColor = System.Drawing.Color.Black
        Me.receiveLed.Location = New System.Drawing.Point(919, 10)
        Me.receiveLed.Name = "receiveLed"
        Me.receiveLed.Size = New System.Drawing.Size(10, 13)
        Me.receiveLed.TabIndex = 6
        Me.receiveLed.Text = " "
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(820, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Message Receive"
        '
        'startButton
        '
        Me.startButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.startButton.Location = New System.Drawing.Point(364, 10)
        Me.startButton.Name = "startButton"
        Me.startButton.Size = New System.Drawing.Size(75, 23)
        Me.startButton.TabIndex = 3
        Me.startButton.Text = "----"
        Me.startButton.UseVisualStyleBackColor = True
        '
        'delayManualStart
        '
        Me.delayManualStart.Location = New System.Drawing.Point(304, 13)
        Me.delayManualStart.Name = "delayManualStart"
        Me.delayManualStart.Size = New System.Drawing.Size(43, 20)
        Me.delayManualStart.TabIndex = 2
        Me.delayManualStart.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(264, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Delay"
        '
        'manualStartCheckbox
        '
        Me.manualStartCheckbox.AutoSize = True
        Me.manualStartCheckbox.Location = New System.Drawing.Point(152, 16)
        Me.manualStartCheckbox.Name = "manualStartCheckbox"
        Me.manualStartCheckbox.Size = New System.Drawing.Size(86, 17)
        Me.manualStartCheckbox.TabIndex = 1
        Me.manualStartCheckbox.Text = "Manual Start"
        Me.manualStartCheckbox.UseVisualStyleBackColor = True
        '
        'autoRearmCheckbox
        '
        Me.autoRearmCheckbox.AutoSize = True
        Me.autoRearmCheckbox.Location = New System.Drawing.Point(3, 16)
        Me.autoRearmCheckbox.Name = "autoRearmCheckbox"
        Me.autoRearmCheckbox.Size = New System.Drawing.Size(82, 17)
        Me.autoRearmCheckbox.TabIndex = 0
        Me.autoRearmCheckbox.Text = "Auto Rearm"
        Me.autoRearmCheckbox.UseVisualStyleBackColor = True
        '
        'saveRun
        '
        Me.saveRun.BackgroundImage = Global.Timekeeper3Client.My.Resources.Resources.Loadbig
        Me.saveRun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.saveRun.Location = New System.Drawing.Point(449, 191)
        Me.saveRun.Name = "saveRun"
        Me.saveRun.Size = New System.Drawing.Size(37, 34)
        Me.saveRun.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.saveRun, "Manual Save")
        Me.saveRun.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(68, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Left Start Photocell"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rightArrive)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.leftArrive)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.rightStart)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.leftStart)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(0, 231)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(939, 88)
        Me.Panel2.TabIndex = 13
        Me.Panel2.Visible = False
        '
        'rightArrive
        '
        Me.rightArrive.Image = Global.Timekeeper3Client.My.Resources.Resources.Grey_ball
        Me.rightArrive.Location = New System.Drawing.Point(784, 12)
        Me.rightArrive.Name = "rightArrive"
        Me.rightArrive.Size = New System.Drawing.Size(48, 50)
        Me.rightArrive.TabIndex = 17
        Me.rightArrive.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(755, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Right Arrive Photocell"
        '
        'leftArrive
        '
        Me.leftArrive.Image = Global.Timekeeper3Client.My.Resources.Resources.Grey_ball
        Me.leftArrive.Location = New System.Drawing.Point(572, 12)
        Me.leftArrive.Name = "leftArrive"
        Me.leftArrive.Size = New System.Drawing.Size(48, 50)
        Me.leftArrive.TabIndex = 15
        Me.leftArrive.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(543, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Left Arrive Photocell"
        '
        'rightStart
        '
        Me.rightStart.Image = Global.Timekeeper3Client.My.Resources.Resources.Grey_ball
        Me.rightStart.Location = New System.Drawing.Point(330, 12)
        Me.rightStart.Name = "rightStart"
        Me.rightStart.Size = New System.Drawing.Size(48, 50)
        Me.rightStart.TabIndex = 13
        Me.rightStart.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Right Start Photocell"
        '
        'leftStart
        '
        Me.leftStart.Image = Global.Timekeeper3Client.My.Resources.Resources.Grey_ball
        Me.leftStart.Location = New System.Drawing.Point(97, 12)
        Me.leftStart.Name = "leftStart"
        Me.leftStart.Size = New System.Drawing.Size(48, 50)
        Me.leftStart.TabIndex = 11
        Me.leftStart.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.leftTime)
        Me.Panel3.Controls.Add(Me.rightTime)
        Me.Panel3.Location = New System.Drawing.Point(0, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(939, 124)
        Me.Panel3.TabIndex = 14
        '
        'leftTime
        '
        Me.leftTime.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.leftTime.BackColor = System.Drawing.Color.DarkGray
        Me.leftTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.leftTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.leftTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leftTime.Location = New System.Drawing.Point(12, 3)
        Me.leftTime.Name = "leftTime"
        Me.leftTime.ReadOnly = True
        Me.leftTime.Size = New System.Drawing.Size(430, 116)
        Me.leftTime.TabIndex = 12
        Me.leftTime.TabStop = False
        Me.leftTime.Text = "-"
        '
        'rightTime
        '
        Me.rightTime.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.rightTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rightTime.BackColor = System.Drawing.Color.DarkGray
        Me.rightTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rightTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.rightTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rightTime.Location = New System.Drawing.Point(493, 3)
        Me.rightTime.Name = "rightTime"
        Me.rightTime.ReadOnly = True
        Me.rightTime.Size = New System.Drawing.Size(429, 116)
        Me.rightTime.TabIndex = 11
        Me.rightTime.TabStop = False
        Me.rightTime.Text = "-"
        '
        'leftName
        '
        Me.leftName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leftName.Location = New System.Drawing.Point(4, 191)
        Me.leftName.Name = "leftName"
        Me.leftName.Size = New System.Drawing.Size(438, 31)
        Me.leftName.TabIndex = 15
        Me.leftName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rightName
        '
        Me.rightName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rightName.Location = New System.Drawing.Point(492, 191)
        Me.rightName.Name = "rightName"
        Me.rightName.Size = New System.Drawing.Size(438, 31)
        Me.rightName.TabIndex = 16
        Me.rightName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'waitAnimation
        '
        Me.waitAnimation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.waitAnimation.Image = Global.Timekeeper3Client.My.Resources.Resources.wait
        Me.waitAnimation.Location = New System.Drawing.Point(0, 322)
        Me.waitAnimation.Name = "waitAnimation"
        Me.waitAnimation.Size = New System.Drawing.Size(939, 30)
        Me.waitAnimation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.waitAnimation.TabIndex = 3
        Me.waitAnimation.TabStop = False
        Me.waitAnimation.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(943, 418)
        Me.Controls.Add(Me.saveRun)
        Me.Controls.Add(Me.rightName)
        Me.Controls.Add(Me.leftName)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.waitAnimation)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Timekeeper Client"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.rightArrive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leftArrive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rightStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leftStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.waitAnimation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents delayManualStart As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents manualStartCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents autoRearmCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents startButton As System.Windows.Forms.Button
    Friend WithEvents receiveLed As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ipAddressTimekeeper As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents waitAnimation As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents leftStart As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rightArrive As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents leftArrive As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rightStart As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents leftTime As System.Windows.Forms.RichTextBox
    Friend WithEvents rightTime As System.Windows.Forms.RichTextBox
    Friend WithEvents leftName As System.Windows.Forms.TextBox
    Friend WithEvents rightName As System.Windows.Forms.TextBox
    Friend WithEvents saveRun As System.Windows.Forms.Button
    Friend WithEvents showHistory As System.Windows.Forms.Button

End Class
