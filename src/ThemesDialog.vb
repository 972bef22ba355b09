Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class ThemesDialog

    '---------Code to Serialize Themes object and save---------
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The themes list is written before the current theme. Each save catches and logs its own
        ' errors, so the dialog always closes with OK even if a write failed.
        SaveAllThemes()
        SaveCurrentTheme()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SaveAllThemes()
        ' Moves the existing file aside as UserThemesTMP.rcctt before writing. If serialization
        ' fails partway, the old file can then be put back instead of being lost.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt") Then
            My.Computer.FileSystem.RenameFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt", "UserThemesTMP.rcctt")
        End If
        Try
            ' The original file has just been moved away, so OpenWrite makes a new, empty file
            ' here.
            Using stream As Stream = File.OpenWrite(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt")
                stream.Seek(0, SeekOrigin.End)
                Dim binaryFormatter As New BinaryFormatter()
                ' The whole Themes list is written as one object graph, and LoadAllThemes reads it
                ' back as a single List(Of Theme).
                binaryFormatter.Serialize(stream, Themes)
            End Using
        Catch ex As Exception
            WriteError(ex)
            MessageBox.Show("There was an error saving the theme file. The previous version of the theme file has been restored, however your changes have not been saved.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Deletes the half-written file permanently, then renames the backup back into place
            ' so the previous themes survive.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt") Then
                FileIO.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemesTMP.rcctt") Then
                My.Computer.FileSystem.RenameFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemesTMP.rcctt", "UserThemes.rcctt")
            End If

        Finally
            ' After a successful save the backup is still present and goes to the Recycle Bin.
            ' After a failed save it was already renamed back, so nothing is left to delete.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemesTMP.rcctt") Then
                FileIO.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemesTMP.rcctt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            End If
        End Try
    End Sub

    Private Sub SaveCurrentTheme()
        Try
            ' A failure here is only logged, with no message to the user. The next
            ' LoadCurrentTheme then reads whatever file is left, or none.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CurrentTheme.rcctt") Then
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CurrentTheme.rcctt")
            End If
            Dim formatter As New BinaryFormatter()
            Using stream As Stream = File.Create(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CurrentTheme.rcctt")
                ' SelectedTheme is set by ThemesList_SelectedIndexChanged. Choosing "None" stores
                ' a built default theme named "None", and ThemesDialog_Load recognises that name
                ' when reading it back.
                formatter.Serialize(stream, SelectedTheme)
            End Using
        Catch ex As Exception
            WriteError(ex)
        End Try
    End Sub

    Private Sub SetCurrentTheme()

    End Sub

    '--------- Code to close the dialog-------
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'Code to load the themes
    Private Sub LoadAllThemes()
        Try
            ' With no saved file, the list holds only the "None" entry added by ThemesDialog_Load,
            ' so index 0 exists and is selected.
            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt") Then
                Using stream As Stream = File.OpenRead(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\UserThemes.rcctt")
                    Dim formatter As New BinaryFormatter()
                    ' Deserialization gives Themes a fresh list. Each item is also added to
                    ' ThemesList in the same order, so the list box holds "None" followed by the
                    ' themes in Themes order.
                    Themes = DirectCast(formatter.Deserialize(stream), List(Of Theme))

                    For Each thm As Theme In Themes
                        ThemesList.Items.Add(thm)
                    Next
                End Using
            Else
                ThemesList.SelectedIndex = 0 'select the None theme
            End If
        Catch ex As Exception
            WriteError(ex)
        End Try
    End Sub

    Private Sub LoadCurrentTheme()
        Try
            Dim formatter As New BinaryFormatter()
            ' FileMode.Open throws when the file is missing. That is logged, and SelectedTheme
            ' keeps whatever value it already had (Nothing on a first run).
            Using stream As New FileStream(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\CurrentTheme.rcctt", FileMode.Open)
                SelectedTheme = DirectCast(formatter.Deserialize(stream), Theme)
            End Using
        Catch ex As Exception
            WriteError(ex)
        End Try
    End Sub

    Private Sub ThemesDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ThemesList.Items.Clear() 'Clearing the visual collection of Themes
        Themes.Clear() 'and the themes behind it, so that those of a cancelled visit are not saved later
        ' "None" is added first so that it is always index 0. Deletebtn_Click and LoadAllThemes
        ' rely on that when they set SelectedIndex to 0.
        ThemesList.Items.Add("None")
        LoadAllThemes()
        LoadCurrentTheme()
        ' The loaded SelectedTheme is a separately deserialized object, not one of the instances
        ' in Themes. So the matching entry is picked by its displayed text rather than by
        ' reference.
        If SelectedTheme Is Nothing OrElse SelectedTheme.Name = "None" Then
            ThemesList.SelectedItem = "None"
        Else
            ThemesList.Text = SelectedTheme.Name
        End If
    End Sub

    '--------Code to add a theme----------
    Private Sub AddNewbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewbtn.Click
        ' ThemeLoad is reset so the dialog is not handed a theme left from an earlier edit. After
        ' OK it is read back as the new theme.
        AddThemeDialog.ThemeLoad = Nothing
        AddThemeDialog.Text = "Add New Theme"
        AddThemeDialog.Authortxt.Text = "Me"
        If (AddThemeDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim tname As String = AddThemeDialog.ThemeLoad.Name
            ' FindStringExact matches whole item text without regard to case. So "dark" collides
            ' with an existing "Dark", and a new theme called "None" collides with the "None"
            ' entry.
            If ThemesList.FindStringExact(tname) >= 0 Then
                'a theme of this name already exists

                Dim addon As Integer = 1
                Dim tmpname As String = tname
                Dim foundavaliable As Boolean
                ' Suffixes are tried in order until a free name is found. For example, with "Dark"
                ' and "Dark (1)" taken, adding "Dark" checks "Dark" (taken, try "Dark (1)"), then
                ' "Dark (1)" (taken, try "Dark (2)"), then settles on "Dark (2)".
                Do While foundavaliable = False
                    If ThemesList.FindStringExact(tmpname) >= 0 Then
                        'that tmpname is also in use
                        'increment counter and try again
                        tmpname = String.Format("{0} ({1})", tname, addon.ToString)
                        addon += 1
                    Else
                        'We have found an avaliable name
                        tname = tmpname
                        foundavaliable = True
                    End If
                Loop
                AddThemeDialog.ThemeLoad.Name = tname

            End If
            ' The theme goes to both ThemesList and Themes so the saved list matches what is
            ' shown. Selecting it runs ThemesList_SelectedIndexChanged, which makes it the current
            ' theme.
            ThemesList.Items.Add(AddThemeDialog.ThemeLoad)
            Themes.Add(AddThemeDialog.ThemeLoad)
            ThemesList.SelectedItem = AddThemeDialog.ThemeLoad
        End If
    End Sub

    Private Sub ThemesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThemesList.SelectedIndexChanged

        '--Theme Chosen
        If ThemesList.SelectedItem Is Nothing Then
            ' Removing the selected item in EditBtn_Click or Deletebtn_Click can raise this event
            ' with nothing selected. This guard stops the code below from reading a missing item.
            Exit Sub
        End If
        ' Only the "None" entry is a String; every other item is a Theme. That is what makes the
        ' DirectCast in the other branch work.
        If ThemesList.Text = "None" Then
            EditBtn.Enabled = False
            Deletebtn.Enabled = False
            Exportbtn.Enabled = False

            Themenamelbl.Text = "Theme Name:"
            Authorlbl.Text = "Author:"
            DateCreatedlbl.Text = "Date Created:"
            Previewimg.BackgroundImage = Nothing
            PreviewLabel.Font = New Font("Verdana", 20)
            PreviewLabel.ForeColor = Drawing.Color.Black
            ' A plain default theme is built here so that saving the current theme with "None"
            ' chosen still writes a Theme object: black text in a 72-point Verdana font on a white
            ' background.
            Dim tempTh As New Theme
            tempTh.TimerColor = Drawing.Color.Black
            tempTh.TimerFont = New Font("Verdana", 72)
            tempTh.CountDownColours = {Drawing.Color.Black, Drawing.Color.Black, Drawing.Color.Black}
            tempTh.BackgroundI = New SolidColour(Drawing.Color.White)
            tempTh.Name = "None"
            SelectedTheme = tempTh

        Else
            Deletebtn.Enabled = True
            Exportbtn.Enabled = True
            EditBtn.Enabled = True

            Dim tmptheme As Theme = DirectCast(ThemesList.SelectedItem, Theme)
            Themenamelbl.Text = "Theme Name: " & tmptheme.Name
            Authorlbl.Text = "Author: " & tmptheme.Author
            DateCreatedlbl.Text = "Date Created: " & tmptheme.DateCreated.ToShortDateString()
            Previewimg.BackgroundImage = tmptheme.BackgroundI.GetBackgroundImage
            ' Only the size is changed to 20 so the preview fits its label. The family, style and
            ' unit follow the theme font, and the theme itself keeps its full-size font.
            PreviewLabel.Font = New Font(tmptheme.TimerFont.FontFamily, 20, tmptheme.TimerFont.Style, tmptheme.TimerFont.Unit)
            PreviewLabel.ForeColor = tmptheme.TimerColor

            SelectedTheme = tmptheme
        End If

    End Sub

    '----Code to Edit and Delete themes
    Private Sub EditBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditBtn.Click
        Editing = True
        AddThemeDialog.Text = "Edit Theme"
        Dim tmptheme As Theme = DirectCast(ThemesList.SelectedItem, Theme)
        AddThemeDialog.ThemeLoad = tmptheme

        ' If the dialog is cancelled, the lists are left untouched.
        If (AddThemeDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            'remove the theme from the collection
            Themes.Remove(tmptheme)
            Themes.Add(AddThemeDialog.ThemeLoad)

            ThemesList.Items.Remove(ThemesList.SelectedItem)
            ThemesList.Items.Add(AddThemeDialog.ThemeLoad)
            ThemesList.SelectedItem = AddThemeDialog.ThemeLoad
        End If
    End Sub

    Private Sub Deletebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deletebtn.Click

        If MessageBox.Show("Are you sure you want to delete the theme '" & ThemesList.Text & "'?", "Delete Theme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Themes.Remove finds the theme by the same instance that is in the list box, because
            ' both collections were filled with the same objects.
            Themes.Remove(DirectCast(ThemesList.SelectedItem, Theme))
            ThemesList.Items.RemoveAt(ThemesList.SelectedIndex)
            ' Selecting index 0 runs the "None" branch of the selection handler, which disables
            ' the edit buttons and resets SelectedTheme.
            ThemesList.SelectedIndex = 0 'select the None theme
        End If

    End Sub

    Private Sub Importbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Importbtn.Click
        OpenFileDialog.Title = "Import Theme File"
        OpenFileDialog.Filter = "Theme Files|*.rcctt"
        OpenFileDialog.FileName = ""

        If (OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Try
                Dim binaryFormatter As New BinaryFormatter()
                ' ThemeBinder restricts which types the file may contain. A file holding any other
                ' type fails here and ends in the error message below, so nothing is added.
                binaryFormatter.Binder = New ThemeBinder()
                Using stream As Stream = File.OpenRead(OpenFileDialog.FileName)
                    Dim th As Theme = DirectCast(binaryFormatter.Deserialize(stream), Theme)
                    ' Imported themes are not renamed, so two entries with the same name can
                    ' appear. Nothing is written to disk until OK is clicked.
                    Themes.Add(th)
                    ThemesList.Items.Add(th)
                End Using
            Catch ex As Exception
                WriteError(ex)
                MessageBox.Show("There was an error reading the theme file. Check that you selected the correct file and try again." & vbNewLine & "If the error persists obtain a new copy of the theme file or look at the 'Reporting Errors' section of the documentation.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try
        End If
    End Sub

    Private Sub Exportbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exportbtn.Click
        SaveFileDialog.Title = "Export Theme"
        SaveFileDialog.AddExtension = True
        SaveFileDialog.Filter = "Theme Files|*.rcctt"
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.FileName = ""

        If (SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Try
                Dim formatter As New BinaryFormatter()
                Dim stream As Stream = File.Create(SaveFileDialog.FileName)
                'temporarily set the user editable to false to prevent the local machine settings being saved
                Dim th As Theme = DirectCast(ThemesList.SelectedItem, Theme)
                Dim WasAuthorEditable As Boolean = th.IsAuthorEditable
                th.IsAuthorEditable = False
                Try
                    formatter.Serialize(stream, th)
                Finally
                    ' The Finally block restores the flag even when serialization throws. The
                    ' theme in memory, which is saved to UserThemes.rcctt on OK, therefore keeps
                    ' its original setting.
                    th.IsAuthorEditable = WasAuthorEditable
                    stream.Close()
                End Try
            Catch ex As Exception
                WriteError(ex)
                MessageBox.Show("There was an error saving the theme file. Make sure you selected a valid file path and try again." & vbNewLine & "If the error persists look at the 'Reporting Errors' section of the documentation.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try
        End If
    End Sub

    Private Sub WriteError(ByVal ErrObj As Exception)
        ' The final True appends to the log, so each error adds one line: the local time, a tab,
        ' then the exception message.
        My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\ErrorLog.txt", Now.ToString & vbTab & ErrObj.Message & vbNewLine, True)
    End Sub
    ''' <summary>
    ''' Themes mirrors the Theme items in ThemesList, leaving out "None", and is what SaveAllThemes
    ''' writes.
    ''' </summary>
    Dim Themes As New List(Of Theme)
    ''' <summary>
    ''' Changed by every selection in ThemesList. It is saved by SaveCurrentTheme only when OK is
    ''' clicked.
    ''' </summary>
    Dim SelectedTheme As Theme
    Dim Editing As Boolean

    ''' <summary>
    ''' An imported theme file may come from anyone, so only the types that a theme is made of
    ''' are read from it; any other type in the file refuses the whole import.
    ''' </summary>
    Private Class ThemeBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Color() is listed separately because an array type has its own name, distinct from
        ''' Color. The CountDownColours array is one such value.
        ''' </summary>
        Private Shared ReadOnly ThemeTypes() As Type = {GetType(Theme), GetType(Background), GetType(SolidColour), GetType(GradientBackground), GetType(GradientBackground.GType),
            GetType(Drawing2D.LinearGradientMode), GetType(ImageBackground), GetType(ImageLayout), GetType(Image), GetType(Bitmap), GetType(Font), GetType(FontStyle),
            GetType(GraphicsUnit), GetType(Color), GetType(Color())}

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each ThemeType As Type In ThemeTypes
                ' Only the full type name is compared, and assemblyName is ignored. The type
                ' returned is always one of those listed above, whatever assembly the file names.
                If ThemeType.FullName = typeName Then Return ThemeType
            Next
            ' Throwing, rather than returning Nothing, stops deserialization of the whole file, so
            ' no partly read theme is added.
            Throw New System.Runtime.Serialization.SerializationException("A theme file cannot hold the type " & typeName & ".")
        End Function
    End Class

End Class
