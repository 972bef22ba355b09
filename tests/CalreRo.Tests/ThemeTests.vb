Imports System.Drawing.Drawing2D
Imports System.IO

''' <summary>
''' Exercises the themes dialog through the main menu. It covers building each background kind in
''' the add dialog; choosing, editing and deleting themes across restarts; exporting and
''' re-importing a theme; the add dialog's refusals; and what happens when the current theme file is
''' missing or the themes file cannot be written. InThemes opens the themes dialog and hands it to a
''' test's callback. AddTheme fills the add dialog the same way every time apart from the
''' background, so the timer font and colours can be checked against known values. Background reads
''' the colour the main window paints behind the timer.
''' </summary>
Public Class ThemeTests

    <Fact>
    Public Sub AddThemeDialogBuildsEachBackgroundKind()
        Dim main = StartMain()
        ' A blank 40 by 30 bitmap is saved so the picture theme's image size can be checked
        ' afterwards.
        Dim image = Path.Combine(AppData, "background.png")
        Using blank As New Bitmap(40, 30)
            blank.Save(image)
        End Using
        Dim built As Dictionary(Of String, CalreRo.Theme) = Nothing

        InThemes(main, Sub(themes)
                           ' Leaving the background type at its first item gives a solid colour
                           ' taken from this box's back colour.
                           AddTheme(themes, "Solid", Sub(add) add.BackgroundOptions.Controls("SolidColourPbox").BackColor = Color.Teal)
                           AddTheme(themes, "Linear", Sub(add)
                                                          ' Item 1 of the background type box gives a
                                                          ' GradientBackground, and item 2 gives an
                                                          ' ImageBackground, as the assertions below expect.
                                                          add.BackgroundTypeComboBox.SelectedIndex = 1
                                                          add.BackgroundOptions.Controls("Col1Picturebox").BackColor = Color.Navy
                                                          ' Item 1 of the direction box is expected to give
                                                          ' LinearGradientMode.Vertical, whose enum value is
                                                          ' 1.
                                                          DirectCast(add.BackgroundOptions.Controls("DirectionCMB"), ComboBox).SelectedIndex = 1
                                                      End Sub)
                           AddTheme(themes, "Box", Sub(add)
                                                       add.BackgroundTypeComboBox.SelectedIndex = 1
                                                       ' Only the gradient type is changed, so the Box
                                                       ' theme keeps its default colours and direction.
                                                       DirectCast(add.BackgroundOptions.Controls("GradientTypeCMB"), ComboBox).SelectedIndex = 1
                                                   End Sub)
                           AddTheme(themes, "Picture", Sub(add)
                                                           add.BackgroundTypeComboBox.SelectedIndex = 2
                                                           DirectCast(add.BackgroundOptions.Controls("ImagePbox"), PictureBox).ImageLocation = image
                                                           ' Item 1 of the layout box is expected to give
                                                           ' ImageLayout.Tile, whose enum value is also 1.
                                                           DirectCast(add.BackgroundOptions.Controls("CustomImageLayoutCMB"), ComboBox).SelectedIndex = 1
                                                       End Sub)
                           ' The themes are collected before OK, keyed by name, so they come from
                           ' the dialog's own list. Duplicate names would throw here, which the
                           ' four distinct names avoid.
                           built = themes.ThemesList.Items.OfType(Of CalreRo.Theme).ToDictionary(Function(t) t.Name)
                           ClickButton(themes, "OK")
                       End Sub)

        Assert.Equal(Color.Teal, DirectCast(built("Solid").BackgroundI, CalreRo.SolidColour).BackgroundColour)
        Dim linear = DirectCast(built("Linear").BackgroundI, CalreRo.GradientBackground)
        Assert.Equal({CalreRo.GradientBackground.GType.Linear, LinearGradientMode.Vertical}, {linear.GradientType, CType(linear.GradientDirection, Integer)})
        ' Only the first gradient colour was picked, so the second is expected to stay at its
        ' default of white.
        Assert.Equal({Color.Navy, Color.White}, {linear.Colour1, linear.Colour2})
        Assert.Equal(CalreRo.GradientBackground.GType.Box, DirectCast(built("Box").BackgroundI, CalreRo.GradientBackground).GradientType)
        Dim picture = DirectCast(built("Picture").BackgroundI, CalreRo.ImageBackground)
        Assert.Equal({ImageLayout.Tile.ToString(), "40x30"}, {picture.BackgroundImageLayout.ToString(), picture.BackgroundImage.Width & "x" & picture.BackgroundImage.Height})
        For Each theme In built.Values
            ' AddTheme chose a 12-point bold serif font, yet each theme is expected to hold it at
            ' 72 points with style 1, which is FontStyle.Bold. Only the style carries over from
            ' the chosen font, not the size.
            Assert.Equal({72.0F, 1.0F}, {theme.TimerFont.Size, CSng(theme.TimerFont.Style)})
            Assert.Equal(Color.Red, theme.TimerColor)
            ' The countdown colours are expected in the order the three labels were set:
            ' PThreelbl, PTwolbl, then POnelbl.
            Assert.Equal({Color.Blue, Color.Green, Color.Orange}, theme.CountDownColours)
        Next

        ' The picture theme was added last, and after OK the main window shows it: a tiled
        ' background, a red timer and 72-point digits.
        Assert.Equal(ImageLayout.Tile, main.SplitContainer.Panel1.BackgroundImageLayout)
        Assert.Equal(Color.Red, main.Counterlbl.ForeColor)
        Assert.Equal(72.0F, main.Counterlbl.Font.Size)
        main.Close()
    End Sub

    <Fact>
    Public Sub ChosenThemeIsAppliedAtOnceAndAfterARestart()
        Dim main = StartMain()
        InThemes(main, Sub(themes)
                           AddTheme(themes, "Sky", Sub(add) add.BackgroundOptions.Controls("SolidColourPbox").BackColor = Color.Teal)
                           ' A second theme with an existing name is expected to be listed as "Sky
                           ' (1)" and to become the selected one.
                           AddTheme(themes, "Sky", Sub(add) add.BackgroundOptions.Controls("SolidColourPbox").BackColor = Color.Maroon)
                           Assert.Equal("Sky (1)", themes.ThemesList.Text)
                           ClickButton(themes, "OK")
                       End Sub)
        ' The maroon background shows that the most recently added theme, not the first "Sky", is
        ' the one applied.
        Assert.Equal(Color.Maroon.ToArgb(), Background(main))
        Assert.Equal(Color.Red, main.Counterlbl.ForeColor)
        main = Restart()
        ' After a restart the same theme must be applied again, so the current theme is persisted.
        Assert.Equal(Color.Maroon.ToArgb(), Background(main))

        InThemes(main, Sub(themes)
                           Assert.Equal("Sky (1)", themes.ThemesList.Text)
                           ' Choose picks the first "Sky" in the list, the teal one, so the edit
                           ' dialog must open on teal and not on the current maroon theme.
                           Choose(themes, "Sky")
                           Answer(Sub() themes.EditBtn.PerformClick(),
                                  Sub(dialog)
                                      Dim edit = DirectCast(dialog, CalreRo.AddThemeDialog)
                                      Assert.Equal(Color.Teal, edit.BackgroundOptions.Controls("SolidColourPbox").BackColor)
                                      edit.ThemeNametxt.Text = "Sea"
                                      edit.BackgroundOptions.Controls("SolidColourPbox").BackColor = Color.Olive
                                      ' Renaming and recolouring in the edit dialog must change
                                      ' the chosen theme in place. After OK that edited theme is
                                      ' the one applied.
                                      ClickButton(edit, "OK")
                                  End Sub)
                           ClickButton(themes, "OK")
                       End Sub)
        Assert.Equal(Color.Olive.ToArgb(), Background(main))
        main = Restart()
        Assert.Equal(Color.Olive.ToArgb(), Background(main))

        InThemes(main, Sub(themes)
                           Assert.Equal("Sea", themes.ThemesList.Text)
                           Answer(Sub() themes.Deletebtn.PerformClick(),
                                  Sub(box)
                                      ' The confirmation message quotes the theme's name in single
                                      ' quotes, and Yes goes ahead with the deletion.
                                      Assert.Equal("Are you sure you want to delete the theme 'Sea'?", MessageText(box))
                                      ClickButton(box, "Yes")
                                  End Sub)
                           Assert.Equal({"None", "Sky (1)"}, themes.ThemesList.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                           ' Deleting the current theme moves the selection to None, whose look is
                           ' a white background and a black timer.
                           Assert.Equal("None", themes.ThemesList.Text)
                           ClickButton(themes, "OK")
                       End Sub)
        Assert.Equal(Color.White.ToArgb(), Background(main))
        Assert.Equal(Color.Black, main.Counterlbl.ForeColor)
        main.Close()
    End Sub

    <Fact>
    Public Sub ExportedThemeImportsAsTheSameThemeAndAFileWithNoThemeIsRefused()
        Dim main = StartMain()
        Dim exported = Path.Combine(AppData, "exported.rcctt")
        Dim junk = Path.Combine(AppData, "junk.rcctt")
        ' Deleting any earlier export first means the later import can only succeed on a file
        ' written by this run.
        File.Delete(exported)
        File.WriteAllText(junk, "no theme here")
        Dim original, imported As CalreRo.Theme
        Dim message As String = Nothing

        InThemes(main, Sub(themes)
                           ' A gradient background with every option left at its default is enough
                           ' for the round trip checked below.
                           AddTheme(themes, "Sky", Sub(add) add.BackgroundTypeComboBox.SelectedIndex = 1)
                           original = DirectCast(themes.ThemesList.SelectedItem, CalreRo.Theme)
                           Answer(Sub() themes.Exportbtn.PerformClick(), Sub(dialog) ChooseFile(dialog, exported, "Save"))
                           Answer(Sub() themes.Importbtn.PerformClick(),
                                  Sub(dialog) ChooseFile(dialog, junk, "Open"),
                                  Sub(box)
                                      message = MessageText(box)
                                      ClickButton(box, "OK")
                                  End Sub)
                           ' The failed import must add nothing, so the list still holds only None
                           ' and Sky.
                           Assert.Equal(2, themes.ThemesList.Items.Count)
                           Answer(Sub() themes.Importbtn.PerformClick(), Sub(dialog) ChooseFile(dialog, exported, "Open"))
                           ' An imported theme is expected at the end of the list.
                           imported = themes.ThemesList.Items.OfType(Of CalreRo.Theme).Last()
                           ClickButton(themes, "Cancel")
                       End Sub)

        Assert.StartsWith("There was an error reading the theme file.", message)
        ' The import must build a new object rather than find the one already listed, yet match it
        ' field by field.
        Assert.NotSame(original, imported)
        ' The "o" round-trip format keeps every tick of DateCreated, so any change to the creation
        ' time on export would fail here.
        Assert.Equal({original.Name, original.Author, original.DateCreated.ToString("o")}, {imported.Name, imported.Author, imported.DateCreated.ToString("o")})
        Assert.Equal({original.TimerFont, CObj(original.TimerColor)}, {imported.TimerFont, CObj(imported.TimerColor)})
        Assert.Equal(original.CountDownColours, imported.CountDownColours)
        Dim before = DirectCast(original.BackgroundI, CalreRo.GradientBackground)
        Dim after = DirectCast(imported.BackgroundI, CalreRo.GradientBackground)
        Assert.Equal({before.Colour1, before.Colour2}, {after.Colour1, after.Colour2})
        Assert.Equal(before.GradientDirection, after.GradientDirection)
        ' An imported theme's author must not be editable, unlike one made with Add New.
        Assert.False(imported.IsAuthorEditable)
        main.Close()
    End Sub

    <Fact>
    Public Sub AddThemeDialogRefusesAMissingNameAuthorOrImageAndStaysOpen()
        Dim main = StartMain()
        Dim messages As New List(Of String)
        Dim stillOpen As New List(Of Boolean)

        InThemes(main, Sub(themes)
                           Answer(Sub() themes.AddNewbtn.PerformClick(),
                                  Sub(dialog)
                                      Dim add = DirectCast(dialog, CalreRo.AddThemeDialog)
                                      ' Each refusal clicks OK, answers the error box, and records
                                      ' whether the add dialog is still visible afterwards.
                                      Dim refused = Sub()
                                                        Answer(Sub() ClickButton(add, "OK"),
                                                               Sub(box)
                                                                   messages.Add(MessageText(box))
                                                                   ClickButton(box, "OK")
                                                               End Sub)
                                                        stillOpen.Add(add.Visible)
                                                    End Sub
                                      ' The checks run in a fixed order: name first, then author,
                                      ' then image. Each call fills only what the previous refusal
                                      ' asked for.
                                      refused()
                                      add.ThemeNametxt.Text = "Picture"
                                      refused()
                                      add.Authortxt.Text = "Tester"
                                      ' Choosing the picture type without an image leaves only the
                                      ' image missing, which gives the third message.
                                      add.BackgroundTypeComboBox.SelectedIndex = 2
                                      refused()
                                      ClickButton(add, "Cancel")
                                  End Sub)
                           ' Cancelling the add dialog after the refusals must leave only None in
                           ' the list.
                           Assert.Equal({"None"}, themes.ThemesList.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                           ClickButton(themes, "Cancel")
                       End Sub)

        Assert.Equal({"Please specify a name for the theme.", "Please specify an Author name.", "Please select an image for the background,"}, messages)
        Assert.Equal({True, True, True}, stillOpen)
        main.Close()
    End Sub

    <Fact>
    Public Sub ThemesCopeWithACancelledVisitAMissingCurrentThemeAndAFailedSave()
        Dim main = StartMain()
        InThemes(main, Sub(themes)
                           ' The theme added here is discarded by Cancel, so after the restart
                           ' only "Sky" may appear besides None.
                           AddTheme(themes, "Cancelled", Sub(add) Return)
                           ClickButton(themes, "Cancel")
                       End Sub)
        InThemes(main, Sub(themes)
                           AddTheme(themes, "Sky", Sub(add) Return)
                           ClickButton(themes, "OK")
                       End Sub)
        ' With CurrentTheme.rcctt gone, the next start must fall back to None even though a saved
        ' theme still exists.
        File.Delete(Path.Combine(AppData, "CurrentTheme.rcctt"))
        main = Restart()
        InThemes(main, Sub(themes)
                           Assert.Equal({"None", "Sky"}, themes.ThemesList.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                           Assert.Equal("None", themes.ThemesList.Text)
                           ClickButton(themes, "Cancel")
                       End Sub)

        Dim saved = Path.Combine(AppData, "UserThemes.rcctt")
        Dim message As String = Nothing
        File.Delete(saved)
        ' A directory with the themes file's name makes writing that file fail. The Finally
        ' removes it so later tests can save themes again.
        Directory.CreateDirectory(saved)
        Try
            InThemes(main, Sub(themes)
                               Answer(Sub() ClickButton(themes, "OK"),
                                      Sub(box)
                                          message = MessageText(box)
                                          ClickButton(box, "OK")
                                      End Sub)
                           End Sub)
        Finally
            Directory.Delete(saved)
        End Try
        ' The save failure is reported in a message box rather than thrown out of the dialog.
        Assert.StartsWith("There was an error saving the theme file.", message)
        main.Close()
    End Sub

    Private Shared Sub InThemes(ByVal main As CalreRo.Main, ByVal answer As Action(Of CalreRo.ThemesDialog))
        ' Ui.Answer is qualified because the parameter named answer hides the shared Answer
        ' helper; Visual Basic names ignore case.
        Ui.Answer(Sub() main.ThemesToolStripMenuItem.PerformClick(), Sub(dialog) answer(DirectCast(dialog, CalreRo.ThemesDialog)))
    End Sub

    ''' <summary>
    ''' Adds a theme with Add New: the background that setBackground chooses, a bold timer font,
    ''' a red timer and blue, green and orange countdown colours.
    ''' </summary>
    Private Shared Sub AddTheme(ByVal themes As CalreRo.ThemesDialog, ByVal name As String, ByVal setBackground As Action(Of CalreRo.AddThemeDialog))
        Answer(Sub() themes.AddNewbtn.PerformClick(),
               Sub(dialog)
                   Dim add = DirectCast(dialog, CalreRo.AddThemeDialog)
                   add.ThemeNametxt.Text = name
                   add.Authortxt.Text = "Tester"
                   setBackground(add)
                   ' A 12-point size is chosen here so the tests can show that themes keep only
                   ' the style and use a 72-point timer font.
                   add.PFontlbl.Font = New Font(FontFamily.GenericSerif, 12, FontStyle.Bold)
                   add.PTColorpbox.BackColor = Color.Red
                   add.PThreelbl.ForeColor = Color.Blue
                   add.PTwolbl.ForeColor = Color.Green
                   add.POnelbl.ForeColor = Color.Orange
                   ClickButton(add, "OK")
               End Sub)
    End Sub

    Private Shared Sub Choose(ByVal themes As CalreRo.ThemesDialog, ByVal name As String)
        ' First takes the earliest listed theme whose Name is exactly the one given, and throws if
        ' none matches.
        themes.ThemesList.SelectedItem = themes.ThemesList.Items.OfType(Of CalreRo.Theme).First(Function(t) t.Name = name)
    End Sub

    ''' <summary>
    ''' The colour of the timer's background, as the main window shows it.
    ''' </summary>
    Private Shared Function Background(ByVal main As CalreRo.Main) As Integer
        ' The pixel at (10, 10) is read from the panel's background image. This expects even solid
        ' and gradient backgrounds to be painted into a Bitmap at least 11 pixels square.
        Return DirectCast(main.SplitContainer.Panel1.BackgroundImage, Bitmap).GetPixel(10, 10).ToArgb()
    End Function
End Class
