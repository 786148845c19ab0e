Partial Class playlist
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents v1_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents v2_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ID3v1 As System.Windows.Forms.TabPage
    Friend WithEvents ID3v2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents v2_url As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents v2_genre As System.Windows.Forms.ComboBox
    Friend WithEvents v2_song As System.Windows.Forms.TextBox
    Friend WithEvents v2_track As System.Windows.Forms.TextBox
    Friend WithEvents v2_artist As System.Windows.Forms.TextBox
    Friend WithEvents v2_year As System.Windows.Forms.TextBox
    Friend WithEvents v2_comment As System.Windows.Forms.TextBox
    Friend WithEvents v2_album As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents id3_file_help As System.Windows.Forms.Button
    Friend WithEvents write_tags As System.Windows.Forms.MenuItem
    Friend WithEvents exit_and_write As System.Windows.Forms.MenuItem
    Friend WithEvents exit_ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar3 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents update_tag As System.Windows.Forms.Button
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents use_v1 As System.Windows.Forms.CheckBox
    Friend WithEvents use_v2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents start_renaming As System.Windows.Forms.Button
    Friend WithEvents start_copying As System.Windows.Forms.Button
    Friend WithEvents File_Name_Label As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Path_Label As System.Windows.Forms.Label
    Friend WithEvents file_id3_help As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.write_tags = New System.Windows.Forms.MenuItem
        Me.exit_and_write = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.exit_ = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ToolBar3 = New System.Windows.Forms.ToolBar
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.Path_Label = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.File_Name_Label = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ID3v1 = New System.Windows.Forms.TabPage
        Me.ID3v2 = New System.Windows.Forms.TabPage
        Me.v1_checkbox = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.v2_checkbox = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.v2_song = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.v2_artist = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.v2_album = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.v2_track = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.v2_year = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.v2_comment = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.v2_genre = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.v2_url = New System.Windows.Forms.TextBox
        Me.update_tag = New System.Windows.Forms.Button
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.start_renaming = New System.Windows.Forms.Button
        Me.file_id3_help = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.use_v1 = New System.Windows.Forms.CheckBox
        Me.use_v2 = New System.Windows.Forms.CheckBox
        Me.start_copying = New System.Windows.Forms.Button
        Me.id3_file_help = New System.Windows.Forms.Button
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ID3v1.SuspendLayout()
        Me.ID3v2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.write_tags, Me.exit_and_write, Me.MenuItem6, Me.exit_})
        Me.MenuItem5.Text = "&File"
        '
        'write_tags
        '
        Me.write_tags.Index = 0
        Me.write_tags.Text = "&Write tags"
        '
        'exit_and_write
        '
        Me.exit_and_write.Index = 1
        Me.exit_and_write.Text = "Write tags and e&xit"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'exit_
        '
        Me.exit_.Index = 3
        Me.exit_.Text = "E&xit"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4})
        Me.MenuItem1.Text = "&View"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Checked = True
        Me.MenuItem4.Text = "&Folders"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem7, Me.MenuItem3})
        Me.MenuItem2.Text = "&Help"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "&Contents"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "&About"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        For i As Integer = 0 To 10
            Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Next i
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "FrontEnd.htm"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TreeView1)
        Me.Panel2.Controls.Add(Me.ToolBar3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(205, 600)
        Me.Panel2.TabIndex = 0
        '
        'ToolBar3
        '
        Me.ToolBar3.AutoSize = False
        Me.ToolBar3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar3.DropDownArrows = True
        Me.ToolBar3.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar3.Name = "ToolBar3"
        Me.ToolBar3.ShowToolTips = True
        Me.ToolBar3.Size = New System.Drawing.Size(215, 23)
        Me.ToolBar3.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 23)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(205, 577)
        Me.TreeView1.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(205, 0)
        Me.Splitter1.MinExtra = 584
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 600)
        Me.Splitter1.TabIndex = 3
        '
        'Button1
        '
        Me.ToolTip1.SetToolTip(Me.Button1, "Show or hide the folder pane")
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(185, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "<"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Path_Label)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.File_Name_Label)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Controls.Add(Me.CheckedListBox1)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.update_tag)
        Me.Panel1.Controls.Add(Me.TabControl2)
        Me.Panel1.Location = New System.Drawing.Point(205, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 600)
        Me.Panel1.TabIndex = 5
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckedListBox1.IntegralHeight = False
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 8)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(172, 584)
        Me.CheckedListBox1.TabIndex = 6
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8})
        Me.ToolBar1.Divider = False
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(210, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(374, 40)
        Me.ToolBar1.TabIndex = 7
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Text = "v1 > v2"
        Me.ToolBarButton1.ToolTipText = "Copy ID3v1 to ID3v2"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Text = "v2 > v1"
        Me.ToolBarButton2.ToolTipText = "Copy ID3v2 to ID3v1"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Text = "All"
        Me.ToolBarButton4.ToolTipText = "Check all files"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Text = "None"
        Me.ToolBarButton5.ToolTipText = "Check no files"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Text = "- v1"
        Me.ToolBarButton6.ToolTipText = "Remove ID3v1 from the checked files"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Text = "- v2"
        Me.ToolBarButton7.ToolTipText = "Remove ID3v2 from the checked files"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Text = "Help"
        Me.ToolBarButton8.ToolTipText = "Help contents"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(210, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 16)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Folder:"
        '
        'Path_Label
        '
        Me.Path_Label.Location = New System.Drawing.Point(256, 46)
        Me.Path_Label.Name = "Path_Label"
        Me.Path_Label.Size = New System.Drawing.Size(328, 16)
        Me.Path_Label.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(210, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 16)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "File:"
        '
        'File_Name_Label
        '
        Me.File_Name_Label.Location = New System.Drawing.Point(256, 64)
        Me.File_Name_Label.Name = "File_Name_Label"
        Me.File_Name_Label.Size = New System.Drawing.Size(328, 16)
        Me.File_Name_Label.TabIndex = 11
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ID3v1)
        Me.TabControl1.Controls.Add(Me.ID3v2)
        Me.TabControl1.Location = New System.Drawing.Point(210, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(374, 262)
        Me.TabControl1.TabIndex = 12
        '
        'ID3v1
        '
        Me.ID3v1.Controls.Add(Me.v1_checkbox)
        Me.ID3v1.Controls.Add(Me.Label2)
        Me.ID3v1.Controls.Add(Me.TextBox1)
        Me.ID3v1.Controls.Add(Me.Label3)
        Me.ID3v1.Controls.Add(Me.TextBox2)
        Me.ID3v1.Controls.Add(Me.Label4)
        Me.ID3v1.Controls.Add(Me.TextBox3)
        Me.ID3v1.Controls.Add(Me.Label5)
        Me.ID3v1.Controls.Add(Me.TextBox4)
        Me.ID3v1.Controls.Add(Me.Label6)
        Me.ID3v1.Controls.Add(Me.TextBox5)
        Me.ID3v1.Controls.Add(Me.Label7)
        Me.ID3v1.Controls.Add(Me.TextBox6)
        Me.ID3v1.Controls.Add(Me.Label8)
        Me.ID3v1.Controls.Add(Me.ComboBox1)
        Me.ID3v1.Location = New System.Drawing.Point(4, 22)
        Me.ID3v1.Name = "ID3v1"
        Me.ID3v1.Size = New System.Drawing.Size(366, 236)
        Me.ID3v1.TabIndex = 13
        Me.ID3v1.Text = "ID3v1"
        '
        'ID3v2
        '
        Me.ID3v2.Controls.Add(Me.v2_checkbox)
        Me.ID3v2.Controls.Add(Me.Label9)
        Me.ID3v2.Controls.Add(Me.v2_song)
        Me.ID3v2.Controls.Add(Me.Label10)
        Me.ID3v2.Controls.Add(Me.v2_artist)
        Me.ID3v2.Controls.Add(Me.Label11)
        Me.ID3v2.Controls.Add(Me.v2_album)
        Me.ID3v2.Controls.Add(Me.Label12)
        Me.ID3v2.Controls.Add(Me.v2_track)
        Me.ID3v2.Controls.Add(Me.Label13)
        Me.ID3v2.Controls.Add(Me.v2_year)
        Me.ID3v2.Controls.Add(Me.Label14)
        Me.ID3v2.Controls.Add(Me.v2_comment)
        Me.ID3v2.Controls.Add(Me.Label15)
        Me.ID3v2.Controls.Add(Me.v2_genre)
        Me.ID3v2.Controls.Add(Me.Label17)
        Me.ID3v2.Controls.Add(Me.v2_url)
        Me.ID3v2.Location = New System.Drawing.Point(4, 22)
        Me.ID3v2.Name = "ID3v2"
        Me.ID3v2.Size = New System.Drawing.Size(366, 236)
        Me.ID3v2.TabIndex = 14
        Me.ID3v2.Text = "ID3v2"
        '
        'v1_checkbox
        '
        Me.v1_checkbox.Location = New System.Drawing.Point(8, 8)
        Me.v1_checkbox.Name = "v1_checkbox"
        Me.v1_checkbox.Size = New System.Drawing.Size(200, 20)
        Me.v1_checkbox.TabIndex = 15
        Me.v1_checkbox.Text = "ID3v1 tag"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Song:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(72, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(280, 20)
        Me.TextBox1.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Artist:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(72, 59)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(280, 20)
        Me.TextBox2.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Album:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(72, 84)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(280, 20)
        Me.TextBox3.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Track:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(72, 109)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(40, 20)
        Me.TextBox4.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Year:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(72, 134)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(50, 20)
        Me.TextBox5.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Comment:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(72, 159)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(280, 20)
        Me.TextBox6.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 187)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Genre:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(72, 184)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox1.TabIndex = 29
        '
        'v2_checkbox
        '
        Me.v2_checkbox.Location = New System.Drawing.Point(8, 8)
        Me.v2_checkbox.Name = "v2_checkbox"
        Me.v2_checkbox.Size = New System.Drawing.Size(200, 20)
        Me.v2_checkbox.TabIndex = 30
        Me.v2_checkbox.Text = "ID3v2 tag"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Song:"
        '
        'v2_song
        '
        Me.v2_song.Location = New System.Drawing.Point(72, 34)
        Me.v2_song.Name = "v2_song"
        Me.v2_song.Size = New System.Drawing.Size(280, 20)
        Me.v2_song.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 16)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Artist:"
        '
        'v2_artist
        '
        Me.v2_artist.Location = New System.Drawing.Point(72, 59)
        Me.v2_artist.Name = "v2_artist"
        Me.v2_artist.Size = New System.Drawing.Size(280, 20)
        Me.v2_artist.TabIndex = 34
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 16)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Album:"
        '
        'v2_album
        '
        Me.v2_album.Location = New System.Drawing.Point(72, 84)
        Me.v2_album.Name = "v2_album"
        Me.v2_album.Size = New System.Drawing.Size(280, 20)
        Me.v2_album.TabIndex = 36
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 16)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Track:"
        '
        'v2_track
        '
        Me.v2_track.Location = New System.Drawing.Point(72, 109)
        Me.v2_track.Name = "v2_track"
        Me.v2_track.Size = New System.Drawing.Size(40, 20)
        Me.v2_track.TabIndex = 38
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 16)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Year:"
        '
        'v2_year
        '
        Me.v2_year.Location = New System.Drawing.Point(72, 134)
        Me.v2_year.Name = "v2_year"
        Me.v2_year.Size = New System.Drawing.Size(50, 20)
        Me.v2_year.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 16)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Comment:"
        '
        'v2_comment
        '
        Me.v2_comment.Location = New System.Drawing.Point(72, 159)
        Me.v2_comment.Name = "v2_comment"
        Me.v2_comment.Size = New System.Drawing.Size(280, 20)
        Me.v2_comment.TabIndex = 42
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 187)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 16)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Genre:"
        '
        'v2_genre
        '
        Me.v2_genre.Location = New System.Drawing.Point(72, 184)
        Me.v2_genre.Name = "v2_genre"
        Me.v2_genre.Size = New System.Drawing.Size(160, 21)
        Me.v2_genre.TabIndex = 44
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 212)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 16)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "URL:"
        '
        'v2_url
        '
        Me.v2_url.Location = New System.Drawing.Point(72, 209)
        Me.v2_url.Name = "v2_url"
        Me.v2_url.Size = New System.Drawing.Size(280, 20)
        Me.v2_url.TabIndex = 46
        '
        'update_tag
        '
        Me.ToolTip1.SetToolTip(Me.update_tag, "Write the edited tags to the file")
        Me.update_tag.Location = New System.Drawing.Point(509, 350)
        Me.update_tag.Name = "update_tag"
        Me.update_tag.Size = New System.Drawing.Size(75, 23)
        Me.update_tag.TabIndex = 47
        Me.update_tag.Text = "Update"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(210, 378)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(374, 214)
        Me.TabControl2.TabIndex = 48
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TextBox7)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.start_renaming)
        Me.TabPage1.Controls.Add(Me.file_id3_help)
        Me.TabPage1.Controls.Add(Me.RichTextBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(366, 188)
        Me.TabPage1.TabIndex = 49
        Me.TabPage1.Text = "File names from tags"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.TextBox8)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.use_v1)
        Me.TabPage2.Controls.Add(Me.use_v2)
        Me.TabPage2.Controls.Add(Me.start_copying)
        Me.TabPage2.Controls.Add(Me.id3_file_help)
        Me.TabPage2.Controls.Add(Me.RichTextBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(366, 188)
        Me.TabPage2.TabIndex = 50
        Me.TabPage2.Text = "Tags from file names"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 16)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Pattern:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(72, 8)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(284, 20)
        Me.TextBox7.TabIndex = 52
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 16)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Tag:"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(72, 34)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 20)
        Me.RadioButton1.TabIndex = 54
        Me.RadioButton1.Text = "ID3v1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(150, 34)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(70, 20)
        Me.RadioButton2.TabIndex = 55
        Me.RadioButton2.Text = "ID3v2"
        '
        'start_renaming
        '
        Me.start_renaming.Location = New System.Drawing.Point(8, 62)
        Me.start_renaming.Name = "start_renaming"
        Me.start_renaming.Size = New System.Drawing.Size(75, 23)
        Me.start_renaming.TabIndex = 56
        Me.start_renaming.Text = "Rename"
        '
        'file_id3_help
        '
        Me.file_id3_help.Location = New System.Drawing.Point(90, 62)
        Me.file_id3_help.Name = "file_id3_help"
        Me.file_id3_help.Size = New System.Drawing.Size(75, 23)
        Me.file_id3_help.TabIndex = 57
        Me.file_id3_help.Text = "Help"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 92)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(348, 90)
        Me.RichTextBox1.TabIndex = 58
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Pattern:"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(72, 8)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(284, 20)
        Me.TextBox8.TabIndex = 60
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 16)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Write to:"
        '
        'use_v1
        '
        Me.use_v1.Checked = True
        Me.use_v1.Location = New System.Drawing.Point(72, 34)
        Me.use_v1.Name = "use_v1"
        Me.use_v1.Size = New System.Drawing.Size(70, 20)
        Me.use_v1.TabIndex = 62
        Me.use_v1.Text = "ID3v1"
        '
        'use_v2
        '
        Me.use_v2.Checked = True
        Me.use_v2.Location = New System.Drawing.Point(150, 34)
        Me.use_v2.Name = "use_v2"
        Me.use_v2.Size = New System.Drawing.Size(70, 20)
        Me.use_v2.TabIndex = 63
        Me.use_v2.Text = "ID3v2"
        '
        'start_copying
        '
        Me.start_copying.Location = New System.Drawing.Point(8, 62)
        Me.start_copying.Name = "start_copying"
        Me.start_copying.Size = New System.Drawing.Size(75, 23)
        Me.start_copying.TabIndex = 64
        Me.start_copying.Text = "Write tags"
        '
        'id3_file_help
        '
        Me.id3_file_help.Location = New System.Drawing.Point(90, 62)
        Me.id3_file_help.Name = "id3_file_help"
        Me.id3_file_help.Size = New System.Drawing.Size(75, 23)
        Me.id3_file_help.TabIndex = 65
        Me.id3_file_help.Text = "Help"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 92)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(348, 90)
        Me.RichTextBox2.TabIndex = 66
        '
        'playlist
        '
        Me.ClientSize = New System.Drawing.Size(805, 600)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.MainMenu1
        Me.Name = "playlist"
        Me.Text = "Front End"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ID3v1.ResumeLayout(False)
        Me.ID3v2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
