''' <summary>
''' Collects a theme's name, author, background, timer font and colours from the user, and builds a
''' Theme from them when OK is pressed. If a Theme is placed in ThemeLoad before the form loads, the
''' same fields are filled from it instead. The background options panel is rebuilt in code whenever
''' the background type changes. Every later step finds those controls by their Name, so the names
''' tie the builders, the preview painters, Load and the OK handler together. Gradient previews are
''' repainted into a fresh bitmap on each colour, type or direction change. The chosen timer font
''' size is kept apart from the small preview label and is only joined back to the font when the
''' theme is built.
''' </summary>
Public Class AddThemeDialog
    'Having a limit on the maximum font size with the DisplayControls is a good thing, as if the font becomes too big, it would stop being visible. However, if applied Universally throughout the app, then even a theme font size can't go above the max - so here the font size of the preview Label is set and the 'actual' font size is stored and set to the Timer. Thus, the preview font is suitably sized and the actual font size of the various timer labels is as requested by the user.
    Dim TimerFontSize As Single

#Region "Preview/Edit Command"
    ''' <summary>
    ''' Used both for input and for output. When it is set before the form loads, Load fills every
    ''' field from it for editing. When OK succeeds it is replaced by the newly built Theme. If
    ''' building throws, it keeps whatever it held before, so the caller must check DialogResult
    ''' before reading it.
    ''' </summary>
    Public ThemeLoad As Theme
#End Region

