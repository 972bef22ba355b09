<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThemesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PeldeRioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.Scramblelbl = New System.Windows.Forms.Label()
        Me.Counterlbl = New System.Windows.Forms.Label()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.Statuslbl = New System.Windows.Forms.Label()
        Me.TimesFlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.ControlPanel = New System.Windows.Forms.Panel()
        Me.Bestlbl = New System.Windows.Forms.Label()
        Me.Countdownsoundchk = New System.Windows.Forms.CheckBox()
        Me.Countdownchk = New System.Windows.Forms.CheckBox()
        Me.Numsolveslbl = New System.Windows.Forms.Label()
        Me.Avtwentylbl = New System.Windows.Forms.Label()
        Me.Avtenlbl = New System.Windows.Forms.Label()
        Me.Avfivelbl = New System.Windows.Forms.Label()
        Me.Totalavlbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Inspectioncmb = New System.Windows.Forms.ComboBox()
        Me.Resetbtn = New System.Windows.Forms.Button()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.DownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.ControlPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(814, 24)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatsToolStripMenuItem, Me.ToolStripSeparator1, Me.ThemesToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'StatsToolStripMenuItem
        '
        Me.StatsToolStripMenuItem.Name = "StatsToolStripMenuItem"
        Me.StatsToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.StatsToolStripMenuItem.Text = "&Statistics"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(117, 6)
        '
        'ThemesToolStripMenuItem
        '
        Me.ThemesToolStripMenuItem.Name = "ThemesToolStripMenuItem"
        Me.ThemesToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ThemesToolStripMenuItem.Text = "&Themes"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentationToolStripMenuItem, Me.ToolStripSeparator2, Me.PeldeRioToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'DocumentationToolStripMenuItem
        '
        Me.DocumentationToolStripMenuItem.Name = "DocumentationToolStripMenuItem"
        Me.DocumentationToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.DocumentationToolStripMenuItem.Text = "Documentation"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'PeldeRioToolStripMenuItem
        '
        Me.PeldeRioToolStripMenuItem.Name = "PeldeRioToolStripMenuItem"
        Me.PeldeRioToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.PeldeRioToolStripMenuItem.Text = "Northwind Labs Online"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'SplitContainer
        '
        Me.SplitContainer.BackColor = System.Drawing.Color.White
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer.IsSplitterFixed = True
        Me.SplitContainer.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.Scramblelbl)
        Me.SplitContainer.Panel1.Controls.Add(Me.Counterlbl)
        Me.SplitContainer.Panel1.Controls.Add(Me.InfoPanel)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.SplitContainer.Panel2.Controls.Add(Me.TimesFlowLayoutPanel)
        Me.SplitContainer.Panel2.Controls.Add(Me.ControlPanel)
        Me.SplitContainer.Panel2.Controls.Add(Me.Resetbtn)
        Me.SplitContainer.Size = New System.Drawing.Size(814, 580)
        Me.SplitContainer.SplitterDistance = 617
        Me.SplitContainer.SplitterWidth = 1
        Me.SplitContainer.TabIndex = 1
        '
        'Scramblelbl
        '
        Me.Scramblelbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Scramblelbl.BackColor = System.Drawing.Color.Transparent
        Me.Scramblelbl.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scramblelbl.Location = New System.Drawing.Point(12, 10)
        Me.Scramblelbl.Name = "Scramblelbl"
        Me.Scramblelbl.Size = New System.Drawing.Size(602, 83)
        Me.Scramblelbl.TabIndex = 2
        Me.Scramblelbl.Text = "Scramble:"
        Me.Scramblelbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Counterlbl
        '
        Me.Counterlbl.BackColor = System.Drawing.Color.Transparent
        Me.Counterlbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Counterlbl.Font = New System.Drawing.Font("Verdana", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Counterlbl.Location = New System.Drawing.Point(0, 0)
        Me.Counterlbl.Name = "Counterlbl"
        Me.Counterlbl.Size = New System.Drawing.Size(617, 555)
        Me.Counterlbl.TabIndex = 1
        Me.Counterlbl.Text = "00:00.00"
        Me.Counterlbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoPanel
        '
        Me.InfoPanel.Controls.Add(Me.Statuslbl)
        Me.InfoPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.InfoPanel.Location = New System.Drawing.Point(0, 555)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(617, 25)
        Me.InfoPanel.TabIndex = 0
        '
        'Statuslbl
        '
        Me.Statuslbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statuslbl.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statuslbl.Location = New System.Drawing.Point(0, 0)
        Me.Statuslbl.Name = "Statuslbl"
        Me.Statuslbl.Size = New System.Drawing.Size(617, 25)
        Me.Statuslbl.TabIndex = 0
        Me.Statuslbl.Text = "Statustxt"
        Me.Statuslbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimesFlowLayoutPanel
        '
        Me.TimesFlowLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimesFlowLayoutPanel.AutoScroll = True
        Me.TimesFlowLayoutPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TimesFlowLayoutPanel.Location = New System.Drawing.Point(2, 3)
        Me.TimesFlowLayoutPanel.Name = "TimesFlowLayoutPanel"
        Me.TimesFlowLayoutPanel.Size = New System.Drawing.Size(194, 278)
        Me.TimesFlowLayoutPanel.TabIndex = 0
        '
        'ControlPanel
        '
        Me.ControlPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ControlPanel.Controls.Add(Me.Bestlbl)
        Me.ControlPanel.Controls.Add(Me.Countdownsoundchk)
        Me.ControlPanel.Controls.Add(Me.Countdownchk)
        Me.ControlPanel.Controls.Add(Me.Numsolveslbl)
        Me.ControlPanel.Controls.Add(Me.Avtwentylbl)
        Me.ControlPanel.Controls.Add(Me.Avtenlbl)
        Me.ControlPanel.Controls.Add(Me.Avfivelbl)
        Me.ControlPanel.Controls.Add(Me.Totalavlbl)
        Me.ControlPanel.Controls.Add(Me.Label3)
        Me.ControlPanel.Controls.Add(Me.Label2)
        Me.ControlPanel.Controls.Add(Me.Inspectioncmb)
        Me.ControlPanel.Location = New System.Drawing.Point(3, 313)
        Me.ControlPanel.Name = "ControlPanel"
        Me.ControlPanel.Size = New System.Drawing.Size(209, 251)
        Me.ControlPanel.TabIndex = 2
        '
        'Bestlbl
        '
        Me.Bestlbl.AutoSize = True
        Me.Bestlbl.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bestlbl.ForeColor = System.Drawing.Color.Firebrick
        Me.Bestlbl.Location = New System.Drawing.Point(4, 125)
        Me.Bestlbl.Name = "Bestlbl"
        Me.Bestlbl.Size = New System.Drawing.Size(103, 11)
        Me.Bestlbl.TabIndex = 10
        Me.Bestlbl.Text = "Best: 00:00.00"
        '
        'Countdownsoundchk
        '
        Me.Countdownsoundchk.AutoSize = True
        Me.Countdownsoundchk.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Countdownsoundchk.Location = New System.Drawing.Point(6, 66)
        Me.Countdownsoundchk.Name = "Countdownsoundchk"
        Me.Countdownsoundchk.Size = New System.Drawing.Size(185, 15)
        Me.Countdownsoundchk.TabIndex = 8
        Me.Countdownsoundchk.Text = "Enable Countdown Sounds"
        Me.Countdownsoundchk.UseVisualStyleBackColor = True
        '
        'Countdownchk
        '
        Me.Countdownchk.AutoSize = True
        Me.Countdownchk.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Countdownchk.Location = New System.Drawing.Point(6, 43)
        Me.Countdownchk.Name = "Countdownchk"
        Me.Countdownchk.Size = New System.Drawing.Size(129, 15)
        Me.Countdownchk.TabIndex = 7
        Me.Countdownchk.Text = "3-2-1 Countdown"
        Me.Countdownchk.UseVisualStyleBackColor = True
        '
        'Numsolveslbl
        '
        Me.Numsolveslbl.AutoSize = True
        Me.Numsolveslbl.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Numsolveslbl.Location = New System.Drawing.Point(4, 96)
        Me.Numsolveslbl.Name = "Numsolveslbl"
        Me.Numsolveslbl.Size = New System.Drawing.Size(117, 22)
        Me.Numsolveslbl.TabIndex = 9
        Me.Numsolveslbl.Text = "Total Number of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Solves: 0"
        '
        'Avtwentylbl
        '
        Me.Avtwentylbl.AutoSize = True
        Me.Avtwentylbl.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avtwentylbl.Location = New System.Drawing.Point(3, 225)
        Me.Avtwentylbl.Name = "Avtwentylbl"
        Me.Avtwentylbl.Size = New System.Drawing.Size(166, 12)
        Me.Avtwentylbl.TabIndex = 6
        Me.Avtwentylbl.Text = "Average of 20: 00:00.00"
        '
        'Avtenlbl
        '
        Me.Avtenlbl.AutoSize = True
        Me.Avtenlbl.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avtenlbl.Location = New System.Drawing.Point(3, 208)
        Me.Avtenlbl.Name = "Avtenlbl"
        Me.Avtenlbl.Size = New System.Drawing.Size(166, 12)
        Me.Avtenlbl.TabIndex = 5
        Me.Avtenlbl.Text = "Average of 10: 00:00.00"
        '
        'Avfivelbl
        '
        Me.Avfivelbl.AutoSize = True
        Me.Avfivelbl.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avfivelbl.Location = New System.Drawing.Point(10, 191)
        Me.Avfivelbl.Name = "Avfivelbl"
        Me.Avfivelbl.Size = New System.Drawing.Size(159, 12)
        Me.Avfivelbl.TabIndex = 4
        Me.Avfivelbl.Text = "Average of 5: 00:00.00"
        '
        'Totalavlbl
        '
        Me.Totalavlbl.AutoSize = True
        Me.Totalavlbl.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Totalavlbl.ForeColor = System.Drawing.Color.Blue
        Me.Totalavlbl.Location = New System.Drawing.Point(3, 174)
        Me.Totalavlbl.Name = "Totalavlbl"
        Me.Totalavlbl.Size = New System.Drawing.Size(166, 12)
        Me.Totalavlbl.TabIndex = 3
        Me.Totalavlbl.Text = "Total Average: 00:00.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Averages"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Inspection Time"
        '
        'Inspectioncmb
        '
        Me.Inspectioncmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Inspectioncmb.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inspectioncmb.FormattingEnabled = True
        Me.Inspectioncmb.Items.AddRange(New Object() {"None", "5", "10", "15", "20", "30", "Custom"})
        Me.Inspectioncmb.Location = New System.Drawing.Point(3, 16)
        Me.Inspectioncmb.Name = "Inspectioncmb"
        Me.Inspectioncmb.Size = New System.Drawing.Size(173, 20)
        Me.Inspectioncmb.TabIndex = 0
        '
        'Resetbtn
        '
        Me.Resetbtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Resetbtn.Location = New System.Drawing.Point(3, 284)
        Me.Resetbtn.Name = "Resetbtn"
        Me.Resetbtn.Size = New System.Drawing.Size(75, 23)
        Me.Resetbtn.TabIndex = 1
        Me.Resetbtn.Text = "Reset"
        Me.Resetbtn.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Interval = 10
        '
        'DownTimer
        '
        Me.DownTimer.Interval = 1000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 604)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(810, 640)
        Me.Name = "Main"
        Me.Text = "Northwind Labs Cube Timer"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.ResumeLayout(False)
        Me.InfoPanel.ResumeLayout(False)
        Me.ControlPanel.ResumeLayout(False)
        Me.ControlPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents Counterlbl As System.Windows.Forms.Label
    Friend WithEvents TimesFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ControlPanel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Inspectioncmb As System.Windows.Forms.ComboBox
    Friend WithEvents Resetbtn As System.Windows.Forms.Button
    Friend WithEvents Countdownsoundchk As System.Windows.Forms.CheckBox
    Friend WithEvents Countdownchk As System.Windows.Forms.CheckBox
    Friend WithEvents Avtwentylbl As System.Windows.Forms.Label
    Friend WithEvents Avtenlbl As System.Windows.Forms.Label
    Friend WithEvents Avfivelbl As System.Windows.Forms.Label
    Friend WithEvents Totalavlbl As System.Windows.Forms.Label
    Friend WithEvents Numsolveslbl As System.Windows.Forms.Label
    Friend WithEvents Statuslbl As System.Windows.Forms.Label
    Friend WithEvents Bestlbl As System.Windows.Forms.Label
    Friend WithEvents DownTimer As System.Windows.Forms.Timer
    Friend WithEvents ThemesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PeldeRioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Scramblelbl As System.Windows.Forms.Label
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
