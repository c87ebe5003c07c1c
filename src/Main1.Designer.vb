<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bLogin = New System.Windows.Forms.Button
        Me.bConnect = New System.Windows.Forms.Button
        Me.sePort1 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.eIPAddress = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.mSLog = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Memo1 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Memo2 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bExecute = New System.Windows.Forms.Button
        Me.cbCommand = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.sePort1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.bLogin)
        Me.GroupBox1.Controls.Add(Me.bConnect)
        Me.GroupBox1.Controls.Add(Me.sePort1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.eIPAddress)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 50)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " SGC Server "
        '
        'bLogin
        '
        Me.bLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bLogin.Enabled = False
        Me.bLogin.Location = New System.Drawing.Point(354, 18)
        Me.bLogin.Name = "bLogin"
        Me.bLogin.Size = New System.Drawing.Size(77, 21)
        Me.bLogin.TabIndex = 5
        Me.bLogin.Text = "&Login"
        Me.bLogin.UseVisualStyleBackColor = True
        '
        'bConnect
        '
        Me.bConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bConnect.Location = New System.Drawing.Point(271, 18)
        Me.bConnect.Name = "bConnect"
        Me.bConnect.Size = New System.Drawing.Size(77, 21)
        Me.bConnect.TabIndex = 4
        Me.bConnect.Text = "&Connect"
        Me.bConnect.UseVisualStyleBackColor = True
        '
        'sePort1
        '
        Me.sePort1.Location = New System.Drawing.Point(204, 19)
        Me.sePort1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.sePort1.Name = "sePort1"
        Me.sePort1.Size = New System.Drawing.Size(61, 20)
        Me.sePort1.TabIndex = 3
        Me.sePort1.Value = New Decimal(New Integer() {10001, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = " - "
        '
        'eIPAddress
        '
        Me.eIPAddress.Location = New System.Drawing.Point(76, 18)
        Me.eIPAddress.Name = "eIPAddress"
        Me.eIPAddress.Size = New System.Drawing.Size(100, 20)
        Me.eIPAddress.TabIndex = 1
        Me.eIPAddress.Text = "127.0.0.1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IP Address"
        '
        'mSLog
        '
        Me.mSLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mSLog.Location = New System.Drawing.Point(0, 445)
        Me.mSLog.Multiline = True
        Me.mSLog.Name = "mSLog"
        Me.mSLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mSLog.Size = New System.Drawing.Size(447, 72)
        Me.mSLog.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Memo1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 127)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "XML Request"
        '
        'Memo1
        '
        Me.Memo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Memo1.Location = New System.Drawing.Point(3, 16)
        Me.Memo1.Multiline = True
        Me.Memo1.Name = "Memo1"
        Me.Memo1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Memo1.Size = New System.Drawing.Size(441, 108)
        Me.Memo1.TabIndex = 7
        Me.Memo1.WordWrap = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Memo2)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 205)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(447, 240)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "XML Reply"
        '
        'Memo2
        '
        Me.Memo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Memo2.Location = New System.Drawing.Point(3, 16)
        Me.Memo2.Multiline = True
        Me.Memo2.Name = "Memo2"
        Me.Memo2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Memo2.Size = New System.Drawing.Size(441, 221)
        Me.Memo2.TabIndex = 7
        Me.Memo2.WordWrap = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.bExecute)
        Me.Panel1.Controls.Add(Me.cbCommand)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(447, 28)
        Me.Panel1.TabIndex = 7
        '
        'bExecute
        '
        Me.bExecute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bExecute.Enabled = False
        Me.bExecute.Location = New System.Drawing.Point(271, 2)
        Me.bExecute.Name = "bExecute"
        Me.bExecute.Size = New System.Drawing.Size(77, 21)
        Me.bExecute.TabIndex = 5
        Me.bExecute.Text = "&Execute"
        Me.bExecute.UseVisualStyleBackColor = True
        '
        'cbCommand
        '
        Me.cbCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCommand.FormattingEnabled = True
        Me.cbCommand.Items.AddRange(New Object() {"Get Server String", "Get SAP Logon Info", "Get User Menu List", "Get Function Info", "Run Function", "Login", "Logout"})
        Me.cbCommand.Location = New System.Drawing.Point(76, 3)
        Me.cbCommand.Name = "cbCommand"
        Me.cbCommand.Size = New System.Drawing.Size(189, 21)
        Me.cbCommand.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Command"
        '
        'Main1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 517)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.mSLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Main1"
        Me.Text = "Main1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sePort1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bLogin As System.Windows.Forms.Button
    Friend WithEvents bConnect As System.Windows.Forms.Button
    Friend WithEvents sePort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents eIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mSLog As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Memo1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Memo2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bExecute As System.Windows.Forms.Button
    Friend WithEvents cbCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
