Imports System.IO
Imports System.Windows.Forms
Imports Front_End
Imports Xunit

' The forms share one display: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a Desktop folder of its own (the program reads XDG_DESKTOP_DIR for it under Mono)
''' holding Music\Live\1999 and three MP3 files: a.mp3 with both tags, b.mp3 with ID3v1 only and
''' c.mp3 with none; and a playlist window shown as Sub Main shows it.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly desktop As String
    Protected ReadOnly music As String
    Protected ReadOnly form As playlist

    Protected Sub New()
        desktop = Path.Combine(Path.GetTempPath(), "frontend-" & Guid.NewGuid().ToString("N"), "Desktop")
        music = Path.Combine(desktop, "Music")
        Directory.CreateDirectory(Path.Combine(music, "Live", "1999"))
        make_mp3("a.mp3", "Song A1", "Artist A1", "Song A2", "Artist A2")
        make_mp3("b.mp3", "Song B1", "Artist B1", Nothing, Nothing)
        make_mp3("c.mp3", Nothing, Nothing, Nothing, Nothing)
        File.WriteAllText(Path.Combine(music, "notes.txt"), "not an mp3")
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        form = New playlist
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(Path.GetDirectoryName(desktop), True)
    End Sub

    ' A few MPEG-1 layer 3 frames, with the tags that are given (Nothing for none).
    Protected Sub make_mp3(ByVal name As String, ByVal v1_song As String, ByVal v1_artist As String, _
                           ByVal v2_song As String, ByVal v2_artist As String)
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90
        Using stream As FileStream = File.Create(in_music(name))
            For i As Integer = 1 To 4
                stream.Write(frame, 0, frame.Length)
            Next i
        End Using
        Using mp3 As TagLib.File = TagLib.File.Create(in_music(name))
            If v1_song IsNot Nothing Then
                Dim tag As TagLib.Tag = mp3.GetTag(TagLib.TagTypes.Id3v1, True)
                tag.Title = v1_song
                tag.Performers = New String() {v1_artist}
                tag.Album = "Album 1"
                tag.Track = 3
                tag.Year = 1999
                tag.Genres = New String() {"Rock"}
            Else
                mp3.RemoveTags(TagLib.TagTypes.Id3v1)
            End If
            If v2_song IsNot Nothing Then
                Dim tag As TagLib.Id3v2.Tag = mp3.GetTag(TagLib.TagTypes.Id3v2, True)
                tag.Title = v2_song
                tag.Performers = New String() {v2_artist}
                tag.Album = "Album 2"
                tag.SetTextFrame("TRCK", "05")
                tag.Comment = "Comment 2"
                tag.Genres = New String() {"Jazz"}
                tag.SetTextFrame("WOAF", "http://example.org/a")
            Else
                mp3.RemoveTags(TagLib.TagTypes.Id3v2)
            End If
            mp3.Save()
        End Using
    End Sub

    Protected Function in_music(ByVal name As String) As String
        Return Path.Combine(music, name)
    End Function

    ' The file's tag of that version as it is on disk, Nothing where it has none.
    Protected Function tag_of(ByVal name As String, ByVal version As TagLib.TagTypes) As TagLib.Tag
        Using mp3 As TagLib.File = TagLib.File.Create(in_music(name))
            If (mp3.TagTypesOnDisk And version) = 0 Then Return Nothing
            Return mp3.GetTag(version)
        End Using
    End Function

    ' Selects the Music folder in the tree and then, unless index is -1, its file at index.
    Protected Sub open_music(Optional ByVal index As Integer = -1)
        form.TreeView1.SelectedNode = form.TreeView1.Nodes(0).Nodes(0)
        If index <> -1 Then form.CheckedListBox1.SelectedIndex = index
    End Sub

    ' The toolbar's ButtonClick, as a click on its button at index raises it.
    Protected Sub click_toolbar(ByVal index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form.ToolBar1, New Object() {New ToolBarButtonClickEventArgs(form.ToolBar1.Buttons(index))})
    End Sub

    ' Runs action while a timer closes each modal window (message box) that it opens; returns how
    ' many were closed.
    Protected Function closing_message_boxes(ByVal action As Action) As Integer
        Dim closed As Integer = 0
        Using timer As New Timer()
            timer.Interval = 200
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If open.Modal Then
                                               open.Close()
                                               closed += 1
                                           End If
                                       Next open
                                   End Sub
            timer.Start()
            action()
        End Using
        Return closed
    End Function
End Class
