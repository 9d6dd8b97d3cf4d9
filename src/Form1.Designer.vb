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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.label98 = New System.Windows.Forms.Label
        Me.label99 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbLDR1 = New System.Windows.Forms.TextBox
        Me.tbLSR1 = New System.Windows.Forms.TextBox
        Me.tbNRA1 = New System.Windows.Forms.TextBox
        Me.tbWR1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbAU1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbFN1 = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbLDR2 = New System.Windows.Forms.TextBox
        Me.tbLSR2 = New System.Windows.Forms.TextBox
        Me.tbNRA2 = New System.Windows.Forms.TextBox
        Me.tbWR2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbAU2 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tbFN2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbLDR3 = New System.Windows.Forms.TextBox
        Me.tbLSR3 = New System.Windows.Forms.TextBox
        Me.tbNRA3 = New System.Windows.Forms.TextBox
        Me.tbWR3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbAU3 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.tbFN3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveParemetersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tbError = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPath
        '
        Me.tbPath.BackColor = System.Drawing.SystemColors.Info
        Me.tbPath.Location = New System.Drawing.Point(84, 40)
        Me.tbPath.Name = "tbPath"
        Me.tbPath.ReadOnly = True
        Me.tbPath.Size = New System.Drawing.Size(417, 20)
        Me.tbPath.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Data Folder"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Last data retrieval attempt"
        '
        'label98
        '
        Me.label98.AutoSize = True
        Me.label98.Location = New System.Drawing.Point(326, 20)
        Me.label98.Name = "label98"
        Me.label98.Size = New System.Drawing.Size(120, 13)
        Me.label98.TabIndex = 1
        Me.label98.Text = "Last successful retrieval"
        '
        'label99
        '
        Me.label99.AutoSize = True
        Me.label99.Location = New System.Drawing.Point(23, 65)
        Me.label99.Name = "label99"
        Me.label99.Size = New System.Drawing.Size(107, 13)
        Me.label99.TabIndex = 2
        Me.label99.Text = "Next retrieval attempt"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Web reference"
        '
        'tbLDR1
        '
        Me.tbLDR1.BackColor = System.Drawing.SystemColors.Info
        Me.tbLDR1.Location = New System.Drawing.Point(161, 17)
        Me.tbLDR1.Name = "tbLDR1"
        Me.tbLDR1.ReadOnly = True
        Me.tbLDR1.Size = New System.Drawing.Size(136, 20)
        Me.tbLDR1.TabIndex = 4
        '
        'tbLSR1
        '
        Me.tbLSR1.BackColor = System.Drawing.SystemColors.Window
        Me.tbLSR1.Location = New System.Drawing.Point(449, 17)
        Me.tbLSR1.Name = "tbLSR1"
        Me.tbLSR1.ReadOnly = True
        Me.tbLSR1.Size = New System.Drawing.Size(136, 20)
        Me.tbLSR1.TabIndex = 5
        '
        'tbNRA1
        '
        Me.tbNRA1.BackColor = System.Drawing.SystemColors.Info
        Me.tbNRA1.Location = New System.Drawing.Point(161, 62)
        Me.tbNRA1.Name = "tbNRA1"
        Me.tbNRA1.ReadOnly = True
        Me.tbNRA1.Size = New System.Drawing.Size(136, 20)
        Me.tbNRA1.TabIndex = 6
        '
        'tbWR1
        '
        Me.tbWR1.BackColor = System.Drawing.SystemColors.Info
        Me.tbWR1.Location = New System.Drawing.Point(107, 85)
        Me.tbWR1.Name = "tbWR1"
        Me.tbWR1.ReadOnly = True
        Me.tbWR1.Size = New System.Drawing.Size(478, 20)
        Me.tbWR1.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Auto update (minutes)"
        '
        'tbAU1
        '
        Me.tbAU1.BackColor = System.Drawing.SystemColors.Info
        Me.tbAU1.Location = New System.Drawing.Point(161, 39)
        Me.tbAU1.Name = "tbAU1"
        Me.tbAU1.ReadOnly = True
        Me.tbAU1.Size = New System.Drawing.Size(46, 20)
        Me.tbAU1.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbFN1)
        Me.GroupBox1.Controls.Add(Me.label18)
        Me.GroupBox1.Controls.Add(Me.tbAU1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.tbWR1)
        Me.GroupBox1.Controls.Add(Me.tbNRA1)
        Me.GroupBox1.Controls.Add(Me.tbLSR1)
        Me.GroupBox1.Controls.Add(Me.tbLDR1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.label99)
        Me.GroupBox1.Controls.Add(Me.label98)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(597, 115)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Day Ahead Schedule"
        '
        'tbFN1
        '
        Me.tbFN1.BackColor = System.Drawing.SystemColors.Window
        Me.tbFN1.Location = New System.Drawing.Point(449, 39)
        Me.tbFN1.Name = "tbFN1"
        Me.tbFN1.ReadOnly = True
        Me.tbFN1.Size = New System.Drawing.Size(136, 20)
        Me.tbFN1.TabIndex = 11
        '
        'label18
        '
        Me.label18.AutoSize = True
        Me.label18.Location = New System.Drawing.Point(326, 42)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(52, 13)
        Me.label18.TabIndex = 10
        Me.label18.Text = "File name"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Last data retrieval attempt"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(327, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Last successful retrieval"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Next retrieval attempt"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Web reference"
        '
        'tbLDR2
        '
        Me.tbLDR2.BackColor = System.Drawing.SystemColors.Info
        Me.tbLDR2.Location = New System.Drawing.Point(161, 17)
        Me.tbLDR2.Name = "tbLDR2"
        Me.tbLDR2.ReadOnly = True
        Me.tbLDR2.Size = New System.Drawing.Size(136, 20)
        Me.tbLDR2.TabIndex = 4
        '
        'tbLSR2
        '
        Me.tbLSR2.BackColor = System.Drawing.SystemColors.Window
        Me.tbLSR2.Location = New System.Drawing.Point(449, 17)
        Me.tbLSR2.Name = "tbLSR2"
        Me.tbLSR2.ReadOnly = True
        Me.tbLSR2.Size = New System.Drawing.Size(136, 20)
        Me.tbLSR2.TabIndex = 5
        '
        'tbNRA2
        '
        Me.tbNRA2.BackColor = System.Drawing.SystemColors.Info
        Me.tbNRA2.Location = New System.Drawing.Point(161, 62)
        Me.tbNRA2.Name = "tbNRA2"
        Me.tbNRA2.ReadOnly = True
        Me.tbNRA2.Size = New System.Drawing.Size(136, 20)
        Me.tbNRA2.TabIndex = 6
        '
        'tbWR2
        '
        Me.tbWR2.BackColor = System.Drawing.SystemColors.Info
        Me.tbWR2.Location = New System.Drawing.Point(107, 85)
        Me.tbWR2.Name = "tbWR2"
        Me.tbWR2.ReadOnly = True
        Me.tbWR2.Size = New System.Drawing.Size(478, 20)
        Me.tbWR2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Auto update (minutes)"
        '
        'tbAU2
        '
        Me.tbAU2.BackColor = System.Drawing.SystemColors.Info
        Me.tbAU2.Location = New System.Drawing.Point(161, 39)
        Me.tbAU2.Name = "tbAU2"
        Me.tbAU2.ReadOnly = True
        Me.tbAU2.Size = New System.Drawing.Size(46, 20)
        Me.tbAU2.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbFN2)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.tbAU2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.tbWR2)
        Me.GroupBox2.Controls.Add(Me.tbNRA2)
        Me.GroupBox2.Controls.Add(Me.tbLSR2)
        Me.GroupBox2.Controls.Add(Me.tbLDR2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(597, 115)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Real Time Schedule"
        '
        'tbFN2
        '
        Me.tbFN2.BackColor = System.Drawing.SystemColors.Window
        Me.tbFN2.Location = New System.Drawing.Point(449, 39)
        Me.tbFN2.Name = "tbFN2"
        Me.tbFN2.ReadOnly = True
        Me.tbFN2.Size = New System.Drawing.Size(136, 20)
        Me.tbFN2.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(326, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "File name"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Last data retrieval attempt"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(327, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Last successful retrieval"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Next retrieval attempt"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Web reference"
        '
        'tbLDR3
        '
        Me.tbLDR3.BackColor = System.Drawing.SystemColors.Info
        Me.tbLDR3.Location = New System.Drawing.Point(161, 17)
        Me.tbLDR3.Name = "tbLDR3"
        Me.tbLDR3.ReadOnly = True
        Me.tbLDR3.Size = New System.Drawing.Size(136, 20)
        Me.tbLDR3.TabIndex = 4
        '
        'tbLSR3
        '
        Me.tbLSR3.BackColor = System.Drawing.SystemColors.Window
        Me.tbLSR3.Location = New System.Drawing.Point(449, 17)
        Me.tbLSR3.Name = "tbLSR3"
        Me.tbLSR3.ReadOnly = True
        Me.tbLSR3.Size = New System.Drawing.Size(136, 20)
        Me.tbLSR3.TabIndex = 5
        '
        'tbNRA3
        '
        Me.tbNRA3.BackColor = System.Drawing.SystemColors.Info
        Me.tbNRA3.Location = New System.Drawing.Point(161, 62)
        Me.tbNRA3.Name = "tbNRA3"
        Me.tbNRA3.ReadOnly = True
        Me.tbNRA3.Size = New System.Drawing.Size(136, 20)
        Me.tbNRA3.TabIndex = 6
        '
        'tbWR3
        '
        Me.tbWR3.BackColor = System.Drawing.SystemColors.Info
        Me.tbWR3.Location = New System.Drawing.Point(107, 85)
        Me.tbWR3.Name = "tbWR3"
        Me.tbWR3.ReadOnly = True
        Me.tbWR3.Size = New System.Drawing.Size(478, 20)
        Me.tbWR3.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Auto update (minutes)"
        '
        'tbAU3
        '
        Me.tbAU3.BackColor = System.Drawing.SystemColors.Info
        Me.tbAU3.Location = New System.Drawing.Point(161, 39)
        Me.tbAU3.Name = "tbAU3"
        Me.tbAU3.ReadOnly = True
        Me.tbAU3.Size = New System.Drawing.Size(46, 20)
        Me.tbAU3.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbFN3)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.tbAU3)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.tbWR3)
        Me.GroupBox3.Controls.Add(Me.tbNRA3)
        Me.GroupBox3.Controls.Add(Me.tbLSR3)
        Me.GroupBox3.Controls.Add(Me.tbLDR3)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(19, 335)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(597, 115)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Temp/Heat Schedule"
        '
        'tbFN3
        '
        Me.tbFN3.BackColor = System.Drawing.SystemColors.Window
        Me.tbFN3.Location = New System.Drawing.Point(449, 39)
        Me.tbFN3.Name = "tbFN3"
        Me.tbFN3.ReadOnly = True
        Me.tbFN3.Size = New System.Drawing.Size(136, 20)
        Me.tbFN3.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(326, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "File name"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(581, 495)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 24)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(669, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateParametersToolStripMenuItem, Me.SaveParemetersToolStripMenuItem, Me.ExitApplicationToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'UpdateParametersToolStripMenuItem
        '
        Me.UpdateParametersToolStripMenuItem.Name = "UpdateParametersToolStripMenuItem"
        Me.UpdateParametersToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.UpdateParametersToolStripMenuItem.Text = "Update Section Parameters"
        '
        'SaveParemetersToolStripMenuItem
        '
        Me.SaveParemetersToolStripMenuItem.Name = "SaveParemetersToolStripMenuItem"
        Me.SaveParemetersToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SaveParemetersToolStripMenuItem.Text = "Save Section Paremeters"
        '
        'ExitApplicationToolStripMenuItem
        '
        Me.ExitApplicationToolStripMenuItem.Name = "ExitApplicationToolStripMenuItem"
        Me.ExitApplicationToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExitApplicationToolStripMenuItem.Text = "Exit Application"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tbError
        '
        Me.tbError.BackColor = System.Drawing.SystemColors.Window
        Me.tbError.Location = New System.Drawing.Point(84, 464)
        Me.tbError.Name = "tbError"
        Me.tbError.ReadOnly = True
        Me.tbError.Size = New System.Drawing.Size(520, 20)
        Me.tbError.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(26, 467)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Last Error"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 522)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tbError)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbPath)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Energy Data Collector III"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents label98 As System.Windows.Forms.Label
    Friend WithEvents label99 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbLDR1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSR1 As System.Windows.Forms.TextBox
    Friend WithEvents tbNRA1 As System.Windows.Forms.TextBox
    Friend WithEvents tbWR1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbAU1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbLDR2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSR2 As System.Windows.Forms.TextBox
    Friend WithEvents tbNRA2 As System.Windows.Forms.TextBox
    Friend WithEvents tbWR2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbAU2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbLDR3 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSR3 As System.Windows.Forms.TextBox
    Friend WithEvents tbNRA3 As System.Windows.Forms.TextBox
    Friend WithEvents tbWR3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbAU3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveParemetersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbError As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbFN1 As System.Windows.Forms.TextBox
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents tbFN2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbFN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

End Class
