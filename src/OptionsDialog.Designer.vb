<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ShowScramblechk = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScrambleFontlbl = New System.Windows.Forms.Label()
        Me.ChangeFontbtn = New System.Windows.Forms.Button()
        Me.SaveTimeschk = New System.Windows.Forms.CheckBox()
        Me.RecordStatschk = New System.Windows.Forms.CheckBox()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(224, 136)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'ShowScramblechk
        '
        Me.ShowScramblechk.AutoSize = True
        Me.ShowScramblechk.Location = New System.Drawing.Point(12, 12)
        Me.ShowScramblechk.Name = "ShowScramblechk"
        Me.ShowScramblechk.Size = New System.Drawing.Size(97, 17)
        Me.ShowScramblechk.TabIndex = 0
        Me.ShowScramblechk.Text = "Show scramble"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Scramble font:"
        '
        'ScrambleFontlbl
        '
        Me.ScrambleFontlbl.Location = New System.Drawing.Point(94, 38)
        Me.ScrambleFontlbl.Name = "ScrambleFontlbl"
        Me.ScrambleFontlbl.Size = New System.Drawing.Size(196, 26)
        Me.ScrambleFontlbl.TabIndex = 2
        Me.ScrambleFontlbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeFontbtn
        '
        Me.ChangeFontbtn.Location = New System.Drawing.Point(296, 39)
        Me.ChangeFontbtn.Name = "ChangeFontbtn"
        Me.ChangeFontbtn.Size = New System.Drawing.Size(75, 23)
        Me.ChangeFontbtn.TabIndex = 3
        Me.ChangeFontbtn.Text = "Change ..."
        '
        'SaveTimeschk
        '
        Me.SaveTimeschk.AutoSize = True
        Me.SaveTimeschk.Location = New System.Drawing.Point(12, 76)
        Me.SaveTimeschk.Name = "SaveTimeschk"
        Me.SaveTimeschk.Size = New System.Drawing.Size(149, 17)
        Me.SaveTimeschk.TabIndex = 4
        Me.SaveTimeschk.Text = "Save times between runs"
        '
        'RecordStatschk
        '
        Me.RecordStatschk.AutoSize = True
        Me.RecordStatschk.Location = New System.Drawing.Point(12, 102)
        Me.RecordStatschk.Name = "RecordStatschk"
        Me.RecordStatschk.Size = New System.Drawing.Size(110, 17)
        Me.RecordStatschk.TabIndex = 5
        Me.RecordStatschk.Text = "Record statistics"
        '
        'OptionsDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(382, 177)
        Me.Controls.Add(Me.RecordStatschk)
        Me.Controls.Add(Me.SaveTimeschk)
        Me.Controls.Add(Me.ChangeFontbtn)
        Me.Controls.Add(Me.ScrambleFontlbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShowScramblechk)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ShowScramblechk As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ScrambleFontlbl As System.Windows.Forms.Label
    Friend WithEvents ChangeFontbtn As System.Windows.Forms.Button
    Friend WithEvents SaveTimeschk As System.Windows.Forms.CheckBox
    Friend WithEvents RecordStatschk As System.Windows.Forms.CheckBox
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog

End Class