#Region "OK Button"
    ''' <summary>
    ''' Checks run in order and stop at the first failure. Each failure shows a message and leaves
    ''' the dialog open with focus on the field to fix. Only when all checks pass is a Theme built;
    ''' DialogResult then becomes OK, or Abort if building throws.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'If the Theme name pasted in is blank, display an error message
        If Me.ThemeNametxt.Text = "" Then
            MessageBox.Show("Please specify a name for the theme.", "Theme Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ThemeNametxt.Focus()
        ElseIf Me.Authortxt.Text = "" Then
            MessageBox.Show("Please specify an Author name.", "Theme Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Authortxt.Focus()
            'if the Image backgroundtype is selected and the image file location is "" and the Image property is nothing, then throw an error
        ElseIf Me.BackgroundTypeComboBox.SelectedIndex = 2 AndAlso ((DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).Image Is Nothing) And (DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation = "")) Then
            MessageBox.Show("Please select an image for the background,", "Theme Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Create the new theme
            Try
                'Create the object
                Dim CreatingTheme As New Theme
                'Set the name
                CreatingTheme.Name = Me.ThemeNametxt.Text
                CreatingTheme.Author = Me.Authortxt.Text

                Dim NewBackground As Background

                ' Each case reads controls made by the matching Set...Controls method. The index
                ' and the panel contents agree only because SelectedIndexChanged rebuilt the panel
                ' for the current index. A box gradient is given Horizontal as a fixed direction,
                ' since the direction combo is hidden for that type.
                Select Case Me.BackgroundTypeComboBox.SelectedIndex
                    Case 0 'Solid Colour
                        NewBackground = New SolidColour(Me.BackgroundOptions.Controls("SolidColourPbox").BackColor)
                    Case 1 'Gradient
                        'Check which type of gradient is selected
                        If Me.BackgroundOptions.Controls("GradientTypeCMB").Text = "Linear" Then
                            'A linear gradient
                            NewBackground = New GradientBackground(Me.BackgroundOptions.Controls("Col1Picturebox").BackColor, Me.BackgroundOptions.Controls("Col2Picturebox").BackColor, GradientBackground.GType.Linear, GetLinearDirection)
                        Else
                            'A Box gradient
                            NewBackground = New GradientBackground(Me.BackgroundOptions.Controls("Col1Picturebox").BackColor, Me.BackgroundOptions.Controls("Col2Picturebox").BackColor, GradientBackground.GType.Box, Drawing2D.LinearGradientMode.Horizontal)
                        End If
                    Case 2 'Image
                        ' A browsed file is read fresh from disk and takes precedence over any
                        ' Image already shown. Otherwise the Image from the loaded theme is
                        ' reused, since Load clears ImageLocation for it.
                        If DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation <> "" Then
                            NewBackground = New ImageBackground(Image.FromFile(DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation), GetCustomImageLayoutMode)
                        Else
                            NewBackground = New ImageBackground(DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).Image, GetCustomImageLayoutMode)
                        End If
                    Case Else
                        'This should basically never happen - defaults to a plain white background - in theory never needed
                        NewBackground = New SolidColour(Color.White)
                End Select
                CreatingTheme.BackgroundI = NewBackground
                ' A size of zero means nothing was ever stored. The timer then falls back to 72,
                ' the same default Load gives a new theme.
                If Me.TimerFontSize = 0 Then Me.TimerFontSize = 72

                ' The preview label supplies family, style, unit and character set, but its own
                ' size is only for display; TimerFontSize supplies the real size. For example, a
                ' 96 point choice shows at 12 in the preview and reaches the theme as 96.
                CreatingTheme.TimerFont = New Font(Me.PFontlbl.Font.FontFamily, Me.TimerFontSize, Me.PFontlbl.Font.Style, Me.PFontlbl.Font.Unit, Me.PFontlbl.Font.GdiCharSet)
                CreatingTheme.TimerColor = Me.PTColorpbox.BackColor
                ' The order is three, two, one, matching the indices 0, 1 and 2 that Load reads
                ' back from CountDownColours.
                CreatingTheme.CountDownColours = {Me.PThreelbl.ForeColor, Me.PTwolbl.ForeColor, Me.POnelbl.ForeColor}

                'The theme was created with no errors, so set it to the property, and return ok to the parent dialog
                Me.ThemeLoad = CreatingTheme
            Catch ex As Exception
                MessageBox.Show("There was an error creating the Theme file. Please try again; if the error persists please look at the documentation.", "Error Creating Theme", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The exception message is appended, not overwritten, to ErrorLog.txt in the
                ' user's application data folder, so earlier entries are kept.
                My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\ErrorLog.txt", ex.Message, True)
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                ' Exit Sub keeps the code after the Try block from replacing Abort with OK.
                Exit Sub
            End Try

            ' Reached only when the Try block finished, so ThemeLoad already holds the new theme
            ' for the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

#Region "Cancel Button"
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leaves ThemeLoad untouched, so a caller that passed a theme in still sees the
        ' original.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Add Theme Dialog Load"
    ''' <summary>
    ''' Runs before the form is shown. Both branches set the background type index first, so the
    ''' handler builds the named option controls before anything tries to fill them.
    ''' </summary>
    Private Sub AddThemeDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'If the theme load is nothing, default all the values
        If Me.ThemeLoad Is Nothing Then
            Me.ThemeNametxt.Text = ""
            Me.Authortxt.Text = ""
            Me.BackgroundOptions.Controls.Clear()
            'If the drop down menu is also nothing, set the selected index to 0,
            'otherwise (and something is selected), keeping it either one stop early or 1 after will generate all controls.
            If Me.BackgroundTypeComboBox.Text = "" Then
                Me.BackgroundTypeComboBox.SelectedIndex = 0
            ElseIf Me.BackgroundTypeComboBox.SelectedIndex = 0 Then
                ' Setting SelectedIndex to the value it already has raises no
                ' SelectedIndexChanged. The handler is therefore called directly, to rebuild the
                ' controls the panel lost in the Clear above.
                Me.BackgroundTypeComboBox_SelectedIndexChanged(Me, e)
            Else
                'Changing the selected index raises SelectedIndexChanged, which adds the controls for case 0
                Me.BackgroundTypeComboBox.SelectedIndex = 0
            End If
            ' The preview starts at 10 points while the real timer size below starts at 72; the
            ' two values are kept separate throughout the dialog.
            Me.PFontlbl.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular, GraphicsUnit.Point)
            Me.PTColorpbox.BackColor = Color.Black
            Me.PThreelbl.ForeColor = Color.Red
            Me.PTwolbl.ForeColor = Color.Red
            Me.POnelbl.ForeColor = Color.Yellow
            Me.ThreeColourlbl.Text = "Red"
            Me.TwoColourlbl.Text = "Red"
            Me.OneColourlbl.Text = "Yellow"
            Me.PTColourNamelbl.Text = "Black"
            Me.TimerFontSize = 72
            ' Enabled is set in both branches, so a state left by an earlier load of this form
            ' does not carry over.
            Me.Authortxt.Enabled = True
        Else
            'The theme needs to be loaded; load each part of the Theme into the Dialog.
            Me.ThemeNametxt.Text = Me.ThemeLoad.Name
            Me.Authortxt.Text = Me.ThemeLoad.Author
            ' Only the author box is locked by this flag; the name and all other fields stay
            ' editable.
            If Me.ThemeLoad.IsAuthorEditable Then
                Me.Authortxt.Enabled = True
            Else
                Me.Authortxt.Enabled = False
            End If
            'Set and add the background options (on background change)
            If Me.ThemeLoad.BackgroundType Is GetType(SolidColour) Then
                Me.BackgroundTypeComboBox.SelectedIndex = 0
                Dim SC As SolidColour = CType(Me.ThemeLoad.BackgroundI, SolidColour)
                Me.BackgroundOptions.Controls("SolidColourPbox").BackColor = SC.BackgroundColour
                ' ToKnownColor returns 0 for a colour that is not a named known colour, and 0 has
                ' no enum name, so ToString gives "0" and IsNumeric is true. Such colours are
                ' shown as ARGB numbers instead of a name. For example, Color.FromArgb(255, 0, 0)
                ' shows as "255,255,0,0" even though it looks like Red.
                If IsNumeric(SC.BackgroundColour.ToKnownColor.ToString) Then
                    Me.BackgroundOptions.Controls("ColourNamelbl").Text = "Colour Value ARGB:" & vbNewLine & ProcessColour(SC.BackgroundColour)
                Else
                    Me.BackgroundOptions.Controls("ColourNamelbl").Text = "Colour Name: " & SC.BackgroundColour.ToKnownColor.ToString
                End If
            ElseIf Me.ThemeLoad.BackgroundType Is GetType(GradientBackground) Then
                Me.BackgroundTypeComboBox.SelectedIndex = 1
                Dim GB As GradientBackground = CType(Me.ThemeLoad.BackgroundI, GradientBackground)
                ' For a box gradient the colours and labels are filled before GradientTypeCMB is
                ' switched to Box. That index change raises the handler that hides the direction
                ' controls and paints the preview from these colours.
                If GB.GradientType = GradientBackground.GType.Box Then
                    Me.BackgroundOptions.Controls("Col1Picturebox").BackColor = GB.Colour1
                    Me.BackgroundOptions.Controls("Col2Picturebox").BackColor = GB.Colour2
                    Me.BackgroundOptions.Controls("DescriptionlblCol1").Text = If(IsNumeric(GB.Colour1.ToKnownColor.ToString), ProcessColour(GB.Colour1), GB.Colour1.ToKnownColor.ToString)
                    Me.BackgroundOptions.Controls("DescriptionlblCol2").Text = If(IsNumeric(GB.Colour2.ToKnownColor.ToString), ProcessColour(GB.Colour2), GB.Colour2.ToKnownColor.ToString)
                    DirectCast(Me.BackgroundOptions.Controls("GradientTypeCMB"), ComboBox).SelectedIndex = 1
                Else
                    Me.BackgroundOptions.Controls("Col1Picturebox").BackColor = GB.Colour1
                    If IsNumeric(Me.BackgroundOptions.Controls("Col1Picturebox").BackColor.ToKnownColor.ToString) Then
                        Me.BackgroundOptions.Controls("DescriptionlblCol1").Text = ProcessColour(Me.BackgroundOptions.Controls("Col1Picturebox").BackColor)
                    Else
                        Me.BackgroundOptions.Controls("DescriptionlblCol1").Text = Me.BackgroundOptions.Controls("Col1Picturebox").BackColor.ToKnownColor.ToString
                    End If
                    Me.BackgroundOptions.Controls("Col2Picturebox").BackColor = GB.Colour2
                    If IsNumeric(Me.BackgroundOptions.Controls("Col2Picturebox").BackColor.ToKnownColor.ToString) Then
                        Me.BackgroundOptions.Controls("DescriptionlblCol2").Text = ProcessColour(Me.BackgroundOptions.Controls("Col2Picturebox").BackColor)
                    Else
                        Me.BackgroundOptions.Controls("DescriptionlblCol2").Text = Me.BackgroundOptions.Controls("Col2Picturebox").BackColor.ToKnownColor.ToString
                    End If
                    ' The direction combo starts at Horizontal after the panel is built, so
                    ' selecting index 0 raises no event and the preview is repainted by an
                    ' explicit call. The other three indices raise SelectedIndexChanged, which
                    ' repaints through the same handler.
                    Select Case GB.GradientDirection
                        Case Drawing2D.LinearGradientMode.Horizontal
                            DirectCast(Me.BackgroundOptions.Controls("DirectionCMB"), ComboBox).SelectedIndex = 0
                            ChangeLinearGradientDirection(Me, e)
                        Case Drawing2D.LinearGradientMode.Vertical
                            DirectCast(Me.BackgroundOptions.Controls("DirectionCMB"), ComboBox).SelectedIndex = 1
                        Case Drawing2D.LinearGradientMode.ForwardDiagonal
                            DirectCast(Me.BackgroundOptions.Controls("DirectionCMB"), ComboBox).SelectedIndex = 2
                        Case Drawing2D.LinearGradientMode.BackwardDiagonal
                            DirectCast(Me.BackgroundOptions.Controls("DirectionCMB"), ComboBox).SelectedIndex = 3
                    End Select
                    ' GradientTypeCMB is already Linear after the build, so this raises no event
                    ' and the direction controls stay visible.
                    DirectCast(Me.BackgroundOptions.Controls("GradientTypeCMB"), ComboBox).SelectedIndex = 0
                End If
            ElseIf Me.ThemeLoad.BackgroundType Is GetType(ImageBackground) Then
                Me.BackgroundTypeComboBox.SelectedIndex = 2

                Dim PictureB As PictureBox = DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox)
                ' ImageLocation is cleared so that OK takes the theme's in-memory Image rather
                ' than loading a file.
                PictureB.ImageLocation = ""
                PictureB.Image = CType(Me.ThemeLoad.BackgroundI, ImageBackground).BackgroundImage
                ' SetCustomImageLayoutMode depends on the layout combo created by the index change
                ' above. Layouts it does not list leave the default Stretch selected.
                SetCustomImageLayoutMode(Me.ThemeLoad.BackgroundI.BackgroundImageLayout)
            End If

            ' The preview is fixed at 12 points while the real size is held in TimerFontSize for
            ' OK and for the font dialog.
            Me.PFontlbl.Font = New Font(Me.ThemeLoad.TimerFont.FontFamily, 12, Me.ThemeLoad.TimerFont.Style, Me.ThemeLoad.TimerFont.Unit)
            Me.TimerFontSize = Me.ThemeLoad.TimerFont.Size
            Me.PTColorpbox.BackColor = Me.ThemeLoad.TimerColor
            If IsNumeric(Me.ThemeLoad.TimerColor.ToKnownColor.ToString) Then
                Me.PTColourNamelbl.Text = ProcessColour(Me.ThemeLoad.TimerColor)
            Else
                Me.PTColourNamelbl.Text = Me.ThemeLoad.TimerColor.ToKnownColor.ToString
            End If
            'As the countdown colours property in the Theme is an array, its in the same order as the three, two, one -> i.e. 3, 2 ,1 ,3, 2, 1 etc.
            Me.PThreelbl.ForeColor = Me.ThemeLoad.CountDownColours(0)
            Me.PTwolbl.ForeColor = Me.ThemeLoad.CountDownColours(1)
            ' These three reads need CountDownColours to hold at least three entries; a shorter
            ' array throws here during Load.
            Me.POnelbl.ForeColor = Me.ThemeLoad.CountDownColours(2)

            'Display a user-friendly version of the colour on the form
            'Get what the KnownColor of the colour is as a string
            If IsNumeric(Me.PThreelbl.ForeColor.ToKnownColor.ToString) Then
                Me.ThreeColourlbl.Text = ProcessColour(Me.PThreelbl.ForeColor)
            Else
                Me.ThreeColourlbl.Text = Me.PThreelbl.ForeColor.ToKnownColor.ToString
            End If
            If IsNumeric(Me.PTwolbl.ForeColor.ToKnownColor.ToString) Then
                Me.TwoColourlbl.Text = ProcessColour(Me.PTwolbl.ForeColor)
            Else
                Me.TwoColourlbl.Text = Me.PTwolbl.ForeColor.ToKnownColor.ToString
            End If
            If IsNumeric(Me.POnelbl.ForeColor.ToKnownColor.ToString) Then
                Me.OneColourlbl.Text = ProcessColour(Me.POnelbl.ForeColor)
            Else
                Me.OneColourlbl.Text = Me.POnelbl.ForeColor.ToKnownColor.ToString
            End If
        End If
    End Sub
