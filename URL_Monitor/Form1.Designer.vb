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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.File1 = New System.Windows.Forms.RadioButton()
        Me.Text1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Action1 = New System.Windows.Forms.CheckBox()
        Me.Action2 = New System.Windows.Forms.CheckBox()
        Me.Action3 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.File2 = New System.Windows.Forms.RadioButton()
        Me.Text2 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.File3 = New System.Windows.Forms.RadioButton()
        Me.Text3 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.File4 = New System.Windows.Forms.RadioButton()
        Me.Text4 = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.File5 = New System.Windows.Forms.RadioButton()
        Me.Text5 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Action4 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeToTaskbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MinimizeToTaskbarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "URL to monitor:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(99, 62)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1.TabIndex = 1
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(63, 224)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox3.TabIndex = 9
        Me.CheckBox3.Text = "Contains:"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(135, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "IF page context -"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(63, 259)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox4.TabIndex = 12
        Me.CheckBox4.Text = "Doesn't contain:"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(63, 191)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "Doesn't equal:"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(63, 156)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Equals:"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'File1
        '
        Me.File1.AutoSize = True
        Me.File1.Location = New System.Drawing.Point(0, 4)
        Me.File1.Name = "File1"
        Me.File1.Size = New System.Drawing.Size(41, 17)
        Me.File1.TabIndex = 4
        Me.File1.TabStop = True
        Me.File1.Text = "File"
        Me.File1.UseVisualStyleBackColor = True
        '
        'Text1
        '
        Me.Text1.AutoSize = True
        Me.Text1.Location = New System.Drawing.Point(50, 4)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(46, 17)
        Me.Text1.TabIndex = 5
        Me.Text1.TabStop = True
        Me.Text1.Text = "Text"
        Me.Text1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(138, 337)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Perform action -"
        '
        'Action1
        '
        Me.Action1.AutoSize = True
        Me.Action1.Location = New System.Drawing.Point(63, 365)
        Me.Action1.Name = "Action1"
        Me.Action1.Size = New System.Drawing.Size(47, 17)
        Me.Action1.TabIndex = 18
        Me.Action1.Text = "Alert"
        Me.Action1.UseVisualStyleBackColor = True
        '
        'Action2
        '
        Me.Action2.AutoSize = True
        Me.Action2.Location = New System.Drawing.Point(135, 365)
        Me.Action2.Name = "Action2"
        Me.Action2.Size = New System.Drawing.Size(103, 17)
        Me.Action2.TabIndex = 19
        Me.Action2.Text = "Play WAV (loop)"
        Me.Action2.UseVisualStyleBackColor = True
        '
        'Action3
        '
        Me.Action3.AutoSize = True
        Me.Action3.Location = New System.Drawing.Point(236, 365)
        Me.Action3.Name = "Action3"
        Me.Action3.Size = New System.Drawing.Size(68, 17)
        Me.Action3.TabIndex = 20
        Me.Action3.Text = "Open file"
        Me.Action3.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(143, 427)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Next"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(63, 292)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox5.TabIndex = 15
        Me.CheckBox5.Text = "Contains URL (partial):"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.File1)
        Me.Panel1.Controls.Add(Me.Text1)
        Me.Panel1.Location = New System.Drawing.Point(198, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(95, 24)
        Me.Panel1.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.File2)
        Me.Panel2.Controls.Add(Me.Text2)
        Me.Panel2.Location = New System.Drawing.Point(198, 187)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(95, 24)
        Me.Panel2.TabIndex = 25
        '
        'File2
        '
        Me.File2.AutoSize = True
        Me.File2.Location = New System.Drawing.Point(0, 4)
        Me.File2.Name = "File2"
        Me.File2.Size = New System.Drawing.Size(41, 17)
        Me.File2.TabIndex = 7
        Me.File2.TabStop = True
        Me.File2.Text = "File"
        Me.File2.UseVisualStyleBackColor = True
        '
        'Text2
        '
        Me.Text2.AutoSize = True
        Me.Text2.Location = New System.Drawing.Point(50, 4)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(46, 17)
        Me.Text2.TabIndex = 8
        Me.Text2.TabStop = True
        Me.Text2.Text = "Text"
        Me.Text2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.File3)
        Me.Panel3.Controls.Add(Me.Text3)
        Me.Panel3.Location = New System.Drawing.Point(198, 220)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(95, 24)
        Me.Panel3.TabIndex = 26
        '
        'File3
        '
        Me.File3.AutoSize = True
        Me.File3.Location = New System.Drawing.Point(0, 4)
        Me.File3.Name = "File3"
        Me.File3.Size = New System.Drawing.Size(41, 17)
        Me.File3.TabIndex = 10
        Me.File3.TabStop = True
        Me.File3.Text = "File"
        Me.File3.UseVisualStyleBackColor = True
        '
        'Text3
        '
        Me.Text3.AutoSize = True
        Me.Text3.Location = New System.Drawing.Point(50, 4)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(46, 17)
        Me.Text3.TabIndex = 11
        Me.Text3.TabStop = True
        Me.Text3.Text = "Text"
        Me.Text3.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.File4)
        Me.Panel4.Controls.Add(Me.Text4)
        Me.Panel4.Location = New System.Drawing.Point(198, 255)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(95, 24)
        Me.Panel4.TabIndex = 27
        '
        'File4
        '
        Me.File4.AutoSize = True
        Me.File4.Location = New System.Drawing.Point(0, 4)
        Me.File4.Name = "File4"
        Me.File4.Size = New System.Drawing.Size(41, 17)
        Me.File4.TabIndex = 13
        Me.File4.TabStop = True
        Me.File4.Text = "File"
        Me.File4.UseVisualStyleBackColor = True
        '
        'Text4
        '
        Me.Text4.AutoSize = True
        Me.Text4.Location = New System.Drawing.Point(50, 4)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(46, 17)
        Me.Text4.TabIndex = 14
        Me.Text4.TabStop = True
        Me.Text4.Text = "Text"
        Me.Text4.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.File5)
        Me.Panel5.Controls.Add(Me.Text5)
        Me.Panel5.Location = New System.Drawing.Point(198, 288)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(95, 24)
        Me.Panel5.TabIndex = 28
        '
        'File5
        '
        Me.File5.AutoSize = True
        Me.File5.Location = New System.Drawing.Point(0, 4)
        Me.File5.Name = "File5"
        Me.File5.Size = New System.Drawing.Size(41, 17)
        Me.File5.TabIndex = 16
        Me.File5.TabStop = True
        Me.File5.Text = "File"
        Me.File5.UseVisualStyleBackColor = True
        '
        'Text5
        '
        Me.Text5.AutoSize = True
        Me.Text5.Location = New System.Drawing.Point(50, 4)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(46, 17)
        Me.Text5.TabIndex = 17
        Me.Text5.TabStop = True
        Me.Text5.Text = "Text"
        Me.Text5.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(99, 89)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(31, 20)
        Me.TextBox2.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Check every:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(138, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "(seconds)"
        '
        'Action4
        '
        Me.Action4.AutoSize = True
        Me.Action4.Location = New System.Drawing.Point(63, 395)
        Me.Action4.Name = "Action4"
        Me.Action4.Size = New System.Drawing.Size(228, 17)
        Me.Action4.TabIndex = 21
        Me.Action4.Text = "Stop checking when a condition matches?"
        Me.Action4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(56, 31)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Show/Hide Monitor List"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(222, 31)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Load List.."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "URL Monitor"
        Me.NotifyIcon1.Visible = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(356, 24)
        Me.MenuStrip1.TabIndex = 29
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizeToTaskbarToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MinimizeToTaskbarToolStripMenuItem
        '
        Me.MinimizeToTaskbarToolStripMenuItem.CheckOnClick = True
        Me.MinimizeToTaskbarToolStripMenuItem.Name = "MinimizeToTaskbarToolStripMenuItem"
        Me.MinimizeToTaskbarToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MinimizeToTaskbarToolStripMenuItem.Text = "&Minimize to taskbar"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "&About.."
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizeToTaskbarToolStripMenuItem1, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 70)
        '
        'MinimizeToTaskbarToolStripMenuItem1
        '
        Me.MinimizeToTaskbarToolStripMenuItem1.CheckOnClick = True
        Me.MinimizeToTaskbarToolStripMenuItem1.Name = "MinimizeToTaskbarToolStripMenuItem1"
        Me.MinimizeToTaskbarToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.MinimizeToTaskbarToolStripMenuItem1.Text = "&Minimize to taskbar"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.ExitToolStripMenuItem1.Text = "&Exit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 467)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Action4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Action3)
        Me.Controls.Add(Me.Action2)
        Me.Controls.Add(Me.Action1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "URL Monitor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents File1 As System.Windows.Forms.RadioButton
    Friend WithEvents Text1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Action1 As System.Windows.Forms.CheckBox
    Friend WithEvents Action2 As System.Windows.Forms.CheckBox
    Friend WithEvents Action3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents File2 As System.Windows.Forms.RadioButton
    Friend WithEvents Text2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents File3 As System.Windows.Forms.RadioButton
    Friend WithEvents Text3 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents File4 As System.Windows.Forms.RadioButton
    Friend WithEvents Text4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents File5 As System.Windows.Forms.RadioButton
    Friend WithEvents Text5 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Action4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeToTaskbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MinimizeToTaskbarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
