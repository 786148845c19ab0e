''' <summary>
''' Windows Forms window for browsing folders, listing the MP3 files in the chosen folder and
''' editing their ID3v1 and ID3v2 tags through the id3.Cmp3_idClass object. A folder tree that fills
''' in as nodes are opened feeds show_files, which fills the checked file list. Selecting a list
''' entry first saves the file shown before through update_mp3, then loads the new one with
''' show_with. The v1_changed and v2_changed flags are set by every edit handler and cleared after
''' each load or save, and they decide whether update_mp3 touches the file at all. Batch tools act
''' on the checked entries: copying one tag version into the other, clearing tags, renaming files
''' from tag values and filling tags by parsing file names against a %1 to %4 pattern.
''' </summary>
Public Class playlist
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Scratch tag object shared by all methods; each use creates a fresh one and sets it back to
    ''' Nothing afterwards, so no tag data is held between files.
    ''' </summary>
    Public mp3_file As id3.Cmp3_idClass
    ''' <summary>
    ''' Full path, folder plus file name, of the file last loaded by show_with; it starts empty.
    ''' </summary>
    Public open_file As String
    ''' <summary>
    ''' Set by the handler of every v1 control and cleared after each load or save; update_mp3
    ''' writes or removes the v1 tag only while this is True.
    ''' </summary>
    Public v1_changed As Boolean
    ''' <summary>
    ''' Same as v1_changed for the v2 controls and tag.
    ''' </summary>
    Public v2_changed As Boolean
    ''' <summary>
    ''' An upper bound of 2 gives three slots; slot 1 holds the latest selected list index and slot
    ''' 0 the one before it, both -1 until a selection is made.
    ''' </summary>
    Public previous_index(2) As Integer
    ''' <summary>
    ''' Width of Panel2 saved when the panel is hidden, used to lay it out again when it is shown.
    ''' </summary>
    Public last_size As Integer

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Builds the designer controls, then puts the form into a state with no file loaded and
    ''' nothing edited, and fills in the help texts for the placeholders used by the renaming and
    ''' parsing tools.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        open_file = ""
        ' Switching each checkbox on and then off raises CheckedChanged, whose handler calls
        ' fields to disable the matching labels and edit boxes; that handler also sets the change
        ' flags, so they are cleared again right after.
        v1_checkbox.Checked = True
        v2_checkbox.Checked = True
        v1_checkbox.Checked = False
        v2_checkbox.Checked = False
        v1_changed = False
        v2_changed = False
        ' Both slots start at -1, meaning no list entry has been selected yet;
        ' CheckedListBox1_SelectedIndexChanged tests slot 1 for this.
        previous_index(0) = -1
        previous_index(1) = -1

        ' Help for building file names from tags, so the example file name comes first and the
        ' pattern that produces it second: for artist Offspring, album Smash, track 07 and title
        ' Self Esteem, the pattern gives the name shown.
        RichTextBox1.Text = "%1 = artist " & Environment.NewLine & "%2 = song title" _
            & Environment.NewLine & "%3 = album name" & Environment.NewLine _
            & "%4 = track #" & Environment.NewLine & Environment.NewLine & "example:" _
            & Environment.NewLine & "Offspring - Smash - 07 - Self Esteem.mp3" _
            & Environment.NewLine & "%1 - %3 - %4 - %2.mp3"

        ' Help for reading tags out of file names, so the pattern is listed first and the name it
        ' splits second; change_id3_tags cuts this example into artist, album, track and title.
        RichTextBox2.Text = "%1 = artist " & Environment.NewLine & "%2 = song title" _
            & Environment.NewLine & "%3 = album name" & Environment.NewLine _
            & "%4 = track #" & Environment.NewLine & Environment.NewLine & "example:" _
            & Environment.NewLine & "%1 - %3 - %4 - %2.mp3" & Environment.NewLine _
            & "Offspring - Smash - 07 - Self Esteem.mp3"

    End Sub

#End Region

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread; Run shows the form and
    ''' returns only once it is closed.
    ''' </summary>
    <System.STAThreadAttribute()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New playlist)
    End Sub

    ''' <summary>
    ''' The upper levels of the folder tree are built once when the form loads; deeper levels are
    ''' filled on demand by TreeView1_BeforeExpand.
    ''' </summary>
    Private Sub playlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        generate_tree_view()
    End Sub

    ''' <summary>
    ''' Builds the top of the folder tree under a Desktop root. Image indexes mark node kinds that
    ''' other handlers switch on: 0 desktop, 1 My Documents, 2 My Computer, 3 network places, 4
    ''' floppy, 5 fixed disk, 6 CD drive, 7 closed folder, 8 open folder, 10 network drive. Tags
    ''' hold a folder path ending in a backslash, and an empty child node goes wherever a node can
    ''' expand, so the tree shows a plus sign before its real children exist.
    ''' </summary>
    Private Sub generate_tree_view()
        Dim node, mynode, desktop, my_computer, my_network As TreeNode
        Dim drive_letters() As String
        Dim i As Integer
        Dim sub_folder As System.IO.DirectoryInfo
        Dim current_folder As String
        Dim my_directory_info As System.IO.DirectoryInfo
        Dim parent As System.IO.DirectoryInfo
        Dim drive As Scripting.FileSystemObject
        Dim d_type As String
        Dim drive_name As String
        ' The file list is cleared too, so it does not keep showing files from a folder that is no
        ' longer selected.
        TreeView1.Nodes.Clear()
        CheckedListBox1.Items.Clear()
        ' Add the "Desktop" base folder
        Try ' to fill the treeview with all folders 
            desktop = New TreeNode
            desktop.ImageIndex = 0
            desktop.SelectedImageIndex = 0
            desktop.Text = "Desktop"
            ' The trailing backslash lets later code append a folder or file name straight onto
            ' the tag.
            desktop.Tag = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\"
            TreeView1.Nodes.Add(desktop)
            Dim directory_list As ArrayList
            Try ' to add the "folders" to the desktop 
                directory_list = New ArrayList
                my_directory_info = New System.IO.DirectoryInfo(desktop.Tag)
                For Each sub_folder In my_directory_info.GetDirectories
                    directory_list.Add(sub_folder.FullName)
                Next sub_folder
                ' All entries share the same parent path, so sorting the full paths orders them by
                ' folder name.
                directory_list.Sort()
                For Each current_folder In directory_list
                    mynode = New TreeNode
                    ' The shown name is the part after the last backslash, so a path ending in
                    ' \Music shows as Music.
                    mynode.Text = current_folder.Substring(current_folder.LastIndexOf("\") + 1)
                    mynode.ImageIndex = 7
                    mynode.SelectedImageIndex = 7
                    mynode.Tag = current_folder & "\"
                    desktop.Nodes.Add(mynode)
                    parent = New System.IO.DirectoryInfo(current_folder)
                    ' The directory count acts as a Boolean, so any nonzero count adds the
                    ' placeholder child and folders with no subfolders show no plus sign. A folder
                    ' that cannot be read throws here and ends the Desktop listing at that point
                    ' through the Catch below.
                    If parent.GetDirectories.Length Then
                        mynode.Nodes.Add("")
                    End If
                Next current_folder
            Catch err As Exception
                MsgBox("Cannot get listing of folders in: " & desktop.FullPath & ", " & _
                    "system error message:" & err.ToString)
            End Try 'foldering
            ' Add the "My Documents" Folder
            node = New TreeNode
            node.ImageIndex = 1
            node.SelectedImageIndex = 1
            node.Text = "My Documents"
            ' My Documents always gets a placeholder child; its real subfolders are read from the
            ' special folder path when it is opened.
            node.Tag = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\"
            node.Nodes.Add("")
            desktop.Nodes.Add(node)
            ' Add the "My Computer" Folder, and all drives
            my_computer = New TreeNode
            my_computer.ImageIndex = 2
            my_computer.SelectedImageIndex = 2
            my_computer.Text = "My Computer"
            desktop.Nodes.Add(my_computer)
            ' GetLogicalDrives returns root strings such as C:\. My Computer has no other
            ' children, so Nodes(i) is always the node just added for drive_letters(i).
            drive_letters = System.Environment.GetLogicalDrives
            For i = 0 To drive_letters.GetLength(0) - 1
                ' Put all the drive letters into the treeview  
                my_computer.Nodes.Add(drive_letters(i))
                my_computer.Nodes(i).Nodes.Add("")
                ' Now call the scripting object to determine what type of drives we have
                ' and give them alternate pictures and descriptions. 
                drive = New Scripting.FileSystemObject
                d_type = drive.Drives(drive_letters(i)).DriveType.ToString
                If d_type = "Removable" Then
                    Try
                        ' the idea here is that the floppy could be empty, which could trap
                        ' everything with a message.
                        my_computer.Nodes(i).Text = "3.5 floppy (" & drive.Drives(drive_letters(i)).DriveLetter & ")"
                        my_computer.Nodes(i).SelectedImageIndex = 4
                        my_computer.Nodes(i).ImageIndex = 4
                        my_computer.Nodes(i).Tag = drive.Drives(drive_letters(i)).DriveLetter & ":\"
                    Catch err As Exception
                        ' do nothing at all...
                    End Try
                ElseIf d_type = "Fixed" Then
                    ' assume the first disk is a local disk
                    ' the idea here is to get the volume name and what you want to call
                    ' most of your local disks, i.e. (REMAPPABLE (C:))
                    If drive.Drives(drive_letters(i)).VolumeName.Length Then
                        drive_name = drive.Drives(drive_letters(i)).VolumeName
                    Else
                        drive_name = "Local Disk"
                    End If
                    my_computer.Nodes(i).Text = drive_name & " (" & drive.Drives(drive_letters(i)).DriveLetter & ")"
                    my_computer.Nodes(i).SelectedImageIndex = 5
                    my_computer.Nodes(i).ImageIndex = 5
                    my_computer.Nodes(i).Tag = drive.Drives(drive_letters(i)).DriveLetter & ":\"
                ElseIf d_type = "CDRom" Then
                    Try
                        ' try to read the description of the CDRom, if it's in the drive
                        ' if not use CDROM (<drive letter>)
                        If drive.Drives(drive_letters(i)).VolumeName.Length Then
                            drive_name = drive.Drives(drive_letters(i)).VolumeName
                        Else
                            drive_name = "CDRom"
                        End If
                    Catch err As Exception
                        ' if the CDRom is not in the drive use the generic name
                        ' so you can still see the drive letter.
                        drive_name = "CDRom"
                    End Try
                    my_computer.Nodes(i).Text = drive_name & " (" & drive.Drives(drive_letters(i)).DriveLetter & ")"
                    my_computer.Nodes(i).SelectedImageIndex = 6
                    my_computer.Nodes(i).ImageIndex = 6
                    my_computer.Nodes(i).Tag = drive.Drives(drive_letters(i)).DriveLetter & ":\"
                ElseIf d_type = "Remote" Then
                    'uses the networks mapped disks name, i.e (DATA on (F: )
                    Try
                        If drive.Drives(drive_letters(i)).VolumeName.Length Then
                            ' d_type is reused here to hold the shown name, since the type test is
                            ' already done.
                            d_type = drive.Drives(drive_letters(i)).VolumeName
                        Else
                            d_type = "Network Disk"
                        End If
                    Catch err As Exception
                        ' a disconnected drive has no volume name to read
                        d_type = "Network Disk"
                    End Try
                    ' There is no space before the parenthesis here, as in Network Disk(F); the
                    ' letter is still the second-to-last character, which is all
                    ' TreeView1_BeforeExpand reads.
                    my_computer.Nodes(i).Text = d_type & "(" & drive.Drives(drive_letters(i)).DriveLetter & ")"
                    my_computer.Nodes(i).SelectedImageIndex = 10
                    my_computer.Nodes(i).ImageIndex = 10
                    my_computer.Nodes(i).Tag = drive.Drives(drive_letters(i)).DriveLetter & ":\"
                End If
            Next
            ' Add the "My Network Place(s)" Folder
            my_network = New TreeNode
            my_network.ImageIndex = 3
            my_network.SelectedImageIndex = 3
            my_network.Text = "My Network Places"
            ' My Network Places gets neither a Tag nor a placeholder child, so it cannot be opened
            ' or listed.
            desktop.Nodes.Add(my_network)
        Catch err As Exception
            ' End stops the whole application as soon as the message is dismissed.
            MsgBox("Cannot read filesystem:" & err.ToString)
            End
        End Try 'File system
    End Sub 'Generate_TreeView
    ''' <summary>
    ''' Saves the edit boxes into file_name, but only for tag versions whose change flag is set, so
    ''' just viewing a file never rewrites it. Each version uses a fresh tag object: an unticked
    ''' checkbox removes that tag, and a ticked one with no data also removes it instead of writing
    ''' an empty tag. Errors are shown per version and both flags are cleared at the end either way,
    ''' so a failed save is not tried again on the next call.
    ''' </summary>
    Private Sub update_mp3(ByVal file_name As String)
        If v1_changed = False And v2_changed = False Then
            Exit Sub
        End If
        ' The v1 and v2 parts each have their own Try, so a failure in one still lets the other be
        ' saved.
        If v1_changed = True Then
            Try
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                If v1_checkbox.Checked = True Then
                    mp3_file.v1_song = TextBox1.Text
                    mp3_file.v1_artist = TextBox2.Text
                    mp3_file.v1_album = TextBox3.Text
                    mp3_file.v1_track = TextBox4.Text
                    mp3_file.v1_year = TextBox5.Text
                    mp3_file.v1_comment = TextBox6.Text
                    ' SelectedIndex -1 means no genre was picked; the single space matches the
                    ' blank first entry that show_with puts in the list.
                    If ComboBox1.SelectedIndex = -1 Then
                        mp3_file.v1_genre = " "
                    Else
                        mp3_file.v1_genre = ComboBox1.Text
                    End If

                    ' A total length of zero means every v1 box is empty; with all six blank the
                    ' tag is removed instead of written.
                    If (Len(TextBox1.Text) + Len(TextBox2.Text) _
                        + Len(TextBox3.Text) + Len(TextBox4.Text) _
                        + Len(TextBox5.Text) + Len(TextBox6.Text)) _
                        <> 0 Then
                        ' update or add to mp3 file
                        mp3_file.v1_write(file_name)
                    Else
                        ' remove id3v1 tag so to not trouble music player software
                        mp3_file.v1_remove(file_name)
                    End If
                Else
                    mp3_file.v1_remove(file_name)
                End If
                mp3_file = Nothing
            Catch err As Exception
                MsgBox("Could not update ID3v1 tag: " & err.Message)
            End Try
        End If
        If v2_changed = True Then
            Dim have_data As Boolean
            have_data = False
            Try
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                ' Only non-empty boxes are copied onto the object, and have_data records whether
                ' any was; with all eight empty the v2 tag is removed.
                If v2_checkbox.Checked = True Then
                    If v2_album.Text.Length Then
                        have_data = True
                        mp3_file.v2_album = v2_album.Text
                    End If
                    If v2_artist.Text.Length Then
                        have_data = True
                        mp3_file.v2_artist = v2_artist.Text
                    End If
                    If v2_comment.Text.Length Then
                        have_data = True
                        mp3_file.v2_comment = v2_comment.Text
                    End If
                    If v2_genre.Text.Length Then
                        have_data = True
                        mp3_file.v2_genre = v2_genre.Text
                    End If
                    If v2_song.Text.Length Then
                        have_data = True
                        mp3_file.v2_song = v2_song.Text
                    End If
                    If v2_track.Text.Length Then
                        have_data = True
                        mp3_file.v2_track = v2_track.Text
                    End If
                    If v2_url.Text.Length Then
                        have_data = True
                        mp3_file.v2_url = v2_url.Text
                    End If
                    If v2_year.Text.Length Then
                        have_data = True
                        mp3_file.v2_year = v2_year.Text
                    End If
                    If have_data = True Then
                        mp3_file.v2_write(file_name)
                    Else
                        mp3_file.v2_remove(file_name)
                    End If
                Else
                    mp3_file.v2_remove(file_name)
                End If
            Catch err As Exception
                MsgBox("Could not update ID3v2 tag: " & err.Message)
            End Try
        End If
        mp3_file = Nothing
        v1_changed = False
        v2_changed = False
    End Sub
    ''' <summary>
    ''' open_file joins path and file_name directly, so path must end in a backslash as tree tags
    ''' do. Filling or clearing the boxes and calling fields raises the TextChanged and
    ''' CheckedChanged handlers, which set the change flags; they are cleared at the end so a
    ''' freshly loaded file counts as unedited. Each tag version has its own Try, so a v1 read error
    ''' still lets v2 load.
    ''' </summary>
    Public Sub show_with(ByVal path As String, ByVal file_name As String)
        ' This function takes the current CD and file name, generates a MP3.id3 object
        ' then takes the contents of the object and puts them on the screen or turns the
        ' file ID3 tag off. 
        Path_Label.Text = path
        File_Name_Label.Text = file_name
        open_file = path & file_name
        ' first for the ID3v1 tag...
        Try
            mp3_file = New id3.Cmp3_idClass
            mp3_file.v1_read(open_file)
            ' Put data elements on form.
            ComboBox1.Items.Clear()
            ' The blank entry sits at index 0, so genre number n lands at list index n + 1; the
            ' loop adds numbers 0 through 146, 147 names in all, and the list is rebuilt on every
            ' call.
            ComboBox1.Items.Add(" ")
            For genre_counter As Integer = 0 To 146
                ComboBox1.Items.Add(mp3_file.v1_get_genre_name(genre_counter))
            Next genre_counter
            ' With no v1 tag, fields(1, False) unticks the checkbox and disables the boxes, and
            ' the boxes are emptied so no values from the file shown before remain.
            If mp3_file.v1_exists = False Then
                fields(1, False)
                TextBox1.Clear()
                TextBox2.Clear()
                TextBox3.Clear()
                TextBox4.Clear()
                TextBox5.Clear()
                TextBox6.Clear()
            Else
                fields(1, True)
                TextBox1.Text = mp3_file.v1_song
                TextBox2.Text = mp3_file.v1_artist
                TextBox3.Text = mp3_file.v1_album
                TextBox4.Text = mp3_file.v1_track
                TextBox5.Text = mp3_file.v1_year
                TextBox6.Text = mp3_file.v1_comment
                ComboBox1.Text = mp3_file.v1_genre
            End If
            mp3_file = Nothing
        Catch err As Exception
            MsgBox(err.ToString)
        End Try
        ' now process ID3v2 ################################################
        Try
            mp3_file = New id3.Cmp3_idClass
            mp3_file.v2_read(open_file)
            ' Put data elements on form.
            ' If there is not a v2 ID3 tag, clear the screen
            If mp3_file.v2_exists = False Then
                fields(2, False)
                v2_song.Clear()
                v2_artist.Clear()
                v2_album.Clear()
                v2_track.Clear()
                v2_year.Clear()
                v2_comment.Clear()
                v2_genre.Text = ""
                v2_url.Clear()
            Else
                fields(2, True)
                v2_song.Text = mp3_file.v2_song
                v2_artist.Text = mp3_file.v2_artist
                v2_album.Text = mp3_file.v2_album
                v2_genre.Text = mp3_file.v2_genre
                v2_track.Text = mp3_file.v2_track
                v2_year.Text = mp3_file.v2_year
                v2_comment.Text = mp3_file.v2_comment
                v2_url.Text = mp3_file.v2_url
            End If
            mp3_file = Nothing
            ' End of ID3v2 ################################################
        Catch err As Exception
            MsgBox(err.ToString)
        End Try
        v1_changed = False
        v2_changed = False
    End Sub
    ''' <summary>
    ''' Ticks or unticks the checkbox of a tag version and enables or disables its labels and edit
    ''' boxes together; version 1 means ID3v1 and any other value means ID3v2. Setting CheckState
    ''' raises CheckedChanged only when the state really changes, and that handler sets the change
    ''' flag and calls back here with the same state, so the second pass changes nothing and the
    ''' calls stop after one round.
    ''' </summary>
    Private Sub fields(ByVal version As Integer, ByVal newState As Boolean)
        If version = 1 Then
            If newState = True Then
                v1_checkbox.CheckState = CheckState.Checked
                Label2.Enabled = True
                Label3.Enabled = True
                Label4.Enabled = True
                Label5.Enabled = True
                Label6.Enabled = True
                Label7.Enabled = True
                Label8.Enabled = True
                TextBox1.Enabled = True
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox4.Enabled = True
                TextBox5.Enabled = True
                TextBox6.Enabled = True
                ComboBox1.Enabled = True
            Else
                v1_checkbox.CheckState = CheckState.Unchecked
                Label2.Enabled = False
                Label3.Enabled = False
                Label4.Enabled = False
                Label5.Enabled = False
                Label6.Enabled = False
                Label7.Enabled = False
                Label8.Enabled = False
                TextBox1.Enabled = False
                TextBox2.Enabled = False
                TextBox3.Enabled = False
                TextBox4.Enabled = False
                TextBox5.Enabled = False
                TextBox6.Enabled = False
                ComboBox1.Enabled = False
            End If
        Else
            If newState = True Then
                v2_checkbox.CheckState = CheckState.Checked
                Label9.Enabled = True
                Label10.Enabled = True
                Label11.Enabled = True
                Label12.Enabled = True
                Label13.Enabled = True
                Label14.Enabled = True
                Label15.Enabled = True
                Label17.Enabled = True
                v2_song.Enabled = True
                v2_album.Enabled = True
                v2_artist.Enabled = True
                v2_genre.Enabled = True
                v2_year.Enabled = True
                v2_track.Enabled = True
                v2_comment.Enabled = True
                v2_url.Enabled = True
            Else
                v2_checkbox.CheckState = CheckState.Unchecked
                Label9.Enabled = False
                Label10.Enabled = False
                Label11.Enabled = False
                Label12.Enabled = False
                Label13.Enabled = False
                Label14.Enabled = False
                Label15.Enabled = False
                Label17.Enabled = False
                v2_song.Enabled = False
                v2_album.Enabled = False
                v2_artist.Enabled = False
                v2_genre.Enabled = False
                v2_year.Enabled = False
                v2_track.Enabled = False
                v2_comment.Enabled = False
                v2_url.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the placeholder child of a node with its real subfolders each time it opens,
    ''' choosing the folder by image index. Drive nodes recover their letter from the label: in
    ''' Local Disk (C) the character two before the end is C, giving C:\. Nodes with other indexes,
    ''' such as Desktop and My Computer, return early and keep the children built at load.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' we only need to work on selecting sub folders when the user clicks on the 
        ' little plus to the left of the folder
        Dim current_directory As System.IO.DirectoryInfo
        Dim this_subdirectory As System.IO.DirectoryInfo
        Select Case e.Node.ImageIndex
            Case Is = 1 ' my documents
                current_directory = New System.IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\")

            Case Is = 4 ' floppy
                current_directory = New System.IO.DirectoryInfo(e.Node.Text.Substring(e.Node.Text.Length - 2, 1) & ":\")

            Case Is = 5 ' local
                current_directory = New System.IO.DirectoryInfo(e.Node.Text.Substring(e.Node.Text.Length - 2, 1) & ":\")

            Case Is = 6 ' cdrom
                current_directory = New System.IO.DirectoryInfo(e.Node.Text.Substring(e.Node.Text.Length - 2, 1) & ":\")

            Case Is = 7 ' unexpanded folder
                ' Folder nodes switch to the open-folder image 8; TreeView1_BeforeCollapse
                ' switches them back to 7.
                e.Node.ImageIndex = 8
                e.Node.SelectedImageIndex = 8
                current_directory = New System.IO.DirectoryInfo(e.Node.Tag)

            Case Is = 10 'network
                current_directory = New System.IO.DirectoryInfo(e.Node.Text.Substring(e.Node.Text.Length - 2, 1) & ":\")
            Case Else
                Exit Sub
        End Select
        ' Clearing drops the placeholder and any children from an earlier opening, so each opening
        ' reads the disk again.
        e.Node.Nodes.Clear()
        Try
            For Each this_subdirectory In current_directory.GetDirectories
                Dim node As TreeNode
                node = New TreeNode
                node.Text = this_subdirectory.Name
                node.ImageIndex = 7
                node.SelectedImageIndex = 7
                node.Tag = this_subdirectory.FullName & "\"
                e.Node.Nodes.Add(node)
                ' Same rule as at load: a placeholder child only for subfolders that have
                ' subfolders of their own. A subfolder that cannot be read throws here and stops
                ' the listing at that point, keeping the entries added so far.
                If this_subdirectory.GetDirectories.Length Then
                    node.Nodes.Add("")
                End If
            Next this_subdirectory
        Catch err As Exception
            MsgBox("Cannot list folders of " & e.Node.FullPath & ":" & err.ToString)
        End Try
    End Sub

    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        ' when a folder is collapsed, change the (-)minus to a (+)plus
        ' in the following line of code
        If e.Node.SelectedImageIndex = 8 Then
            ' Only open folders, image 8, change back; drive and special nodes keep their images.
            e.Node.ImageIndex = 7
            e.Node.SelectedImageIndex = 7
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' gets called if user a) selects a folder, or b) deselects a folder
        ' my computer=2, Network Places =3, in this case don't try to show the files
        ' because there aren't any of those folders which have files you can list
        If 2 = TreeView1.SelectedNode.SelectedImageIndex Or _
            3 = TreeView1.SelectedNode.SelectedImageIndex Or _
            TreeView1.SelectedNode.Tag Is Nothing _
            Then Exit Sub
        show_files()
    End Sub

    ''' <summary>
    ''' Refills the file list with the .mp3 files of the selected folder. Before the list is
    ''' replaced, pending edits to the file in the tag boxes are saved through update_mp3, since the
    ''' entry they belong to is about to disappear.
    ''' </summary>
    Private Sub show_files()
        Dim file As System.IO.FileInfo
        Dim directory_info As System.IO.DirectoryInfo = New _
            System.IO.DirectoryInfo(TreeView1.SelectedNode.Tag)
        ' The item count acts as a Boolean: an empty list means no file is loaded and there is
        ' nothing to save.
        If CheckedListBox1.Items.Count Then
            update_mp3(Path_Label.Text & File_Name_Label.Text)
        End If
        Try
            ' This first GetFiles only probes the folder: on a drive with no medium it throws, and
            ' the old list stays in place with a message. On success the list is cleared, which
            ' also clears the selection.
            directory_info.GetFiles()
            CheckedListBox1.Items.Clear()
        Catch err As Exception
            MsgBox("Device not Ready")
            Exit Sub
        End Try
        For Each file In directory_info.GetFiles()
            ' LCase makes the test ignore case, so .MP3 and .Mp3 files are listed too.
            If LCase(file.Extension) = ".mp3" Then
                CheckedListBox1.Items.Add(file.Name)
            End If
        Next
        ' Sorted keeps the entries in alphabetical order from here on, so list indexes refer to
        ' that order.
        CheckedListBox1.Sorted = True
    End Sub
    ''' <summary>
    ''' Saves the pending edits of the shown file on request; with an empty list or no file loaded
    ''' there is nothing to save.
    ''' </summary>
    Private Sub update_tag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles update_tag.Click
        If (CheckedListBox1.Items.Count = 0) Or _
            (File_Name_Label.Text.Length = 0) Then
            Exit Sub
        End If
        update_mp3(Path_Label.Text & File_Name_Label.Text)
    End Sub
    ''' <summary>
    ''' Same save as update_tag_Click, bound to another control.
    ''' </summary>
    Private Sub write_tags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles write_tags.Click
        If (CheckedListBox1.Items.Count = 0) Or _
            (File_Name_Label.Text.Length = 0) Then
            Exit Sub
        End If
        update_mp3(Path_Label.Text & File_Name_Label.Text)
    End Sub

    Private Sub exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exit_.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves pending edits first when a file is loaded, then closes; with nothing loaded it only
    ''' closes.
    ''' </summary>
    Private Sub exit_and_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exit_and_write.Click
        If (CheckedListBox1.Items.Count = 0) Or _
            (File_Name_Label.Text.Length = 0) Then
            Me.Close()
            Exit Sub
        End If
        update_mp3(Path_Label.Text & File_Name_Label.Text)
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The About window is shown without blocking; dropping the local reference does not close
        ' it.
        Dim about_box As About = New About()
        about_box.Show()
        about_box = Nothing
    End Sub

    ''' <summary>
    ''' Hides or shows Panel2 and moves Panel1 to fill the gap. The width of Panel2 is saved in
    ''' last_size when it is hidden and given back when it is shown, with Panel1 placed at a fixed
    ''' left edge of 205.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If (MenuItem4.Checked = True) Then
            ' this item is already checked. Uncheck it.
            MenuItem4.Checked = False
            Panel2.Visible = False
            Panel1.Left = 0
            last_size = Panel2.Width
        Else
            ' Item is not checked check it and show the playlist
            MenuItem4.Checked = True
            Panel1.Left = 205
            Panel2.Visible = True
            Panel2.Width = last_size
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as MenuItem4_Click, except that on showing, the saved width becomes the left
    ''' edge of Panel1 and the width of Panel2 is left as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (MenuItem4.Checked = True) Then
            MenuItem4.Checked = False
            Panel2.Visible = False
            Panel1.Left = 0
            last_size = Panel2.Width
        Else
            ' Item is not checked check it and show the playlist
            MenuItem4.Checked = True
            Panel1.Left = last_size
            Panel2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the menu is selected, so the write commands are enabled only while a file
    ''' name is shown.
    ''' </summary>
    Private Sub MenuItem5_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Select
        If File_Name_Label.Text <> "" Then
            write_tags.Enabled = True
            exit_and_write.Enabled = True
        Else
            write_tags.Enabled = False
            exit_and_write.Enabled = False
        End If
    End Sub

    Private Sub playlist_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Panel2 takes the form width left over by Panel1, and the tree is kept 23 pixels shorter
        ' than its panel.
        Panel2.Width = Me.Width - Panel1.Width
        TreeView1.Height = Panel2.Height - 23
    End Sub

    ''' <summary>
    ''' Saves the file being left, loads the newly selected one, and records the selection in
    ''' previous_index for CheckedListBox1_MouseDown.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        Dim new_filename As String
        Dim old_filename As String
        Dim old_path As String = Path_Label.Text
        ' Clearing the list leaves no selection. Nothing is saved here: show_files saves first, and
        ' a rename may have moved the file.
        If CheckedListBox1.SelectedIndex = -1 Then Exit Sub
        old_filename = File_Name_Label.Text
        ' The path comes from Path_Label, so the save goes to the folder the file was loaded from
        ' even if the tree selection has since moved.
        update_mp3(old_path & old_filename)
        new_filename = CheckedListBox1.Items(CheckedListBox1.SelectedIndex)
        ' show_with clears the change flags, so the save above has to come first.
        show_with(TreeView1.SelectedNode.Tag, new_filename)
        ' The first selection only fills slot 1; each later one shifts slot 1 into slot 0 before
        ' storing the new index.
        If previous_index(1) = -1 Then
            previous_index(1) = CheckedListBox1.SelectedIndex
        Else
            previous_index(0) = previous_index(1)
            previous_index(1) = CheckedListBox1.SelectedIndex
        End If
    End Sub

    Private Sub Splitter1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.Move
        ' Keeps Panel1, the tree, Button1 and ToolBar3 lined up with the width of Panel2 while the
        ' splitter moves.
        Panel1.Left = Panel2.Size.Width
        TreeView1.Width = Panel2.Size.Width
        Button1.Left = Panel2.Size.Width - 20
        ToolBar3.Width = Panel2.Size.Width + 10
    End Sub

    Private Sub v1_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v1_checkbox.CheckedChanged
        ' Any tick change counts as an edit: unticking makes update_mp3 remove the v1 tag, ticking
        ' lets it write the boxes.
        v1_changed = True
        If v1_checkbox.Checked = True Then
            fields(1, True)
        Else
            fields(1, False)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Each v1 edit box, and the genre list below, sets v1_changed on any change, including
        ' changes made by show_with and copy_v2_to_v1.
        v1_changed = True
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        v1_changed = True
    End Sub
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        v1_changed = True
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        v1_changed = True
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        v1_changed = True
    End Sub
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        v1_changed = True
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        v1_changed = True
    End Sub
    Private Sub v2_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_checkbox.CheckedChanged
        ' Any tick change counts as a v2 edit; unticking makes update_mp3 remove the v2 tag.
        v2_changed = True
        If v2_checkbox.Checked = True Then
            fields(2, True)
        Else
            fields(2, False)
        End If
    End Sub

    Private Sub v2_song_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_song.TextChanged
        ' Each v2 edit box sets v2_changed on any text change, including changes made by show_with
        ' and copy_v1_to_v2.
        v2_changed = True
    End Sub
    Private Sub v2_artist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_artist.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_album_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_album.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_genre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_genre.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_track_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_track.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_year_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_year.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_comment.TextChanged
        v2_changed = True
    End Sub
    Private Sub v2_url_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2_url.TextChanged
        v2_changed = True
    End Sub

    ''' <summary>
    ''' Copies ID3v1 into ID3v2 for every checked file. Checked files other than the selected one
    ''' are copied from their own v1 tag and skipped if they have none; the selected file is written
    ''' from the v1 boxes on screen instead, to both tags, and the v2 boxes are updated to match. An
    ''' error on one file is reported and the loop goes on.
    ''' </summary>
    Private Sub copy_v1_to_v2()
        Dim i As Integer
        Dim file As String
        For Each i In CheckedListBox1.CheckedIndices
            ' The selected file is left to the step after the loop, which uses the on-screen
            ' values that may not be saved yet.
            If i = CheckedListBox1.SelectedIndex Then
                Continue For
            End If
            Try
                ' Paths are built from the tag of the selected tree node plus the entry name, so
                ' the tree selection must still be the folder the list was filled from.
                file = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(i)
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                mp3_file.v1_read(file)
                If mp3_file.v1_exists = True Then
                    ' The v2 tag is read first and only seven fields are then assigned; v2_url is
                    ' not one of them.
                    mp3_file.v2_read(file)
                    mp3_file.v2_album = mp3_file.v1_album
                    mp3_file.v2_artist = mp3_file.v1_artist
                    mp3_file.v2_song = mp3_file.v1_song
                    mp3_file.v2_track = mp3_file.v1_track
                    mp3_file.v2_genre = mp3_file.v1_genre
                    mp3_file.v2_year = mp3_file.v1_year
                    mp3_file.v2_comment = mp3_file.v1_comment
                    mp3_file.v2_write(file)
                    mp3_file = Nothing
                Else
                    mp3_file = Nothing
                End If

            Catch err As Exception
                MsgBox("could not open: " & file & " for writing.")
            End Try
        Next i
        ' Runs only with a selection and the v1 checkbox not unticked. An empty genre box becomes
        ' Other for both tags, and because the selected file is written from the boxes, unsaved v1
        ' edits reach the file here too.
        If CheckedListBox1.SelectedIndex <> -1 And v1_checkbox.CheckState <> CheckState.Unchecked Then
            Dim v1_s_genre, tfile As String
            If ComboBox1.Text.Length > 0 Then
                v1_s_genre = ComboBox1.Text
            Else
                v1_s_genre = "Other"
            End If
            tfile = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(CheckedListBox1.SelectedIndex)
            mp3_file = Nothing
            mp3_file = New id3.Cmp3_idClass
            mp3_file.v2_read(tfile)
            mp3_file.v1_read(tfile)
            mp3_file.v2_album = TextBox3.Text
            mp3_file.v2_artist = TextBox2.Text
            mp3_file.v2_song = TextBox1.Text
            mp3_file.v2_track = TextBox4.Text
            mp3_file.v2_genre = v1_s_genre
            mp3_file.v2_year = TextBox5.Text
            mp3_file.v2_comment = TextBox6.Text
            mp3_file.v2_write(tfile)
            mp3_file.v1_album = TextBox3.Text
            mp3_file.v1_artist = TextBox2.Text
            mp3_file.v1_comment = TextBox6.Text
            mp3_file.v1_genre = v1_s_genre
            mp3_file.v1_song = TextBox1.Text
            mp3_file.v1_track = TextBox4.Text
            mp3_file.v1_year = TextBox5.Text
            mp3_file.v1_write(tfile)
            ' Ticking the v2 checkbox and setting the boxes mark v2 as changed, so the next
            ' update_mp3 writes these values again from the v2 boxes.
            fields(2, True)
            v2_checkbox.CheckState = CheckState.Checked
            v2_changed = True
            v2_song.Text = TextBox1.Text
            v2_artist.Text = TextBox2.Text
            v2_album.Text = TextBox3.Text
            v2_track.Text = TextBox4.Text
            v2_year.Text = TextBox5.Text
            v2_comment.Text = TextBox6.Text
            v2_genre.Text = v1_s_genre
        End If
    End Sub
    ''' <summary>
    ''' Mirror of copy_v1_to_v2: checked files other than the selected one get their v1 tag from
    ''' their own v2 tag, files without v2 are skipped, and the selected file is written from the v2
    ''' boxes to both tags, with an empty genre box becoming Other.
    ''' </summary>
    Private Sub copy_v2_to_v1()
        Dim i As Integer
        Dim file As String
        For Each i In CheckedListBox1.CheckedIndices
            If i = CheckedListBox1.SelectedIndex Then
                Continue For
            End If
            Try
                file = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(i)
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                mp3_file.v2_read(file)
                mp3_file.v1_read(file)
                ' Both tags were read, so the seven v2 values replace the v1 data in the object;
                ' the file is written only when a v2 tag exists.
                If mp3_file.v2_exists = True Then
                    mp3_file.v1_album = mp3_file.v2_album
                    mp3_file.v1_artist = mp3_file.v2_artist
                    mp3_file.v1_song = mp3_file.v2_song
                    mp3_file.v1_track = mp3_file.v2_track
                    mp3_file.v1_genre = mp3_file.v2_genre
                    mp3_file.v1_year = mp3_file.v2_year
                    mp3_file.v1_comment = mp3_file.v2_comment
                    mp3_file.v1_write(file)
                    mp3_file = Nothing
                Else
                    mp3_file = Nothing
                End If

            Catch err As Exception
                MsgBox("could not open: " & file & " for writing.")
            End Try
        Next i
        ' Runs only with a selection and the v2 checkbox not unticked. Afterwards the v1 boxes are
        ' filled from the v2 boxes, which sets v1_changed again; v2_url has no v1 field and is not
        ' copied.
        If CheckedListBox1.SelectedIndex <> -1 And v2_checkbox.CheckState <> CheckState.Unchecked Then
            Dim v2_s_genre, tfile As String
            tfile = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(CheckedListBox1.SelectedIndex)
            mp3_file = Nothing
            mp3_file = New id3.Cmp3_idClass
            If v2_genre.Text.Length = 0 Then
                v2_s_genre = "Other"
            Else
                v2_s_genre = v2_genre.Text
            End If
            mp3_file.v1_read(tfile)
            mp3_file.v2_read(tfile)

            mp3_file.v1_album = v2_album.Text
            mp3_file.v1_artist = v2_artist.Text
            mp3_file.v1_song = v2_song.Text
            mp3_file.v1_track = v2_track.Text
            mp3_file.v1_genre = v2_s_genre
            mp3_file.v1_year = v2_year.Text
            mp3_file.v1_comment = v2_comment.Text
            mp3_file.v1_write(tfile)

            mp3_file.v2_album = v2_album.Text
            mp3_file.v2_artist = v2_artist.Text
            mp3_file.v2_song = v2_song.Text
            mp3_file.v2_track = v2_track.Text
            mp3_file.v2_genre = v2_s_genre
            mp3_file.v2_year = v2_year.Text
            mp3_file.v2_comment = v2_comment.Text
            mp3_file.v2_write(tfile)
            ' fields(1, True) ticks and enables the v1 controls so the copied values show and are
            ' saved by the next update_mp3.
            fields(1, True)
            v1_changed = True
            TextBox1.Text = v2_song.Text
            TextBox2.Text = v2_artist.Text
            TextBox3.Text = v2_album.Text
            TextBox4.Text = v2_track.Text
            TextBox5.Text = v2_year.Text
            TextBox6.Text = v2_comment.Text
            ComboBox1.Text = v2_s_genre
        End If
    End Sub

    ''' <summary>
    ''' Renames each checked file by filling the TextBox7 pattern with values from its v1 tag, or
    ''' its v2 tag when RadioButton1 is off. For artist Offspring, album Smash, track 07 and title
    ''' Self Esteem, the pattern %1 - %3 - %4 - %2.mp3 gives Offspring - Smash - 07 - Self
    ''' Esteem.mp3. Each file has its own Try, so one failure is reported and the rest go on.
    ''' </summary>
    Private Sub rename_files()
        Dim i As Integer
        Dim file, new_file_name, file_pattern As String
        Dim from_v1 As Boolean
        If CheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox("You must check one or more mp3 files for this function to work")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            from_v1 = True
        Else
            from_v1 = False
        End If
        file_pattern = TextBox7.Text
        If CheckedListBox1.CheckedIndices.Count = 0 Then
            MsgBox("Check the parse string, unable to generate filenames")
            Exit Sub
        End If
        For Each i In CheckedListBox1.CheckedIndices
            file = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(i)
            Try
                new_file_name = file_pattern
                If from_v1 = True Then
                    mp3_file = Nothing
                    mp3_file = New id3.Cmp3_idClass
                    mp3_file.v1_read(file)
                    ' Replace changes every occurrence, so a placeholder used twice appears twice
                    ' in the name; text outside placeholders, such as the extension, passes
                    ' through as written.
                    If new_file_name.IndexOf("%1") <> -1 Then
                        new_file_name = new_file_name.Replace("%1", mp3_file.v1_artist)
                    End If
                    If new_file_name.IndexOf("%2") <> -1 Then
                        new_file_name = new_file_name.Replace("%2", mp3_file.v1_song)
                    End If
                    If new_file_name.IndexOf("%3") <> -1 Then
                        new_file_name = new_file_name.Replace("%3", mp3_file.v1_album)
                    End If
                    If new_file_name.IndexOf("%4") <> -1 Then
                        new_file_name = new_file_name.Replace("%4", mp3_file.v1_track)
                    End If
                    mp3_file = Nothing
                Else
                    mp3_file = Nothing
                    mp3_file = New id3.Cmp3_idClass
                    mp3_file.v2_read(file)
                    If new_file_name.IndexOf("%1") <> -1 Then
                        new_file_name = new_file_name.Replace("%1", mp3_file.v2_artist)
                    End If
                    If new_file_name.IndexOf("%2") <> -1 Then
                        new_file_name = new_file_name.Replace("%2", mp3_file.v2_song)
                    End If
                    If new_file_name.IndexOf("%3") <> -1 Then
                        new_file_name = new_file_name.Replace("%3", mp3_file.v2_album)
                    End If
                    If new_file_name.IndexOf("%4") <> -1 Then
                        new_file_name = new_file_name.Replace("%4", mp3_file.v2_track)
                    End If
                    mp3_file = Nothing
                End If
                ' The new name is resolved against the folder and must still start with the full
                ' folder path, compared ignoring case. The tag ends in a backslash, so a pattern
                ' such as ..\%2.mp3 resolves to the parent folder and is rejected by the exception
                ' below, reported by the Catch, before anything is renamed.
                Dim base_folder As String = System.IO.Path.GetFullPath(TreeView1.SelectedNode.Tag)
                new_file_name = System.IO.Path.GetFullPath(TreeView1.SelectedNode.Tag & new_file_name)
                If Not new_file_name.StartsWith(base_folder, StringComparison.OrdinalIgnoreCase) Then
                    Throw New System.ArgumentException("New file name is outside of " & base_folder & ": " & new_file_name)
                End If
                ' Rename is the Visual Basic runtime function that moves the file to the new full
                ' path.
                Rename(file, new_file_name)

            Catch err As Exception
                MsgBox("could not open: " & file & err.ToString)
            End Try
        Next i
        ' Emptying the list first leaves show_files nothing to save, so it does not write tags to
        ' old names that may no longer exist.
        CheckedListBox1.Items.Clear()
        show_files()
    End Sub
    ''' <summary>
    ''' Fills the tags of each checked file by splitting its file name with the TextBox8 pattern,
    ''' the reverse of rename_files. The pattern is analysed once into the order of its placeholders
    ''' and the literal separators between them; each file name is then cut at those separators and
    ''' the pieces go to v1 when use_v1 is ticked, to v2 when use_v2 is ticked, or to both.
    ''' </summary>
    Private Sub change_id3_tags()
        Dim file, new_file, file_pattern As String
        If CheckedListBox1.CheckedItems.Count = 0 Then
            MsgBox("You must check one or more mp3 files for this function to work")
            Exit Sub
        End If
        file_pattern = TextBox8.Text
        Dim artist, song_title, album_name, track_number As String
        Dim order_codes(3) As Integer
        Dim num_of_specs, start_at, comparator, end_at As Integer
        Dim field_positions() As Integer
        Dim field_codes() As String
        Dim separators() As String
        ' order_codes holds the first position of each placeholder found, filled in placeholder
        ' number order; unused slots stay -1. Only the first occurrence of each placeholder
        ' counts.
        num_of_specs = 0
        order_codes(0) = -1
        order_codes(1) = -1
        order_codes(2) = -1
        order_codes(3) = -1
        ' find the order of the files we are going to replace 
        ' from the passed
        ' in string.
        ' loop through and find the numbers. Sort them and put
        ' that into an array. While doing this count the number of
        ' replacments we'll find into a var and create a fence array
        ' fences posts will be the spacers between the replacement
        ' fence posts will be the difference between order_codes.
        If file_pattern.IndexOf("%1", 0) <> -1 Then
            order_codes(num_of_specs) = file_pattern.IndexOf("%1", 0)
            num_of_specs = num_of_specs + 1
        End If
        If file_pattern.IndexOf("%2", 0) <> -1 Then
            order_codes(num_of_specs) = file_pattern.IndexOf("%2", 0)
            num_of_specs = num_of_specs + 1
        End If
        If file_pattern.IndexOf("%3", 0) <> -1 Then
            order_codes(num_of_specs) = file_pattern.IndexOf("%3", 0)
            num_of_specs = num_of_specs + 1
        End If
        If file_pattern.IndexOf("%4", 0) <> -1 Then
            order_codes(num_of_specs) = file_pattern.IndexOf("%4", 0)
            num_of_specs = num_of_specs + 1
        End If
        ' Sorting moves the -1 slots to the front and the found positions into pattern order: for
        ' %1 - %3 - %4 - %2.mp3 the positions 0, 15, 5, 10 become 0, 5, 10, 15.
        Array.Sort(order_codes)
        ' One extra slot holds the pattern length as an end marker for the last separator, so the
        ' example gives 0, 5, 10, 15, 21.
        ReDim field_positions(num_of_specs)
        field_positions(num_of_specs) = file_pattern.Length
        start_at = 0
        comparator = 0
        ' Copying only entries that are not -1 packs the positions into the first num_of_specs
        ' slots.
        While comparator <= 3
            If order_codes(comparator) <> -1 Then
                field_positions(start_at) = order_codes(comparator)
                start_at = start_at + 1
            End If
            comparator = comparator + 1
        End While

        ReDim field_codes(num_of_specs - 1)
        For comparator = 0 To num_of_specs - 1
            ' field_codes(k) holds the digit after the k-th "%" in pattern order, and the Select
            ' below uses it to pick the field. For the example this is "1", "3", "4", "2".
            field_codes(comparator) = file_pattern.Chars(field_positions(comparator) + 1)
        Next comparator
        ' at this point we know the order of the things in the file pattern based on 
        ' how replacement index's are valued % 1 = 1, % 2=2, % 3=3 % 4 = 4 and how
        ' these digits are arranged in replacement fields.
        ReDim separators(num_of_specs - 1)
        ' Each separator is the text from two characters after a placeholder up to the next
        ' placeholder or the end: for the example, space-dash-space three times and then .mp3.
        ' Text before the first placeholder is not kept, so the first field starts at the very
        ' beginning of the file name.
        For comparator = 0 To num_of_specs - 1
            separators(comparator) = file_pattern.Substring(field_positions(comparator) + 2, field_positions(comparator + 1) - (field_positions(comparator) + 2))
        Next comparator
        ' and how the numbers are associtaed with there search strings
        ' i.e. 1,2,3,4 = -1,-2,3-,SOMETHING
        For Each end_at In CheckedListBox1.CheckedIndices
            new_file = CheckedListBox1.Items(end_at)
            file = TreeView1.SelectedNode.Tag
            Try
                artist = ""
                song_title = ""
                album_name = ""
                track_number = ""
                start_at = 0
                For comparator = 0 To num_of_specs - 1
                    ' Each field runs from start_at to its separator: for Offspring - Smash - 07 -
                    ' Self Esteem.mp3 the cuts fall at 9, 17, 22 and 36, giving Offspring, Smash,
                    ' 07 and Self Esteem. A missing separator gives -1 here, Substring then
                    ' throws, and that file is reported and skipped.
                    end_at = new_file.IndexOf(separators(comparator), start_at)
                    Select Case field_codes(comparator)
                        Case Is = "1" 'artist
                            artist = new_file.Substring(start_at, end_at - start_at)
                        Case Is = "2"   'songtitle
                            song_title = new_file.Substring(start_at, end_at - start_at)
                        Case Is = "3"  'album
                            album_name = new_file.Substring(start_at, end_at - start_at)
                        Case Is = "4"    'track #
                            track_number = new_file.Substring(start_at, end_at - start_at)
                            ' Track numbers are trimmed and padded to two digits: 7 becomes 07, 12
                            ' stays 12, and an empty field becomes 0.
                            track_number = track_number.Trim()
                            If track_number.Length = 1 Then
                                track_number = "0" & track_number
                            ElseIf track_number.Length = 0 Then
                                track_number = "0"
                            End If
                        Case Else
                            MsgBox("Check the parse string, unable to recognize fields from file names")
                            Exit Sub

                    End Select
                    ' The next field starts just past the separator, so its length decides the
                    ' jump, e.g. 9 + 3 = 12 for the first cut of the example.
                    start_at = end_at + separators(comparator).Length
                Next comparator
                ' With all four values empty, as when the pattern has no placeholders, the whole
                ' method returns at once: the remaining files are left alone and the display is
                ' not refreshed.
                If artist.Length = 0 And song_title.Length = 0 And album_name.Length = 0 And track_number.Length = 0 Then
                    Exit Sub
                End If
                mp3_file = Nothing
                new_file = file & new_file
                ' The v1 write sets genre Other and blanks year and comment, so the old values of
                ' those three fields are not kept.
                If use_v1.CheckState = CheckState.Checked Then
                    mp3_file = New id3.Cmp3_idClass
                    mp3_file.v1_read(new_file)
                    mp3_file.v1_album = album_name
                    mp3_file.v1_artist = artist
                    mp3_file.v1_track = track_number
                    mp3_file.v1_song = song_title
                    mp3_file.v1_genre = "Other"
                    mp3_file.v1_year = ""
                    mp3_file.v1_comment = ""
                    mp3_file.v1_write(new_file)
                    mp3_file = Nothing
                End If
                ' For v2 only non-empty values are assigned; year, comment, genre and URL are not
                ' set here.
                If use_v2.CheckState = CheckState.Checked Then
                    mp3_file = New id3.Cmp3_idClass
                    mp3_file.v2_read(new_file)
                    If album_name.Length Then
                        mp3_file.v2_album = album_name
                    End If
                    If artist.Length Then
                        mp3_file.v2_artist = artist
                    End If
                    If track_number.Length Then
                        mp3_file.v2_track = track_number
                    End If
                    If song_title.Length Then
                        mp3_file.v2_song = song_title
                    End If
                    mp3_file.v2_write(new_file)
                End If
                mp3_file = Nothing
            Catch err As Exception
                MsgBox("could not open: " & new_file & err.ToString)
            End Try
        Next
        ' With no selection the first entry is selected, which raises
        ' CheckedListBox1_SelectedIndexChanged; show_with then loads the boxes so they show the
        ' tags just written.
        If CheckedListBox1.SelectedIndex = -1 Then
            CheckedListBox1.SelectedIndex = 0
        End If
        show_with(TreeView1.SelectedNode.Tag, CheckedListBox1.Items(CheckedListBox1.SelectedIndex))

    End Sub
    ''' <summary>
    ''' Checks every entry; select_all and unselect_all change check marks only, not the selection.
    ''' </summary>
    Private Sub select_all()
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(i, CheckState.Checked)
        Next i
    End Sub
    Private Sub unselect_all()
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemCheckState(i, CheckState.Unchecked)
        Next i
    End Sub

    ''' <summary>
    ''' Removes the ID3v1 tag from every checked file, reporting failures one by one, then reloads
    ''' the selected file, or the first one when none is selected, so the boxes show the result.
    ''' When an entry is already selected, show_with reloads it without saving, so unsaved box edits
    ''' give way to the file contents.
    ''' </summary>
    Private Sub clear_v1()
        Dim tfile As String
        If CheckedListBox1.Items.Count <= 0 Or CheckedListBox1.CheckedIndices.Count = 0 Then
            MsgBox("You must check one or more mp3 files for this function to work")
            Exit Sub
        End If
        For Each t_index As Integer In CheckedListBox1.CheckedIndices
            tfile = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(t_index)
            Try
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                mp3_file.v1_remove(tfile)
                mp3_file = Nothing
            Catch err As Exception
                MsgBox("could not remove ID3v1 from " & tfile)
            End Try
        Next t_index
        If CheckedListBox1.SelectedIndex = -1 Then
            CheckedListBox1.SelectedIndex = 0
        End If
        show_with(TreeView1.SelectedNode.Tag, CheckedListBox1.Items(CheckedListBox1.SelectedIndex))
    End Sub
    ''' <summary>
    ''' Same as clear_v1, for ID3v2 tags.
    ''' </summary>
    Private Sub clear_v2()
        Dim tfile As String
        If CheckedListBox1.Items.Count = 0 Or CheckedListBox1.CheckedIndices.Count = 0 Then
            MsgBox("You must check one or more mp3 files for this function to work")
            Exit Sub
        End If
        For Each t_index As Integer In CheckedListBox1.CheckedIndices
            tfile = TreeView1.SelectedNode.Tag & CheckedListBox1.Items(t_index)
            Try
                mp3_file = Nothing
                mp3_file = New id3.Cmp3_idClass
                mp3_file.v2_remove(tfile)
                mp3_file = Nothing
            Catch err As Exception
                MsgBox("could not remove ID3v2 from " & tfile)
            End Try
        Next t_index
        If CheckedListBox1.SelectedIndex = -1 Then
            CheckedListBox1.SelectedIndex = 0
        End If
        show_with(TreeView1.SelectedNode.Tag, CheckedListBox1.Items(CheckedListBox1.SelectedIndex))
    End Sub
    Private Sub start_copying_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles start_copying.Click
        change_id3_tags()
    End Sub

    Private Sub start_renaming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles start_renaming.Click
        rename_files()
    End Sub

    ''' <summary>
    ''' Opens the help file named by HelpProvider1.HelpNamespace: at its contents for code 1, or at
    ''' a named page for codes 2 and 3; any other code does nothing.
    ''' </summary>
    Private Sub show_help(ByVal code As Integer)
        ' code values: 1 is playlist help, 2 is generate file names help, 3 generate id3 tags
        Select Case code
            Case Is = 1 '  show main playlist help 
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents, 0)
            Case Is = 2 ' Show the rename files option help
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, "generate.htm")
            Case Is = 3 ' Show the copy id3 to file name and file name to id3 help
                Help.ShowHelp(Me, HelpProvider1.HelpNamespace, "rename.htm")
        End Select
    End Sub


    Private Sub file_id3_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles file_id3_help.Click
        show_help(2)
    End Sub


    Private Sub id3_file_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles id3_file_help.Click
        show_help(3)
    End Sub

    ''' <summary>
    ''' Dispatches on the position of the clicked button in ToolBar1.Buttons, so reordering the
    ''' buttons changes which action runs; position 2 has no action.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case Is = 0
                ' copy ID3v1 >>> to ID3v2 all fields
                copy_v1_to_v2()
            Case Is = 1
                ' copy ID3v2 >>> to ID3v1 all fields
                copy_v2_to_v1()
            Case Is = 2
                ' Nothing
            Case Is = 3
                'select all
                select_all()
            Case Is = 4
                ' unselect all
                unselect_all()
            Case Is = 5
                ' Clear ID3v1 checked
                clear_v1()
            Case Is = 6
                ' Clear ID3v2 checked
                clear_v2()
            Case Is = 7
                'help
                show_help(1)
            Case Else
                MsgBox("Error #20")
        End Select
    End Sub

    Private Sub playlist_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        show_help(1)
    End Sub

    ''' <summary>
    ''' Clicks with X below 15 fall on the check box at the left of an entry. SelectedIndexChanged
    ''' stores each new selection in previous_index(1), so the toggle runs only when the current
    ''' selection differs from the last one recorded there.
    ''' </summary>
    Private Sub CheckedListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseDown
        ' if the user clicks a check mark, unchecked => checked state; 
        ' checked => unchecked
        ' the user clicking a check box returns a mouse_down after a selected_index_changed   
        ' thus the previous index is great for de-bounceing the mouse down
        If e.X < 15 And previous_index(1) <> CheckedListBox1.SelectedIndex And CheckedListBox1.SelectedIndex <> -1 Then
            ' The check state is flipped here: unchecked becomes checked, and checked or
            ' indeterminate becomes unchecked.
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Unchecked Then
                CheckedListBox1.SetItemCheckState(CheckedListBox1.SelectedIndex, CheckState.Checked)
            Else
                CheckedListBox1.SetItemCheckState(CheckedListBox1.SelectedIndex, CheckState.Unchecked)
            End If
        End If


    End Sub
End Class
