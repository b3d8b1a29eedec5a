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
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.leftName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.leftTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rightName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rightTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(172, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OVERWRITE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.leftName, Me.leftTime, Me.rightName, Me.rightTime})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Location = New System.Drawing.Point(0, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(444, 279)
        Me.DataGridView1.TabIndex = 3
        '
        'leftName
        '
        Me.leftName.HeaderText = "Left Runner Name"
        Me.leftName.Name = "leftName"
        Me.leftName.ReadOnly = True
        '
        'leftTime
        '
        Me.leftTime.HeaderText = "Left Runner Time"
        Me.leftTime.Name = "leftTime"
        Me.leftTime.ReadOnly = True
        '
        'rightName
        '
        Me.rightName.HeaderText = "Right Runner Name"
        Me.rightName.Name = "rightName"
        Me.rightName.ReadOnly = True
        '
        'rightTime
        '
        Me.rightTime.HeaderText = "Right Runner Time"
        Me.rightTime.Name = "rightTime"
        Me.rightTime.ReadOnly = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 320)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form2"
        Me.Text = "History"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents leftName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents leftTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rightName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rightTime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
