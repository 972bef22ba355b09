<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThemesDialog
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
        Me.ThemesList = New System.Windows.Forms.ListBox()
        Me.AddNewbtn = New System.Windows.Forms.Button()
        Me.Exportbtn = New System.Windows.Forms.Button()
        Me.Importbtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DateCreatedlbl = New System.Windows.Forms.Label()
        Me.Authorlbl = New System.Windows.Forms.Label()
        Me.Themenamelbl = New System.Windows.Forms.Label()
        Me.Deletebtn = New System.Windows.Forms.Button()
        Me.EditBtn = New System.Windows.Forms.Button()
        Me.Previewimg = New System.Windows.Forms.Panel()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Previewimg.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(545, 346)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'ThemesList
        '
        Me.ThemesList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemesList.FormattingEnabled = True
        Me.ThemesList.ItemHeight = 15
        Me.ThemesList.Location = New System.Drawing.Point(12, 38)
        Me.ThemesList.Name = "ThemesList"
        Me.ThemesList.Size = New System.Drawing.Size(277, 304)
        Me.ThemesList.Sorted = True
        Me.ThemesList.TabIndex = 1
        '
        'AddNewbtn
        '
        Me.AddNewbtn.Location = New System.Drawing.Point(13, 9)
        Me.AddNewbtn.Name = "AddNewbtn"
        Me.AddNewbtn.Size = New System.Drawing.Size(75, 23)
        Me.AddNewbtn.TabIndex = 2
        Me.AddNewbtn.Text = "Add New ..."
        Me.AddNewbtn.UseVisualStyleBackColor = True
        '
        'Exportbtn
        '
        Me.Exportbtn.Location = New System.Drawing.Point(12, 350)
        Me.Exportbtn.Name = "Exportbtn"
        Me.Exportbtn.Size = New System.Drawing.Size(75, 23)
        Me.Exportbtn.TabIndex = 4
        Me.Exportbtn.Text = "Export"
        Me.Exportbtn.UseVisualStyleBackColor = True
        '
        'Importbtn
        '
        Me.Importbtn.Location = New System.Drawing.Point(93, 350)
        Me.Importbtn.Name = "Importbtn"
        Me.Importbtn.Size = New System.Drawing.Size(75, 23)
        Me.Importbtn.TabIndex = 5
        Me.Importbtn.Text = "Import"
        Me.Importbtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(293, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Preview:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DateCreatedlbl)
        Me.GroupBox1.Controls.Add(Me.Authorlbl)
        Me.GroupBox1.Controls.Add(Me.Themenamelbl)
        Me.GroupBox1.Location = New System.Drawing.Point(295, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 125)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Information"
        '
        'DateCreatedlbl
        '
        Me.DateCreatedlbl.AutoSize = True
        Me.DateCreatedlbl.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCreatedlbl.Location = New System.Drawing.Point(6, 78)
        Me.DateCreatedlbl.Name = "DateCreatedlbl"
        Me.DateCreatedlbl.Size = New System.Drawing.Size(96, 11)
        Me.DateCreatedlbl.TabIndex = 2
        Me.DateCreatedlbl.Text = "Date Created:"
        '
        'Authorlbl
        '
        Me.Authorlbl.AutoSize = True
        Me.Authorlbl.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Authorlbl.Location = New System.Drawing.Point(48, 56)
        Me.Authorlbl.Name = "Authorlbl"
        Me.Authorlbl.Size = New System.Drawing.Size(54, 11)
        Me.Authorlbl.TabIndex = 1
        Me.Authorlbl.Text = "Author:"
        '
        'Themenamelbl
        '
        Me.Themenamelbl.AutoSize = True
        Me.Themenamelbl.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Themenamelbl.Location = New System.Drawing.Point(20, 34)
        Me.Themenamelbl.Name = "Themenamelbl"
        Me.Themenamelbl.Size = New System.Drawing.Size(82, 11)
        Me.Themenamelbl.TabIndex = 0
        Me.Themenamelbl.Text = "Theme Name:"
        '
        'Deletebtn
        '
        Me.Deletebtn.Location = New System.Drawing.Point(175, 9)
        Me.Deletebtn.Name = "Deletebtn"
        Me.Deletebtn.Size = New System.Drawing.Size(75, 23)
        Me.Deletebtn.TabIndex = 9
        Me.Deletebtn.Text = "Delete"
        Me.Deletebtn.UseVisualStyleBackColor = True
        '
        'EditBtn
        '
        Me.EditBtn.Location = New System.Drawing.Point(94, 9)
        Me.EditBtn.Name = "EditBtn"
        Me.EditBtn.Size = New System.Drawing.Size(75, 23)
        Me.EditBtn.TabIndex = 10
        Me.EditBtn.Text = "Edit"
        Me.EditBtn.UseVisualStyleBackColor = True
        '
        'Previewimg
        '
        Me.Previewimg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Previewimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previewimg.Controls.Add(Me.PreviewLabel)
        Me.Previewimg.Location = New System.Drawing.Point(295, 38)
        Me.Previewimg.Name = "Previewimg"
        Me.Previewimg.Size = New System.Drawing.Size(393, 174)
        Me.Previewimg.TabIndex = 11
        '
        'PreviewLabel
        '
        Me.PreviewLabel.BackColor = System.Drawing.Color.Transparent
        Me.PreviewLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewLabel.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewLabel.Location = New System.Drawing.Point(0, 0)
        Me.PreviewLabel.Name = "PreviewLabel"
        Me.PreviewLabel.Size = New System.Drawing.Size(391, 172)
        Me.PreviewLabel.TabIndex = 0
        Me.PreviewLabel.Text = "00:00.000"
        Me.PreviewLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThemesDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(703, 387)
        Me.Controls.Add(Me.Previewimg)
        Me.Controls.Add(Me.EditBtn)
        Me.Controls.Add(Me.Deletebtn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Importbtn)
        Me.Controls.Add(Me.Exportbtn)
        Me.Controls.Add(Me.AddNewbtn)
        Me.Controls.Add(Me.ThemesList)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ThemesDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Themes"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Previewimg.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ThemesList As System.Windows.Forms.ListBox
    Friend WithEvents AddNewbtn As System.Windows.Forms.Button
    Friend WithEvents Exportbtn As System.Windows.Forms.Button
    Friend WithEvents Importbtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateCreatedlbl As System.Windows.Forms.Label
    Friend WithEvents Authorlbl As System.Windows.Forms.Label
    Friend WithEvents Themenamelbl As System.Windows.Forms.Label
    Friend WithEvents Deletebtn As System.Windows.Forms.Button
    Friend WithEvents EditBtn As System.Windows.Forms.Button
    Friend WithEvents Previewimg As System.Windows.Forms.Panel
    Friend WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

End Class
