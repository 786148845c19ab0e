Imports System.IO
Imports Xunit

''' <summary>
''' The rules and error paths that the jobs rest on.
''' </summary>
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Public Sub Saving_removes_a_version_whose_box_is_cleared_or_whose_fields_are_all_empty()
        open_music(0)
        ' On a.mp3, the v1 box is cleared and all eight ID3v2 fields are emptied.
        form.v1_checkbox.Checked = False
        For Each field As Windows.Forms.Control In New Windows.Forms.Control() { _
                form.v2_song, form.v2_artist, form.v2_album, form.v2_track, form.v2_year, form.v2_comment, form.v2_genre, form.v2_url}
            field.Text = ""
        Next field
        ' One save removes both tags: ID3v1 because its box is clear and ID3v2 because every field
        ' is empty.
        form.update_tag.PerformClick()
        Assert.Null(tag_of("a.mp3", TagLib.TagTypes.Id3v1))
        Assert.Null(tag_of("a.mp3", TagLib.TagTypes.Id3v2))
        ' ID3v1's genre does not count: with its six text fields empty the tag goes.
        form.CheckedListBox1.SelectedIndex = 1
        For Each field As Windows.Forms.TextBox In New Windows.Forms.TextBox() { _
                form.TextBox1, form.TextBox2, form.TextBox3, form.TextBox4, form.TextBox5, form.TextBox6}
            field.Text = ""
        Next field
        ' The genre box still shows Rock, yet the tag is removed at 658.
        Assert.Equal("Rock", form.ComboBox1.Text)
        form.update_tag.PerformClick()
        Assert.Null(tag_of("b.mp3", TagLib.TagTypes.Id3v1))
    End Sub

    <Fact>
    Public Sub Tags_from_file_names_skips_a_name_that_does_not_fit_and_writes_only_the_chosen_version()
        ' The track text "12" has two digits, so it is expected back unchanged at 675.
        make_mp3("Band - 12 - Tune.mp3", Nothing, Nothing, Nothing, Nothing)
        open_music(0)
        form.CheckedListBox1.SetItemChecked(form.CheckedListBox1.Items.IndexOf("Band - 12 - Tune.mp3"), True)
        form.CheckedListBox1.SetItemChecked(form.CheckedListBox1.Items.IndexOf("c.mp3"), True)
        form.TabControl2.SelectedTab = form.TabPage2
        ' With use_v1 cleared, only ID3v2 is written, which 672 checks.
        form.use_v1.Checked = False
        form.TextBox8.Text = "%1 - %4 - %2.mp3"
        ' c.mp3 does not fit the pattern, so exactly one message appears and that file gets no
        ' tag.
        Assert.Equal(1, closing_message_boxes(Sub() form.start_copying.PerformClick()))
        Assert.Null(tag_of("c.mp3", TagLib.TagTypes.Id3v2))
        Assert.Null(tag_of("Band - 12 - Tune.mp3", TagLib.TagTypes.Id3v1))
        Dim v2 As TagLib.Id3v2.Tag = tag_of("Band - 12 - Tune.mp3", TagLib.TagTypes.Id3v2)
        Assert.Equal("Band", v2.FirstPerformer)
        Assert.Equal("12", v2.GetTextAsString("TRCK"))
    End Sub

    <Fact>
    Public Sub File_names_from_ID3v2_and_a_name_outside_the_folder_is_refused()
        open_music(0)
        form.CheckedListBox1.SetItemChecked(0, True)
        ' RadioButton2 makes %2 and %3 come from ID3v2, giving "Song A2 (Album 2).mp3".
        form.RadioButton2.Checked = True
        form.TextBox7.Text = "%2 (%3).mp3"
        form.start_renaming.PerformClick()
        Assert.True(File.Exists(in_music("Song A2 (Album 2).mp3")))
        form.CheckedListBox1.SetItemChecked(0, True)
        ' A pattern starting with ..\ would put the file in the parent folder; one message is
        ' expected, and no file may appear on the Desktop.
        form.TextBox7.Text = "..\%2.mp3"
        Assert.Equal(1, closing_message_boxes(Sub() form.start_renaming.PerformClick()))
        Assert.True(File.Exists(in_music("Song A2 (Album 2).mp3")))
        Assert.False(File.Exists(Path.Combine(desktop, "Song A2.mp3")))
    End Sub

    <Fact>
    Public Sub Batch_tools_need_a_checked_file()
        open_music(0)
        ' With nothing checked, each batch tool shows exactly one message and changes no file, as
        ' 701 to 703 confirm.
        Assert.Equal(1, closing_message_boxes(Sub() click_toolbar(5)))
        Assert.Equal(1, closing_message_boxes(Sub() click_toolbar(6)))
        Assert.Equal(1, closing_message_boxes(Sub() form.start_renaming.PerformClick()))
        form.TabControl2.SelectedTab = form.TabPage2
        Assert.Equal(1, closing_message_boxes(Sub() form.start_copying.PerformClick()))
        Assert.NotNull(tag_of("a.mp3", TagLib.TagTypes.Id3v1))
        Assert.NotNull(tag_of("a.mp3", TagLib.TagTypes.Id3v2))
        Assert.True(File.Exists(in_music("a.mp3")))
    End Sub
End Class
