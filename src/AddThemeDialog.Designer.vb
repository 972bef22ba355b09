<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddThemeDialog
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ThemeNametxt = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BackgroundTypeComboBox = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Authortxt = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.BackgroundOptions = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Change1Colbtn = New System.Windows.Forms.Button
        Me.Change2Colbtn = New System.Windows.Forms.Button
        Me.PTColourNamelbl = New System.Windows.Forms.Label
        Me.OneColourlbl = New System.Windows.Forms.Label
        Me.TwoColourlbl = New System.Windows.Forms.Label
        Me.ThreeColourlbl = New System.Windows.Forms.Label
        Me.Change3Colbtn = New System.Windows.Forms.Button
        Me.POnelbl = New System.Windows.Forms.Label
        Me.PTwolbl = New System.Windows.Forms.Label
        Me.PThreelbl = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ChangeColourbtn = New System.Windows.Forms.Button
        Me.PTColorpbox = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ChangeFontBtn = New System.Windows.Forms.Button
        Me.PFontlbl = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PTColorpbox, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(316, 481)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Theme Name:"
        '
        'ThemeNametxt
        '
        Me.ThemeNametxt.Location = New System.Drawing.Point(111, 26)
        Me.ThemeNametxt.Name = "ThemeNametxt"
        Me.ThemeNametxt.Size = New System.Drawing.Size(249, 20)
        Me.ThemeNametxt.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Background Type:"
        '
        'BackgroundTypeComboBox
        '
        Me.BackgroundTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BackgroundTypeComboBox.FormattingEnabled = True
        Me.BackgroundTypeComboBox.Items.AddRange(New Object() {"Solid Colour", "Gradient", "Custom Image"})
        Me.BackgroundTypeComboBox.Location = New System.Drawing.Point(111, 92)
        Me.BackgroundTypeComboBox.Name = "BackgroundTypeComboBox"
        Me.BackgroundTypeComboBox.Size = New System.Drawing.Size(249, 21)
        Me.BackgroundTypeComboBox.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Authortxt)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.BackgroundOptions)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BackgroundTypeComboBox)
        Me.GroupBox1.Controls.Add(Me.ThemeNametxt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 267)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Background"
        '
        'Authortxt
        '
        Me.Authortxt.Location = New System.Drawing.Point(111, 59)
        Me.Authortxt.Name = "Authortxt"
        Me.Authortxt.Size = New System.Drawing.Size(249, 20)
        Me.Authortxt.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(62, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Author:"
        '
        'BackgroundOptions
        '
        Me.BackgroundOptions.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackgroundOptions.Location = New System.Drawing.Point(10, 139)
        Me.BackgroundOptions.Name = "BackgroundOptions"
        Me.BackgroundOptions.Size = New System.Drawing.Size(428, 122)
        Me.BackgroundOptions.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Change1Colbtn)
        Me.GroupBox2.Controls.Add(Me.Change2Colbtn)
        Me.GroupBox2.Controls.Add(Me.PTColourNamelbl)
        Me.GroupBox2.Controls.Add(Me.OneColourlbl)
        Me.GroupBox2.Controls.Add(Me.TwoColourlbl)
        Me.GroupBox2.Controls.Add(Me.ThreeColourlbl)
        Me.GroupBox2.Controls.Add(Me.Change3Colbtn)
        Me.GroupBox2.Controls.Add(Me.POnelbl)
        Me.GroupBox2.Controls.Add(Me.PTwolbl)
        Me.GroupBox2.Controls.Add(Me.PThreelbl)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ChangeColourbtn)
        Me.GroupBox2.Controls.Add(Me.PTColorpbox)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ChangeFontBtn)
        Me.GroupBox2.Controls.Add(Me.PFontlbl)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 285)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 187)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fonts and Colours"
        '
        'Change1Colbtn
        '
        Me.Change1Colbtn.Location = New System.Drawing.Point(214, 115)
        Me.Change1Colbtn.Name = "Change1Colbtn"
        Me.Change1Colbtn.Size = New System.Drawing.Size(75, 23)
        Me.Change1Colbtn.TabIndex = 8
        Me.Change1Colbtn.Text = "Change ..."
        Me.Change1Colbtn.UseVisualStyleBackColor = True
        '
        'Change2Colbtn
        '
        Me.Change2Colbtn.Location = New System.Drawing.Point(110, 115)
        Me.Change2Colbtn.Name = "Change2Colbtn"
        Me.Change2Colbtn.Size = New System.Drawing.Size(75, 23)
        Me.Change2Colbtn.TabIndex = 7
        Me.Change2Colbtn.Text = "Change ..."
        Me.Change2Colbtn.UseVisualStyleBackColor = True
        '
        'PTColourNamelbl
        '
        Me.PTColourNamelbl.AutoSize = True
        Me.PTColourNamelbl.Location = New System.Drawing.Point(273, 61)
        Me.PTColourNamelbl.Name = "PTColourNamelbl"
        Me.PTColourNamelbl.Size = New System.Drawing.Size(71, 13)
        Me.PTColourNamelbl.TabIndex = 14
        Me.PTColourNamelbl.Text = "[ColourName]"
        '
        'OneColourlbl
        '
        Me.OneColourlbl.AutoSize = True
        Me.OneColourlbl.Location = New System.Drawing.Point(214, 159)
        Me.OneColourlbl.Name = "OneColourlbl"
        Me.OneColourlbl.Size = New System.Drawing.Size(42, 13)
        Me.OneColourlbl.TabIndex = 13
        Me.OneColourlbl.Text = "1colour"
        '
        'TwoColourlbl
        '
        Me.TwoColourlbl.AutoSize = True
        Me.TwoColourlbl.Location = New System.Drawing.Point(110, 159)
        Me.TwoColourlbl.Name = "TwoColourlbl"
        Me.TwoColourlbl.Size = New System.Drawing.Size(42, 13)
        Me.TwoColourlbl.TabIndex = 12
        Me.TwoColourlbl.Text = "2colour"
        '
        'ThreeColourlbl
        '
        Me.ThreeColourlbl.AutoSize = True
        Me.ThreeColourlbl.Location = New System.Drawing.Point(6, 159)
        Me.ThreeColourlbl.Name = "ThreeColourlbl"
        Me.ThreeColourlbl.Size = New System.Drawing.Size(42, 13)
        Me.ThreeColourlbl.TabIndex = 11
        Me.ThreeColourlbl.Text = "3colour"
        '
        'Change3Colbtn
        '
        Me.Change3Colbtn.Location = New System.Drawing.Point(6, 115)
        Me.Change3Colbtn.Name = "Change3Colbtn"
        Me.Change3Colbtn.Size = New System.Drawing.Size(75, 23)
        Me.Change3Colbtn.TabIndex = 6
        Me.Change3Colbtn.Text = "Change ..."
        Me.Change3Colbtn.UseVisualStyleBackColor = True
        '
        'POnelbl
        '
        Me.POnelbl.AutoSize = True
        Me.POnelbl.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.POnelbl.Location = New System.Drawing.Point(214, 141)
        Me.POnelbl.Name = "POnelbl"
        Me.POnelbl.Size = New System.Drawing.Size(97, 18)
        Me.POnelbl.TabIndex = 9
        Me.POnelbl.Text = "00:01.000"
        '
        'PTwolbl
        '
        Me.PTwolbl.AutoSize = True
        Me.PTwolbl.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTwolbl.Location = New System.Drawing.Point(110, 141)
        Me.PTwolbl.Name = "PTwolbl"
        Me.PTwolbl.Size = New System.Drawing.Size(97, 18)
        Me.PTwolbl.TabIndex = 8
        Me.PTwolbl.Text = "00:02.000"
        '
        'PThreelbl
        '
        Me.PThreelbl.AutoSize = True
        Me.PThreelbl.BackColor = System.Drawing.Color.White
        Me.PThreelbl.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PThreelbl.Location = New System.Drawing.Point(6, 141)
        Me.PThreelbl.Name = "PThreelbl"
        Me.PThreelbl.Size = New System.Drawing.Size(96, 18)
        Me.PThreelbl.TabIndex = 7
        Me.PThreelbl.Text = "00:03.000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "3-2-1 Colours:"
        '
        'ChangeColourbtn
        '
        Me.ChangeColourbtn.Location = New System.Drawing.Point(304, 21)
        Me.ChangeColourbtn.Name = "ChangeColourbtn"
        Me.ChangeColourbtn.Size = New System.Drawing.Size(75, 23)
        Me.ChangeColourbtn.TabIndex = 5
        Me.ChangeColourbtn.Text = "Change ..."
        Me.ChangeColourbtn.UseVisualStyleBackColor = True
        '
        'PTColorpbox
        '
        Me.PTColorpbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PTColorpbox.Location = New System.Drawing.Point(232, 53)
        Me.PTColorpbox.Name = "PTColorpbox"
        Me.PTColorpbox.Size = New System.Drawing.Size(35, 29)
        Me.PTColorpbox.TabIndex = 4
        Me.PTColorpbox.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(229, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Timer Colour:"
        '
        'ChangeFontBtn
        '
        Me.ChangeFontBtn.Location = New System.Drawing.Point(73, 21)
        Me.ChangeFontBtn.Name = "ChangeFontBtn"
        Me.ChangeFontBtn.Size = New System.Drawing.Size(75, 23)
        Me.ChangeFontBtn.TabIndex = 4
        Me.ChangeFontBtn.Text = "Change ..."
        Me.ChangeFontBtn.UseVisualStyleBackColor = True
        '
        'PFontlbl
        '
        Me.PFontlbl.AutoSize = True
        Me.PFontlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PFontlbl.Location = New System.Drawing.Point(29, 59)
        Me.PFontlbl.Name = "PFontlbl"
        Me.PFontlbl.Size = New System.Drawing.Size(85, 16)
        Me.PFontlbl.TabIndex = 1
        Me.PFontlbl.Text = "Font Preview"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Timer Font:"
        '
        'FontDialog
        '
        Me.FontDialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!)
        Me.FontDialog.MinSize = 36
        '
        'AddThemeDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 522)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddThemeDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add New Theme"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PTColorpbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ThemeNametxt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PTColorpbox As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChangeFontBtn As System.Windows.Forms.Button
    Friend WithEvents PFontlbl As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChangeColourbtn As System.Windows.Forms.Button
    Friend WithEvents PThreelbl As System.Windows.Forms.Label
    Friend WithEvents Change3Colbtn As System.Windows.Forms.Button
    Friend WithEvents POnelbl As System.Windows.Forms.Label
    Friend WithEvents PTwolbl As System.Windows.Forms.Label
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents BackgroundOptions As System.Windows.Forms.Panel
    Friend WithEvents Authortxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ThreeColourlbl As System.Windows.Forms.Label
    Friend WithEvents OneColourlbl As System.Windows.Forms.Label
    Friend WithEvents TwoColourlbl As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PTColourNamelbl As System.Windows.Forms.Label
    Friend WithEvents Change1Colbtn As System.Windows.Forms.Button
    Friend WithEvents Change2Colbtn As System.Windows.Forms.Button

End Class
