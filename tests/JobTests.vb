Imports System.IO
Imports System.Windows.Forms
Imports Front_End
Imports Xunit

''' <summary>
''' One test for each job of the program, driven through the window as a user drives it.
''' </summary>
Public Class JobTests
    Inherits FormTest

    <Fact>
    Public Sub Start_shows_the_desktop_tree()
        ' Holds the top node's text, then one "text:child count" entry for each child of the top
        ' node.
        Dim seen As New List(Of String)
        Dim look As EventHandler = Sub(sender, e)
                                       ' Main creates its own playlist window, and LastOrDefault
                                       ' finds it among the open forms.
                                       Dim started As playlist = Application.OpenForms.OfType(Of playlist)().LastOrDefault()
                                       ' Idle fires many times. The handler skips the fixture's
                                       ' own form and stops once seen has entries, so the tree is
                                       ' read exactly once.
                                       If started Is Nothing OrElse started Is form OrElse seen.Count > 0 Then Exit Sub
                                       Dim top As TreeNode = started.TreeView1.Nodes(0)
                                       seen.Add(top.Text)
                                       For Each node As TreeNode In top.Nodes
                                           seen.Add(node.Text & ":" & node.Nodes.Count)
                                       Next node
                                       ' Closing the started window ends the message loop that
                                       ' Main runs, so the call at 406 can return.
                                       started.Close()
                                   End Sub
        AddHandler Application.Idle, look
        Try
            playlist.Main()
        Finally
            ' The handler is removed in Finally so it cannot run during later tests, even if Main
            ' throws.
            RemoveHandler Application.Idle, look
        End Try
        ' Five entries: Desktop and its four children.
        Assert.Equal(5, seen.Count)
        Assert.Equal("Desktop", seen(0))
        Assert.EndsWith(":1", seen(1)) ' the Music folder, with the plus sign of its subfolder
        Assert.Equal("My Documents:1", seen(2))
        ' My Computer gets one child per logical drive.
        Assert.Equal("My Computer:" & Environment.GetLogicalDrives().Length, seen(3))
        Assert.Equal("My Network Places:0", seen(4))
    End Sub

    <Fact>
    Public Sub Expanding_a_folder_lists_its_subfolders_and_collapsing_closes_it()
        ' The test Desktop holds only the Music folder, so the first child of Desktop is Music.
        Dim folder As TreeNode = form.TreeView1.Nodes(0).Nodes(0)
        folder.Expand()
        Assert.Equal(8, folder.ImageIndex)
        Assert.Equal(1, folder.Nodes.Count)
        Assert.Equal("Live", folder.Nodes(0).Text)
        ' Live already holds its 1999 child before Live is expanded, so Live shows a plus sign.
        Assert.Equal(1, folder.Nodes(0).Nodes.Count)
        folder.Collapse()
        Assert.Equal(7, folder.ImageIndex)
    End Sub

    <Fact>
    Public Sub Selecting_a_folder_lists_its_mp3_files_sorted_after_saving_the_shown_file()
        open_music(0)
        form.TextBox1.Text = "Edited"
        ' Moving the selection to another node must first write the edited title of the shown
        ' file, a.mp3, to disk.
        form.TreeView1.SelectedNode = form.TreeView1.Nodes(0)
        Assert.Equal("Edited", tag_of("a.mp3", TagLib.TagTypes.Id3v1).Title)
        ' A click by the left edge of the emptied list, where no file is selected.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form.CheckedListBox1, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 100, 0)})
        ' Renaming a.mp3 to D.MP3 checks the case of the extension. The expected order b, c, D is
        ' case-insensitive (ordinal order would put D first), and notes.txt is left out.
        File.Move(in_music("a.mp3"), in_music("D.MP3"))
        open_music()
        Assert.Equal(New String() {"b.mp3", "c.mp3", "D.MP3"}, form.CheckedListBox1.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub Selecting_a_file_shows_its_tags()
        ' Index 0 is a.mp3, the only file that has both tags.
        open_music(0)
        Assert.True(form.v1_checkbox.Checked)
        Assert.Equal("Song A1", form.TextBox1.Text)
        Assert.Equal("Artist A1", form.TextBox2.Text)
        Assert.Equal("Album 1", form.TextBox3.Text)
        ' Track 3 and year 1999 come back as text, and a zero would come back as empty (see
        ' number_text).
        Assert.Equal("3", form.TextBox4.Text)
        Assert.Equal("1999", form.TextBox5.Text)
        Assert.Equal("Rock", form.ComboBox1.Text)
        Assert.Equal(148, form.ComboBox1.Items.Count)
        Assert.True(form.v2_checkbox.Checked)
        Assert.Equal("Song A2", form.v2_song.Text)
        Assert.Equal("Artist A2", form.v2_artist.Text)
        ' The ID3v2 track is read as the raw TRCK text, so its leading zero is kept.
        Assert.Equal("05", form.v2_track.Text)
        Assert.Equal("Jazz", form.v2_genre.Text)
        Assert.Equal("Comment 2", form.v2_comment.Text)
        Assert.Equal("http://example.org/a", form.v2_url.Text)
        ' Index 1 is b.mp3, which has only ID3v1, so the ID3v2 fields are empty and disabled.
        form.CheckedListBox1.SelectedIndex = 1
        Assert.True(form.v1_checkbox.Checked)
        Assert.False(form.v2_checkbox.Checked)
        Assert.Equal("", form.v2_song.Text)
        Assert.Equal("", form.v2_genre.Text)
        Assert.False(form.v2_song.Enabled)
    End Sub

    <Fact>
    Public Sub Update_write_tags_and_moving_on_save_the_edited_tags()
        open_music(0)
        form.TextBox1.Text = "By update"
        form.v2_song.Text = "By update 2"
        ' The update button and the write_tags menu item (479) each save both versions to disk at
        ' once.
        form.update_tag.PerformClick()
        Assert.Equal("By update", tag_of("a.mp3", TagLib.TagTypes.Id3v1).Title)
        Assert.Equal("By update 2", tag_of("a.mp3", TagLib.TagTypes.Id3v2).Title)
        form.TextBox2.Text = "By menu"
        form.write_tags.PerformClick()
        Assert.Equal("By menu", tag_of("a.mp3", TagLib.TagTypes.Id3v1).FirstPerformer)
        form.v2_album.Text = "By moving"
        ' Moving to c.mp3 saves the edit still pending on a.mp3.
        form.CheckedListBox1.SelectedIndex = 2
        Assert.Equal("By moving", tag_of("a.mp3", TagLib.TagTypes.Id3v2).Album)
        Assert.Null(tag_of("c.mp3", TagLib.TagTypes.Id3v1))
        ' c.mp3 has no tags. Checking the v1 box and exiting with write creates its ID3v1 tag,
        ' while ID3v2 stays absent because its box is still clear.
        form.v1_checkbox.Checked = True
        form.TextBox1.Text = "New tag"
        form.exit_and_write.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.Equal("New tag", tag_of("c.mp3", TagLib.TagTypes.Id3v1).Title)
        ' The save in Id3.vb drops the ID3v2 tag that TagLib builds in memory, because it is
        ' neither on disk nor the tag being written.
        Assert.Null(tag_of("c.mp3", TagLib.TagTypes.Id3v2))
    End Sub

    <Fact>
    Public Sub Copy_v1_to_v2_copies_the_checked_files_and_the_shown_one()
        open_music(0)
        form.CheckedListBox1.SetItemChecked(1, True)
        ' a.mp3 is shown but not checked. b and c are checked.
        form.CheckedListBox1.SetItemChecked(2, True)
        ' The title is edited on screen but not saved, so the copy for the shown file must take it
        ' from the screen.
        form.TextBox1.Text = "On screen"
        click_toolbar(0)
        Assert.Equal("Song B1", tag_of("b.mp3", TagLib.TagTypes.Id3v2).Title)
        Assert.Equal("Artist B1", tag_of("b.mp3", TagLib.TagTypes.Id3v2).FirstPerformer)
        Assert.Equal("On screen", tag_of("a.mp3", TagLib.TagTypes.Id3v2).Title)
        ' The artist comes from a.mp3's unchanged ID3v1 field.
        Assert.Equal("Artist A1", tag_of("a.mp3", TagLib.TagTypes.Id3v2).FirstPerformer)
        Assert.Equal("On screen", form.v2_song.Text)
        Assert.Null(tag_of("c.mp3", TagLib.TagTypes.Id3v2)) ' it has no ID3v1 to copy
    End Sub

    <Fact>
    Public Sub Copy_v2_to_v1_copies_the_checked_files()
        ' b.mp3 is shown with its ID3v2 box clear, and a and c are checked.
        open_music(1)
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox1.SetItemChecked(2, True)
        ' Toolbar button 1 copies ID3v2 to ID3v1, including the genre (515).
        click_toolbar(1)
        Assert.Equal("Song A2", tag_of("a.mp3", TagLib.TagTypes.Id3v1).Title)
        Assert.Equal("Jazz", tag_of("a.mp3", TagLib.TagTypes.Id3v1).FirstGenre)
        ' Files without ID3v2 are skipped, and so is the shown one while its ID3v2 box is clear.
        Assert.Null(tag_of("c.mp3", TagLib.TagTypes.Id3v1))
        Assert.Equal("Song B1", tag_of("b.mp3", TagLib.TagTypes.Id3v1).Title)
    End Sub

    <Fact>
    Public Sub Check_all_and_check_none()
        open_music()
        ' Button 3 checks all three MP3 files and button 4 (526) clears them all; notes.txt is
        ' never listed.
        click_toolbar(3)
        Assert.Equal(3, form.CheckedListBox1.CheckedItems.Count)
        click_toolbar(4)
        Assert.Equal(0, form.CheckedListBox1.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub Remove_v1_and_remove_v2_from_the_checked_files()
        ' c.mp3 is shown, and a and b are checked for the removals.
        open_music(2)
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox1.SetItemChecked(1, True)
        ' Button 5 removes only ID3v1, so a.mp3 keeps its ID3v2 (538).
        click_toolbar(5)
        Assert.Null(tag_of("a.mp3", TagLib.TagTypes.Id3v1))
        Assert.Null(tag_of("b.mp3", TagLib.TagTypes.Id3v1))
        Assert.Equal("Song A2", tag_of("a.mp3", TagLib.TagTypes.Id3v2).Title)
        click_toolbar(6)
        Assert.Null(tag_of("a.mp3", TagLib.TagTypes.Id3v2))
        ' make_mp3 writes four frames of 417 bytes (frame(416) has 417 elements). With both tags
        ' gone, exactly 1668 bytes of audio remain.
        Assert.Equal(4 * 417, New FileInfo(in_music("a.mp3")).Length)
    End Sub

    <Fact>
    Public Sub File_names_from_tags()
        open_music(0)
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox1.SetItemChecked(1, True)
        ' %1 stands for the artist and %2 for the song, so a.mp3 becomes "Artist A1 - Song
        ' A1.mp3".
        form.TextBox7.Text = "%1 - %2.mp3"
        form.start_renaming.PerformClick()
        Assert.True(File.Exists(in_music("Artist A1 - Song A1.mp3")))
        Assert.True(File.Exists(in_music("Artist B1 - Song B1.mp3")))
        ' The list reloads with the new names, sorted, and c.mp3 is left unchanged because it was
        ' not checked.
        Assert.Equal(New String() {"Artist A1 - Song A1.mp3", "Artist B1 - Song B1.mp3", "c.mp3"}, _
                     form.CheckedListBox1.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub Tags_from_file_names()
        make_mp3("Band - 7 - Tune.mp3", Nothing, Nothing, Nothing, Nothing)
        open_music() ' the file is checked while none is selected
        form.CheckedListBox1.SetItemChecked(form.CheckedListBox1.Items.IndexOf("Band - 7 - Tune.mp3"), True)
        form.TabControl2.SelectedTab = form.TabPage2
        ' Matched against "Band - 7 - Tune.mp3", the pattern gives %1 = Band, %4 = 7 and %2 =
        ' Tune.
        form.TextBox8.Text = "%1 - %4 - %2.mp3"
        form.start_copying.PerformClick()
        Dim v1 As TagLib.Tag = tag_of("Band - 7 - Tune.mp3", TagLib.TagTypes.Id3v1)
        Assert.Equal("Band", v1.FirstPerformer)
        Assert.Equal("Tune", v1.Title)
        Assert.Equal(7UI, v1.Track)
        ' The file name holds no genre, yet the test expects "Other" in the ID3v1 genre.
        Assert.Equal("Other", v1.FirstGenre)
        Dim v2 As TagLib.Id3v2.Tag = tag_of("Band - 7 - Tune.mp3", TagLib.TagTypes.Id3v2)
        Assert.Equal("Tune", v2.Title)
        ' ID3v1 stores the track as the number 7, while the ID3v2 track text is expected as "07".
        Assert.Equal("07", v2.GetTextAsString("TRCK"))
    End Sub

    <Fact>
    Public Sub Help_file_holds_the_contents_and_both_topics()
        ' HelpNamespace is resolved against the test's base directory.
        Dim help As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, form.HelpProvider1.HelpNamespace)
        Dim text As String = File.ReadAllText(help)
        Assert.Contains("name=""generate.htm""", text)
        Assert.Contains("name=""rename.htm""", text)
        ' Button 7 opens help; this step passes as long as nothing throws.
        click_toolbar(7)
    End Sub

    <Fact>
    Public Sub About_box_shows_the_version()
        form.MenuItem3.PerformClick()
        ' Single also asserts that exactly one About box is open.
        Dim box As About = Application.OpenForms.OfType(Of About)().Single()
        Assert.Contains(GetType(playlist).Assembly.GetName().Version.ToString(), box.Label1.Text)
        box.close_about.PerformClick()
        Assert.True(box.IsDisposed)
    End Sub

    <Fact>
    Public Sub Folder_pane_hides_and_shows_beside_the_files()
        Dim width As Integer = form.Panel2.Width
        ' The files panel starts at the right edge of the folder pane.
        Assert.Equal(width, form.Panel1.Left)
        ' Hiding the pane moves the files panel to x = 0, and showing the pane again moves it
        ' back.
        form.MenuItem4.PerformClick()
        Assert.False(form.Panel2.Visible)
        Assert.Equal(0, form.Panel1.Left)
        form.MenuItem4.PerformClick()
        Assert.True(form.Panel2.Visible)
        Assert.Equal(width, form.Panel1.Left)
        ' Button1 toggles the pane too and keeps MenuItem4's check mark in step with it.
        form.Button1.PerformClick()
        Assert.False(form.Panel2.Visible)
        Assert.False(form.MenuItem4.Checked)
        form.Button1.PerformClick()
        Assert.True(form.Panel2.Visible)
        Assert.Equal(width, form.Panel1.Left)
        ' Widening the form by 100 widens the folder pane by the full 100, and the tree and the
        ' files panel follow it. A pane of 200 would become 300, with Panel1.Left at 300.
        form.Width += 100
        Assert.Equal(width + 100, form.Panel2.Width)
        Assert.Equal(form.Panel2.Width, form.Panel1.Left)
        Assert.Equal(form.Panel2.Width, form.TreeView1.Width)
        ' The tab control must still fit inside the client area.
        Assert.True(form.Panel1.Left + form.TabControl1.Right <= form.ClientSize.Width)
    End Sub

    <Fact>
    Public Sub File_menu_enables_writing_only_while_a_file_is_shown_and_exit_closes()
        ' PerformSelect raises the same Select event as opening the File menu, which is when the
        ' write items are enabled or disabled.
        form.MenuItem5.PerformSelect()
        Assert.False(form.write_tags.Enabled)
        Assert.False(form.exit_and_write.Enabled)
        open_music(0)
        form.MenuItem5.PerformSelect()
        Assert.True(form.write_tags.Enabled)
        Assert.True(form.exit_and_write.Enabled)
        form.exit_.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
