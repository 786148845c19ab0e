' Stand-in for the ID3 COM component (id3.Cmp3_idClass) that Front End was written against, which
' can't be had here. It holds only the members that playlist.vb uses and hands the reading and
' writing of the ID3v1 and ID3v2 tags on to TagLibSharp. A missing or unreadable file throws.
Namespace id3
    Public Class Cmp3_idClass
        Public v1_song, v1_artist, v1_album, v1_track, v1_year, v1_comment, v1_genre As String
        Public v1_exists As Boolean
        Public v2_song, v2_artist, v2_album, v2_track, v2_year, v2_comment, v2_genre, v2_url As String
        Public v2_exists As Boolean

        ' The ID3v1 genre list: index i is genre i.
        Public Function v1_get_genre_name(ByVal index As Integer) As String
            Return TagLib.Genres.IndexToAudio(CByte(index))
        End Function

        Public Sub v1_read(ByVal path As String)
            Using file As TagLib.File = TagLib.File.Create(path)
                v1_exists = (file.TagTypesOnDisk And TagLib.TagTypes.Id3v1) <> 0
                ' TagLib fills a tag that the file lacks from its other tag: the fields stay empty.
                Dim tag As TagLib.Tag = If(v1_exists, file.GetTag(TagLib.TagTypes.Id3v1), New TagLib.Id3v1.Tag())
                v1_song = tag.Title & ""
                v1_artist = tag.FirstPerformer & ""
                v1_album = tag.Album & ""
                v1_track = number_text(tag.Track)
                v1_year = number_text(tag.Year)
                v1_comment = tag.Comment & ""
                v1_genre = tag.FirstGenre & ""
            End Using
        End Sub

        ' A genre name that is not in the ID3v1 list, such as " ", is stored as no genre.
        Public Sub v1_write(ByVal path As String)
            Using file As TagLib.File = TagLib.File.Create(path)
                Dim tag As TagLib.Tag = file.GetTag(TagLib.TagTypes.Id3v1, True)
                tag.Title = v1_song
                tag.Performers = New String() {v1_artist}
                tag.Album = v1_album
                tag.Track = CUInt(Val(v1_track))
                tag.Year = CUInt(Val(v1_year))
                tag.Comment = v1_comment
                tag.Genres = New String() {v1_genre}
                save(file, TagLib.TagTypes.Id3v1)
            End Using
        End Sub

        Public Sub v1_remove(ByVal path As String)
            remove(path, TagLib.TagTypes.Id3v1)
        End Sub

        Public Sub v2_read(ByVal path As String)
            Using file As TagLib.File = TagLib.File.Create(path)
                v2_exists = (file.TagTypesOnDisk And TagLib.TagTypes.Id3v2) <> 0
                Dim tag As TagLib.Id3v2.Tag = If(v2_exists, file.GetTag(TagLib.TagTypes.Id3v2), New TagLib.Id3v2.Tag())
                v2_song = tag.Title & ""
                v2_artist = tag.FirstPerformer & ""
                v2_album = tag.Album & ""
                v2_track = tag.GetTextAsString("TRCK") & ""
                v2_year = number_text(tag.Year)
                v2_comment = tag.Comment & ""
                v2_genre = tag.FirstGenre & ""
                v2_url = tag.GetTextAsString("WOAF") & ""
            End Using
        End Sub

        ' Writes all eight fields as they stand: an empty field clears its frame. Other frames of the
        ' tag are kept.
        Public Sub v2_write(ByVal path As String)
            Using file As TagLib.File = TagLib.File.Create(path)
                Dim tag As TagLib.Id3v2.Tag = file.GetTag(TagLib.TagTypes.Id3v2, True)
                tag.Title = v2_song
                tag.Performers = New String() {v2_artist}
                tag.Album = v2_album
                tag.SetTextFrame("TRCK", v2_track)
                tag.Year = CUInt(Val(v2_year))
                tag.Comment = v2_comment
                tag.Genres = New String() {v2_genre}
                tag.SetTextFrame("WOAF", v2_url)
                save(file, TagLib.TagTypes.Id3v2)
            End Using
        End Sub

        Public Sub v2_remove(ByVal path As String)
            remove(path, TagLib.TagTypes.Id3v2)
        End Sub

        Private Shared Sub remove(ByVal path As String, ByVal version As TagLib.TagTypes)
            Using file As TagLib.File = TagLib.File.Create(path)
                file.RemoveTags(version)
                save(file, TagLib.TagTypes.None)
            End Using
        End Sub

        ' TagLib makes both ID3 tags in memory for every MP3 file: only those that are on disk and
        ' the one written are saved.
        Private Shared Sub save(ByVal file As TagLib.File, ByVal written As TagLib.TagTypes)
            file.RemoveTags(file.TagTypes And Not (file.TagTypesOnDisk Or written))
            file.Save()
        End Sub

        Private Shared Function number_text(ByVal number As UInteger) As String
            If number = 0 Then Return ""
            Return number.ToString()
        End Function
    End Class
End Namespace