#End Region

#Region "BackgroundType Changed"
    ''' <summary>
    ''' Any index other than 0, 1 or 2, including -1 when nothing is selected, leaves the panel
    ''' untouched. Each case clears the panel first, so only one type's controls exist and lookups
    ''' by name find the right ones.
    ''' </summary>
    Private Sub BackgroundTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundTypeComboBox.SelectedIndexChanged
        '0 -> Colour selection; 1 -> Gradient selection; 2 -> image selection
        Select Case Me.BackgroundTypeComboBox.SelectedIndex
            Case 0
                'Need to display a panel with one picture box to show the colour, a combo box (or ability to change colour), the name of the colour, and a
                'solid colour
                Me.BackgroundOptions.Controls.Clear()
                SetSolidColourControls()
            Case 1
                'Need to display linear or Box gradient option and, depending on which is selected, either use 2 boxes to select colour or box gradient
                'option and 2 boxes.
                Me.BackgroundOptions.Controls.Clear()
                SetGradientColourControls()
            Case 2
                'Needs to display textboxes and a Open FileDialog to select the image, and a third image to display a preview. Need to deal with the
                'FileDialog.
                Me.BackgroundOptions.Controls.Clear()
                SetImageControls()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the solid colour options. The Name values SolidColourPbox and ColourNamelbl are what
    ''' Load, OK and the change handler look up, so renaming one breaks those lookups.
    ''' </summary>
    Private Sub SetSolidColourControls()
        'Firstly generate the background colour picture box
        Dim BackColourPicturebox As New PictureBox
        BackColourPicturebox.Size = New Size(80, 80)
        BackColourPicturebox.Location = New Point(5, 30)
        BackColourPicturebox.BackColor = Color.White
        BackColourPicturebox.Name = "SolidColourPbox"
        BackColourPicturebox.BorderStyle = BorderStyle.FixedSingle

        'Create the label with the descriptive colour name
        Dim DescriptionLbl As New Label
        DescriptionLbl.Location = New Point(2, 3)
        ' With the starting White swatch this reads "Colour Name: White".
        DescriptionLbl.Text = "Colour Name: " & BackColourPicturebox.BackColor.ToKnownColor.ToString
        DescriptionLbl.Name = "ColourNamelbl"
        DescriptionLbl.AutoSize = True

        'Create the button used to change the colour
        Dim ChangeButton As New Button
        ChangeButton.Location = New Point(100, 50)
        ChangeButton.Text = "Change ..."

        ' The handler is attached in code because the button is created in code. Each rebuild
        ' makes a new button with its own handler.
        AddHandler ChangeButton.Click, AddressOf SolidChangeColorClick

        'Assign the object to the background options panel
        Me.BackgroundOptions.Controls.Add(BackColourPicturebox)
        Me.BackgroundOptions.Controls.Add(DescriptionLbl)
        Me.BackgroundOptions.Controls.Add(ChangeButton)
    End Sub

    ''' <summary>
    ''' Updates the swatch and its label; nothing changes when the dialog is cancelled. The label
    ''' uses the same known-name or ARGB choice as Load.
    ''' </summary>
    Private Sub SolidChangeColorClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BackgroundOptions.Controls("SolidColourPbox").BackColor = Me.ColorDialog.Color

            If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                Me.BackgroundOptions.Controls("ColourNamelbl").Text = "Colour Value ARGB:" & vbNewLine & ProcessColour(Me.ColorDialog.Color)
            Else
                Me.BackgroundOptions.Controls("ColourNamelbl").Text = "Colour Name: " & Me.ColorDialog.Color.ToKnownColor.ToString
            End If
        End If
    End Sub

    Private Sub SetGradientColourControls()
        'Linear label
        Dim GradientTypeLbl As New Label
        GradientTypeLbl.Text = "Gradient Type:"
        GradientTypeLbl.Location = New Point(0, 5)

        'Gradient Type Combo box
        Dim GradientCMB As New ComboBox
        GradientCMB.Location = New Point(100, 0)
        GradientCMB.Width = 195
        GradientCMB.DropDownStyle = ComboBoxStyle.DropDownList
        GradientCMB.Name = "GradientTypeCMB"

        With GradientCMB
            .Items.Add("Linear")
            .Items.Add("Box")
            ' The index is set before the handler is attached and before the controls are added to
            ' the panel. This way no SelectedIndexChanged runs while the named controls it looks
            ' up do not yet exist.
            .SelectedIndex = 0
        End With

        AddHandler GradientCMB.SelectedIndexChanged, AddressOf GradientTypeCmbSelectedIndexChanged

        'Direction Label
        Dim DirectionLbl As New Label
        DirectionLbl.Text = "Direction:"
        DirectionLbl.Location = New Point(0, 95)
        ' The type handler finds this label by Name to hide or show it along with DirectionCMB.
        DirectionLbl.Name = "Directionlbl"

        'Direction combo box
        Dim DirectionCMB As New ComboBox
        DirectionCMB.Location = New Point(100, 90)
        DirectionCMB.DropDownStyle = ComboBoxStyle.DropDownList
        DirectionCMB.Width = 195
        DirectionCMB.Name = "DirectionCMB"
        With DirectionCMB
            .Items.AddRange({"Horizontal", "Vertical", "ForwardDiagonal", "BackwardDiagonal"})
            .SelectedIndex = 0
        End With
        ' Attached after SelectedIndex is set, for the same reason as the gradient type combo.
        AddHandler DirectionCMB.SelectedIndexChanged, AddressOf ChangeLinearGradientDirection

        'Col 1 label
        Dim Col1Lbl As New Label
        Col1Lbl.Text = "Colour 1:"
        Col1Lbl.Location = New Point(0, 30)

        'Col 2 label
        Dim Col2Lbl As New Label
        Col2Lbl.Text = "Colour 2:"
        Col2Lbl.Location = New Point(0, 60)

        'Colour 1 Picture box
        Dim Col1Pbox As New PictureBox
        Col1Pbox.Size = New Size(20, 20)
        Col1Pbox.Location = New Point(100, 30)
        ' The default black to white matches the preview drawn at the end of this method and the
        ' description labels "Black" and "White".
        Col1Pbox.BackColor = Color.Black
        Col1Pbox.Name = "Col1Picturebox"

        'Colour 2 Picture box
        Dim Col2Pbox As New PictureBox
        Col2Pbox.Size = New Size(20, 20)
        Col2Pbox.Location = New Point(100, 60)
        Col2Pbox.BackColor = Color.White
        Col2Pbox.Name = "Col2Picturebox"

        'Col 1 Description label
        Dim Col1DescriptionLbl As New Label
        Col1DescriptionLbl.Text = Col1Pbox.BackColor.ToKnownColor.ToString
        Col1DescriptionLbl.Location = New Point(130, 32)
        Col1DescriptionLbl.Name = "DescriptionlblCol1"

        'Col 2 Description label
        Dim Col2DescriptionLbl As New Label
        Col2DescriptionLbl.Text = Col2Pbox.BackColor.ToKnownColor.ToString
        Col2DescriptionLbl.Location = New Point(130, 62)
        Col2DescriptionLbl.Name = "DescriptionlblCol2"

        'Change Col 1 Button
        Dim Change1Button As New Button
        Change1Button.Text = "Change ..."
        Change1Button.Location = New Point(220, 30)
        ' Both buttons share GradientChangeColorClick, which tells them apart by these Name
        ' values.
        Change1Button.Name = "ChangebtnCol1"
        AddHandler Change1Button.Click, AddressOf GradientChangeColorClick

        'Change Col 2 Button
        Dim Change2Button As New Button
        Change2Button.Text = "Change ..."
        Change2Button.Location = New Point(220, 60)
        Change2Button.Name = "ChangebtnCol2"
        AddHandler Change2Button.Click, AddressOf GradientChangeColorClick

        'Preview label
        Dim PreviewLbl As New Label
        PreviewLbl.Text = "Preview:"
        PreviewLbl.Location = New Point(320, 10)

        'Preview picturebox
        Dim PreviewPbox As New PictureBox
        PreviewPbox.Size = New Size(80, 80)
        PreviewPbox.Location = New Point(320, 20)
        PreviewPbox.Name = "GradientPreviewBox"

        ' The controls must be added before drawing, because GetPBoxGraphicsObject looks up
        ' GradientPreviewBox in the panel.
        Me.BackgroundOptions.Controls.AddRange({GradientTypeLbl, GradientCMB, Col1Lbl, Col2Lbl, Col1Pbox, Col2Pbox, Change1Button, Change2Button, Col1DescriptionLbl, Col2DescriptionLbl, DirectionLbl, DirectionCMB, PreviewLbl, PreviewPbox})

        'Draw a default gradient preview
        Dim Area As New RectangleF(0, 0, 80, 80)
        ' The direction comes from DirectionCMB, already Horizontal here. The Using block disposes
        ' the Graphics and brush, but the bitmap stays with the picture box.
        Using G As Graphics = GetPBoxGraphicsObject(), GradientBrush As New Drawing2D.LinearGradientBrush(Area, Color.Black, Color.White, GetLinearDirection)
            G.FillRectangle(GradientBrush, Area)
        End Using
    End Sub

    ''' <summary>
    ''' Formats a colour as decimal alpha, red, green and blue joined by commas. It is used wherever
    ''' a colour has no known name to show.
    ''' </summary>
    Function ProcessColour(ByVal KColour As Color) As String
        Dim FormatString As String = "{0},{1},{2},{3}"
        Dim ColourParts(3) As Object
        ' ColourParts(3) declares four elements, indices 0 to 3, one for each of A, R, G and B.
        ' Opaque red comes out as "255,255,0,0", alpha first.
        ColourParts(0) = KColour.A
        ColourParts(1) = KColour.R
        ColourParts(2) = KColour.G
        ColourParts(3) = KColour.B
        Return String.Format(FormatString, ColourParts)
    End Function

    ''' <summary>
    ''' Reads the sender's text so it reflects the new selection. Linear shows the direction
    ''' controls and repaints with the current direction; Box hides them and paints a centre-out
    ''' gradient.
    ''' </summary>
    Private Sub GradientTypeCmbSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If DirectCast(sender, ComboBox).Text = "Linear" Then
            'Display linear options
            Me.BackgroundOptions.Controls("Directionlbl").Visible = True
            Me.BackgroundOptions.Controls("DirectionCMB").Visible = True
            Dim Area As New RectangleF(0, 0, 80, 80)
            Using G As Graphics = GetPBoxGraphicsObject(), GradientBrush As New Drawing2D.LinearGradientBrush(Area, Me.BackgroundOptions.Controls("Col1Picturebox").BackColor, Me.BackgroundOptions.Controls("Col2Picturebox").BackColor, GetLinearDirection)
                G.FillRectangle(GradientBrush, Area)
            End Using

        Else
            'Display Box/centre controls
            'Hide direction controls
            Me.BackgroundOptions.Controls("Directionlbl").Visible = False
            Me.BackgroundOptions.Controls("DirectionCMB").Visible = False
            ' PathGradientBrush over the 80 by 80 square blends from Colour 1 at the centre to
            ' Colour 2 at the edges. The single SurroundColors entry applies to every point of the
            ' path.
            Using G As Graphics = GetPBoxGraphicsObject(), GP As New Drawing2D.GraphicsPath
                GP.AddRectangle(New Rectangle(0, 0, 80, 80))
                Using PGB As New Drawing2D.PathGradientBrush(GP)
                    PGB.CenterColor = Me.BackgroundOptions.Controls("Col1Picturebox").BackColor
                    PGB.SurroundColors = {Me.BackgroundOptions.Controls("Col2Picturebox").BackColor}
                    G.FillPath(PGB, GP)
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Cancelling leaves both colours unchanged. Any sender not named ChangebtnCol1 updates Colour
    ''' 2.
    ''' </summary>
    Private Sub GradientChangeColorClick(ByVal sender As Object, ByVal e As EventArgs)
        'Change Colour 1 or Colour 2, depending on which button was clicked
        If Me.ColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DirectCast(sender, Button).Name = "ChangebtnCol1" Then
                Me.BackgroundOptions.Controls("Col1Picturebox").BackColor = Me.ColorDialog.Color
                If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                    Me.BackgroundOptions.Controls("DescriptionlblCol1").Text = ProcessColour(Me.ColorDialog.Color)
                Else
                    Me.BackgroundOptions.Controls("DescriptionlblCol1").Text = Me.ColorDialog.Color.ToKnownColor.ToString
                End If
                ' The preview is repainted with the current gradient type, so it shows the new
                ' colour at once.
                DrawPreviewGradient()
            Else
                Me.BackgroundOptions.Controls("Col2Picturebox").BackColor = Me.ColorDialog.Color
                If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                    Me.BackgroundOptions.Controls("DescriptionlblCol2").Text = ProcessColour(Me.ColorDialog.Color)
                Else
                    Me.BackgroundOptions.Controls("DescriptionlblCol2").Text = Me.ColorDialog.Color.ToKnownColor.ToString
                End If
                DrawPreviewGradient()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes a fresh bitmap sized to the preview box, puts it in the box, disposes the bitmap it
    ''' replaced, and returns a Graphics that draws on the new one. The caller owns and must dispose
    ''' the Graphics, while the box keeps the bitmap.
    ''' </summary>
    Function GetPBoxGraphicsObject() As Graphics
        'Create the reference bitmap
        Dim BM As New Bitmap(Me.BackgroundOptions.Controls("GradientPreviewBox").Width, Me.BackgroundOptions.Controls("GradientPreviewBox").Height)
        Dim Replaced As Image = DirectCast(Me.BackgroundOptions.Controls("GradientPreviewBox"), PictureBox).Image
        ' The new bitmap is assigned before the old one is disposed, so the box never holds a
        ' disposed image.
        DirectCast(Me.BackgroundOptions.Controls("GradientPreviewBox"), PictureBox).Image = BM
        If Replaced IsNot Nothing Then Replaced.Dispose() 'the bitmap of the previous preview

        'Return the graphics object
        Return Graphics.FromImage(BM)
    End Function

    ''' <summary>
    ''' Paints the same way as the type handler but reads GradientTypeCMB by name, so the colour
    ''' buttons can call it without a sender.
    ''' </summary>
    Sub DrawPreviewGradient()
        If Me.BackgroundOptions.Controls("GradientTypeCMB").Text = "Linear" Then
            Dim Area As New RectangleF(0, 0, 80, 80)
            Dim Col1 As Color = Me.BackgroundOptions.Controls("Col1Picturebox").BackColor
            Dim Col2 As Color = Me.BackgroundOptions.Controls("Col2Picturebox").BackColor
            Using G As Graphics = GetPBoxGraphicsObject(), GradientBrush As New Drawing2D.LinearGradientBrush(Area, Col1, Col2, GetLinearDirection)
                G.FillRectangle(GradientBrush, Area)
            End Using
        Else
            'Draw the Box/centre gradient
            Using G As Graphics = GetPBoxGraphicsObject(), GP As New Drawing2D.GraphicsPath
                GP.AddRectangle(New Rectangle(0, 0, 80, 80))
                Using PGB As New Drawing2D.PathGradientBrush(GP)
                    PGB.CenterColor = Me.BackgroundOptions.Controls("Col1Picturebox").BackColor
                    PGB.SurroundColors = {Me.BackgroundOptions.Controls("Col2Picturebox").BackColor}
                    G.FillPath(PGB, GP)
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Also called directly by Load for the Horizontal case, where no event would fire; sender and
    ''' e are not used.
    ''' </summary>
    Private Sub ChangeLinearGradientDirection(ByVal sender As Object, ByVal e As EventArgs)
        'Generates the linear gradient with the new linear direction
        Dim Area As New RectangleF(0, 0, 80, 80)

        Using G As Graphics = GetPBoxGraphicsObject(), GradientBrush As New Drawing2D.LinearGradientBrush(Area, Me.BackgroundOptions.Controls("Col1Picturebox").BackColor, Me.BackgroundOptions.Controls("Col2Picturebox").BackColor, GetLinearDirection)
            G.FillRectangle(GradientBrush, Area)
        End Using
    End Sub

    ''' <summary>
    ''' Maps the combo's text to a gradient mode. Empty or unmatched text, such as when nothing is
    ''' selected, falls through to Horizontal.
    ''' </summary>
    Function GetLinearDirection() As Drawing2D.LinearGradientMode
        Select Case Me.BackgroundOptions.Controls("DirectionCMB").Text
            Case "Horizontal"
                Return Drawing2D.LinearGradientMode.Horizontal
            Case "Vertical"
                Return Drawing2D.LinearGradientMode.Vertical
            Case "ForwardDiagonal"
                Return Drawing2D.LinearGradientMode.ForwardDiagonal
            Case "BackwardDiagonal"
                Return Drawing2D.LinearGradientMode.BackwardDiagonal
        End Select
        'Default response - No results? Return horizontal (the first one)
        Return Drawing2D.LinearGradientMode.Horizontal
    End Function

    ''' <summary>
    ''' Builds the image options. ImagePbox and CustomImageLayoutCMB are looked up by Name from OK,
    ''' Load, OpenImage and the layout methods.
    ''' </summary>
    Private Sub SetImageControls()
        'a description label, then the image display window and a Browse button
        Dim PreviewLbl As New Label
        PreviewLbl.Text = "Preview:"
        PreviewLbl.Location = New Point(5, 10)
        PreviewLbl.AutoSize = True

        'Preview picturebox
        Dim PreviewPbox As New PictureBox
        PreviewPbox.Size = New Size(100, 80)
        ' Zoom affects only this preview; the layout stored in the theme comes from the layout
        ' combo.
        PreviewPbox.SizeMode = PictureBoxSizeMode.Zoom
        PreviewPbox.Location = New Point(10, 25)
        PreviewPbox.Name = "ImagePbox"
        PreviewPbox.BorderStyle = BorderStyle.FixedSingle

        'Change Image Button
        Dim ImageBrowseBtn As New Button
        ImageBrowseBtn.Text = "Browse ..."
        ImageBrowseBtn.Location = New Point(120, 50)
        ImageBrowseBtn.Name = "ImageBrowsebtn"
        AddHandler ImageBrowseBtn.Click, AddressOf OpenImage

        'Layout mode label
        Dim LayoutModeLbl As New Label
        LayoutModeLbl.Text = "Image Layout Mode:"
        LayoutModeLbl.Location = New Point(220, 30)
        LayoutModeLbl.AutoSize = True

        'Layout mode combobox
        Dim LayoutModeCMB As New ComboBox
        LayoutModeCMB.Location = New Point(220, 50)
        LayoutModeCMB.Width = 150
        LayoutModeCMB.Name = "CustomImageLayoutCMB"
        LayoutModeCMB.DropDownStyle = ComboBoxStyle.DropDownList
        With LayoutModeCMB
            .Items.AddRange({"None", "Tile", "Centre", "Stretch", "Zoom"})
            ' Stretch is the default. The item order must match the indices used by
            ' SetCustomImageLayoutMode: None 0, Tile 1, Centre 2, Stretch 3, Zoom 4.
            .SelectedIndex = 3
        End With

        'Assign to Background Options Controls
        Me.BackgroundOptions.Controls.AddRange({PreviewLbl, PreviewPbox, ImageBrowseBtn, LayoutModeLbl, LayoutModeCMB})
    End Sub

    ''' <summary>
    ''' Opens in the folder of the current file with its name preset, or in the user's Pictures
    ''' folder when there is none. On OK, assigning ImageLocation makes the PictureBox load that
    ''' file, and the OK handler later reads the same path.
    ''' </summary>
    Private Sub OpenImage(ByVal sender As Object, ByVal e As EventArgs)
        Me.OpenFileDialog.Title = "Open Image"
        Me.OpenFileDialog.Filter = "Image Files|*.jpg;*.jpeg;*.png;*.gif;*.bmp"
        Dim CurrentFile As String = DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation
        ' A theme loaded for editing has an empty ImageLocation, so browsing starts in Pictures.
        If CurrentFile = "" Then
            'Use the user's pictures folder
            Me.OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            Me.OpenFileDialog.InitialDirectory = IO.Path.GetDirectoryName(CurrentFile)
            Me.OpenFileDialog.FileName = GetFileName(CurrentFile)
        End If
        If Me.OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            DirectCast(Me.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation = Me.OpenFileDialog.FileName
        End If
    End Sub

#End Region

#Region "Change Timer Font"
    ''' <summary>
    ''' The font dialog is seeded with the real TimerFontSize rather than the preview label's small
    ''' size, so the user sees and edits the actual timer size. After OK, the label shows the family
    ''' and style at 12 points while TimerFontSize takes the chosen size; for example, 48 stays 48.
    ''' </summary>
    Private Sub ChangeFontBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFontBtn.Click
        Me.FontDialog.Font = New Font(Me.PFontlbl.Font.FontFamily, Me.TimerFontSize, Me.PFontlbl.Font.Style, Me.PFontlbl.Font.Unit)
        If Me.FontDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Change the font
            Me.PFontlbl.Font = New Font(Me.FontDialog.Font.FontFamily, 12, Me.FontDialog.Font.Style, Me.FontDialog.Font.Unit, Me.FontDialog.Font.GdiCharSet, Me.FontDialog.Font.GdiVerticalFont)
            Me.TimerFontSize = Me.FontDialog.Font.Size
        End If
    End Sub
#End Region

#Region "Change Timer ForeColour"
    ''' <summary>
    ''' Seeds the dialog with the current timer colour; cancelling leaves the swatch and its label
    ''' unchanged.
    ''' </summary>
    Private Sub ChangeColourbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeColourbtn.Click
        Me.ColorDialog.Color = Me.PTColorpbox.BackColor
        If Me.ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Change the picturebox and the label
            Me.PTColorpbox.BackColor = Me.ColorDialog.Color
            If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                Me.PTColourNamelbl.Text = ProcessColour(Me.ColorDialog.Color)
            Else
                Me.PTColourNamelbl.Text = Me.ColorDialog.Color.ToKnownColor.ToString
            End If
        End If
    End Sub
#End Region

#Region "Change ThreeColour Timer BackColor"
    ''' <summary>
    ''' This colour becomes the first CountDownColours entry when OK builds the theme.
    ''' </summary>
    Private Sub Change3Colbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change3Colbtn.Click
        Me.ColorDialog.Color = Me.PThreelbl.ForeColor
        If Me.ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Change the preview label and the colour name label
            Me.PThreelbl.ForeColor = Me.ColorDialog.Color
            If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                Me.ThreeColourlbl.Text = ProcessColour(Me.ColorDialog.Color)
            Else
                Me.ThreeColourlbl.Text = Me.ColorDialog.Color.ToKnownColor.ToString
            End If
        End If
    End Sub
#End Region

#Region "Change TwoColour Timer BackColor"
    ''' <summary>
    ''' This colour becomes the second CountDownColours entry when OK builds the theme.
    ''' </summary>
    Private Sub Change2Colbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change2Colbtn.Click
        Me.ColorDialog.Color = Me.PTwolbl.ForeColor
        If Me.ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Change the preview label and the colour name label
            Me.PTwolbl.ForeColor = Me.ColorDialog.Color
            If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                Me.TwoColourlbl.Text = ProcessColour(Me.ColorDialog.Color)
            Else
                Me.TwoColourlbl.Text = Me.ColorDialog.Color.ToKnownColor.ToString
            End If
        End If
    End Sub
#End Region

#Region "Change OneColour Timer BackColor"
    ''' <summary>
    ''' This colour becomes the third CountDownColours entry when OK builds the theme.
    ''' </summary>
    Private Sub Change1Colbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change1Colbtn.Click
        Me.ColorDialog.Color = Me.POnelbl.ForeColor
        If Me.ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Change the preview label and the colour name label
            Me.POnelbl.ForeColor = Me.ColorDialog.Color
            If IsNumeric(Me.ColorDialog.Color.ToKnownColor.ToString) Then
                Me.OneColourlbl.Text = ProcessColour(Me.ColorDialog.Color)
            Else
                Me.OneColourlbl.Text = Me.ColorDialog.Color.ToKnownColor.ToString
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs once the form is visible, so focus can be taken. Selecting the whole name lets typing
    ''' replace a loaded name at once.
    ''' </summary>
    Private Sub AddThemeDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.ThemeNametxt.Focus()
        Me.ThemeNametxt.SelectAll()
    End Sub

#Region "Methods to convert internal properties into Custom Images"
    ''' <summary>
    ''' Maps the combo text to ImageLayout, with the item "Centre" mapping to Center. Any other
    ''' text, including empty, gives None.
    ''' </summary>
    Private Function GetCustomImageLayoutMode() As ImageLayout
        Select Case Me.BackgroundOptions.Controls("CustomImageLayoutCMB").Text
            Case "None"
                Return ImageLayout.None
            Case "Tile"
                Return ImageLayout.Tile
            Case "Stretch"
                Return ImageLayout.Stretch
            Case "Centre"
                Return ImageLayout.Center
            Case "Zoom"
                Return ImageLayout.Zoom
            Case Else
                'default response, if none is returned
                Return ImageLayout.None
        End Select
    End Function

    ''' <summary>
    ''' The inverse of GetCustomImageLayoutMode. Each index must match the item order added in
    ''' SetImageControls.
    ''' </summary>
    Private Sub SetCustomImageLayoutMode(ByVal LayoutMode As ImageLayout)
        Dim TargetCMB As ComboBox = DirectCast(Me.BackgroundOptions.Controls("CustomImageLayoutCMB"), ComboBox)
        Select Case LayoutMode
            Case ImageLayout.Center
                TargetCMB.SelectedIndex = 2
            Case ImageLayout.None
                TargetCMB.SelectedIndex = 0
            Case ImageLayout.Stretch
                TargetCMB.SelectedIndex = 3
            Case ImageLayout.Tile
                TargetCMB.SelectedIndex = 1
            Case ImageLayout.Zoom
                TargetCMB.SelectedIndex = 4
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Splits on backslashes and returns the last piece, so "Pics\sun.png" gives "sun.png". A path
    ''' with no backslash comes back whole, and one ending in a backslash gives an empty string.
    ''' </summary>
    Private Function GetFileName(ByVal Path As String) As String
        'Takes a string file path and converts it to a string array
        Dim strArr() As String

        'Split the string wherever \ appears
        Dim separator As Char() = {"\"c}
        strArr = Path.Split(separator)

        'Return the last part - the file name
        Return strArr(strArr.GetUpperBound(0))
    End Function

End Class
