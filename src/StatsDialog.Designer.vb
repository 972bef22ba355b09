<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatsDialog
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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.ReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Gobtn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Customrd = New System.Windows.Forms.RadioButton()
        Me.Last60rd = New System.Windows.Forms.RadioButton()
        Me.Last30rd = New System.Windows.Forms.RadioButton()
        Me.LastWeekrd = New System.Windows.Forms.RadioButton()
        Me.Closebtn = New System.Windows.Forms.Button()
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NoDatalbl = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer
        '
        Me.ReportViewer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        ReportDataSource1.Name = "TimesReport"
        ReportDataSource1.Value = Me.BindingSource
        Me.ReportViewer.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer.LocalReport.ReportEmbeddedResource = "CalreRo.CubeTimerReport.rdlc"
        Me.ReportViewer.Location = New System.Drawing.Point(12, 78)
        Me.ReportViewer.Name = "ReportViewer"
        Me.ReportViewer.ShowBackButton = False
        Me.ReportViewer.ShowDocumentMapButton = False
        Me.ReportViewer.ShowFindControls = False
        Me.ReportViewer.Size = New System.Drawing.Size(766, 460)
        Me.ReportViewer.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Gobtn)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Customrd)
        Me.GroupBox1.Controls.Add(Me.Last60rd)
        Me.GroupBox1.Controls.Add(Me.Last30rd)
        Me.GroupBox1.Controls.Add(Me.LastWeekrd)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(766, 59)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Statistics - Time Span"
        '
        'Gobtn
        '
        Me.Gobtn.Enabled = False
        Me.Gobtn.Location = New System.Drawing.Point(714, 16)
        Me.Gobtn.Name = "Gobtn"
        Me.Gobtn.Size = New System.Drawing.Size(45, 23)
        Me.Gobtn.TabIndex = 8
        Me.Gobtn.Text = "Go"
        Me.Gobtn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(536, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "to"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(341, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "From:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Location = New System.Drawing.Point(558, 17)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(150, 20)
        Me.DateTimePicker2.TabIndex = 5
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(380, 17)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 20)
        Me.DateTimePicker1.TabIndex = 4
        '
        'Customrd
        '
        Me.Customrd.AutoSize = True
        Me.Customrd.Location = New System.Drawing.Point(275, 19)
        Me.Customrd.Name = "Customrd"
        Me.Customrd.Size = New System.Drawing.Size(63, 17)
        Me.Customrd.TabIndex = 3
        Me.Customrd.TabStop = True
        Me.Customrd.Text = "Custom:"
        Me.Customrd.UseVisualStyleBackColor = True
        '
        'Last60rd
        '
        Me.Last60rd.AutoSize = True
        Me.Last60rd.Location = New System.Drawing.Point(182, 19)
        Me.Last60rd.Name = "Last60rd"
        Me.Last60rd.Size = New System.Drawing.Size(87, 17)
        Me.Last60rd.TabIndex = 2
        Me.Last60rd.TabStop = True
        Me.Last60rd.Text = "Last 60 Days"
        Me.Last60rd.UseVisualStyleBackColor = True
        '
        'Last30rd
        '
        Me.Last30rd.AutoSize = True
        Me.Last30rd.Location = New System.Drawing.Point(89, 19)
        Me.Last30rd.Name = "Last30rd"
        Me.Last30rd.Size = New System.Drawing.Size(87, 17)
        Me.Last30rd.TabIndex = 1
        Me.Last30rd.TabStop = True
        Me.Last30rd.Text = "Last 30 Days"
        Me.Last30rd.UseVisualStyleBackColor = True
        '
        'LastWeekrd
        '
        Me.LastWeekrd.AutoSize = True
        Me.LastWeekrd.Location = New System.Drawing.Point(6, 19)
        Me.LastWeekrd.Name = "LastWeekrd"
        Me.LastWeekrd.Size = New System.Drawing.Size(77, 17)
        Me.LastWeekrd.TabIndex = 0
        Me.LastWeekrd.TabStop = True
        Me.LastWeekrd.Text = "Last Week"
        Me.LastWeekrd.UseVisualStyleBackColor = True
        '
        'Closebtn
        '
        Me.Closebtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Closebtn.Location = New System.Drawing.Point(703, 544)
        Me.Closebtn.Name = "Closebtn"
        Me.Closebtn.Size = New System.Drawing.Size(75, 23)
        Me.Closebtn.TabIndex = 3
        Me.Closebtn.Text = "Close"
        Me.Closebtn.UseVisualStyleBackColor = True
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(CalreRo.TimesReport)
        '
        'NoDatalbl
        '
        Me.NoDatalbl.AutoSize = True
        Me.NoDatalbl.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoDatalbl.Location = New System.Drawing.Point(275, 200)
        Me.NoDatalbl.Name = "NoDatalbl"
        Me.NoDatalbl.Size = New System.Drawing.Size(215, 25)
        Me.NoDatalbl.TabIndex = 4
        Me.NoDatalbl.Text = "No Data To Display"
        '
        'StatsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(790, 579)
        Me.Controls.Add(Me.Closebtn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ReportViewer)
        Me.Controls.Add(Me.NoDatalbl)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(796, 605)
        Me.Name = "StatsDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistics"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Last60rd As System.Windows.Forms.RadioButton
    Friend WithEvents Last30rd As System.Windows.Forms.RadioButton
    Friend WithEvents LastWeekrd As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Customrd As System.Windows.Forms.RadioButton
    Friend WithEvents Closebtn As System.Windows.Forms.Button
    Friend WithEvents Gobtn As System.Windows.Forms.Button
    Friend WithEvents NoDatalbl As System.Windows.Forms.Label
End Class
