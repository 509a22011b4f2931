''' <summary>
''' Checks how the ID3 module reads and saves ID3v1 and ID3v2 tags on MP3 files made by ffmpeg,
''' comparing the ID3V1 and ID3V2 values it returns. V1 and V2 fill every field and change only the
''' year, so a round trip compares whole in one Assert.Equal. A second save with a year that isn't
''' four digits must leave the stored year as it was.
''' </summary>
Public Class ID3Tests

    ''' <summary>
    ''' Every field is set, so a read-back value equals this one only if nothing was lost.
    ''' </summary>
    Private Shared Function V1(ByVal year As Short) As ID3V1
        Dim tag As ID3V1
        tag.Title = "Title 1"
        tag.Artist = "Artist 1"
        tag.Album = "Album 1"
        tag.Comment = "Comment 1"
        tag.Year = year
        tag.Track = 7
        tag.Genre = "Jazz"
        Return tag
    End Function

    Private Shared Function V2(ByVal year As Short) As ID3V2
        Dim tag As ID3V2
        tag.Title = "Title 2"
        tag.Artist = "Artist 2"
        tag.Album = "Album 2"
        tag.Comment = "Comment 2"
        tag.Year = year
        tag.Track = 12
        tag.Genre = "Blues"
        tag.OrigArtist = "Orig 2"
        tag.Copyright = "Copy 2"
        tag.Encoder = "Enc 2"
        tag.LinkTo = "http://example.org/2"
        Return tag
    End Function

    <Fact>
    Sub ReadsTheTagsAnotherWriterWrote()
        ' ffmpeg writes these tags, so reading doesn't rely on the ID3 module's own saving.
        Dim file As String = Mp3(NewFolder(), "a.mp3", "-metadata title=T -metadata artist=A -metadata album=Al -metadata date=1999 -metadata track=3 -metadata genre=Rock -metadata TOPE=O -metadata TCOP=C -metadata TENC=E")
        Dim v1 As ID3V1 = ID3.GetID3V1Info(file)
        Assert.Equal({"T", "A", "Al", "Rock"}, {v1.Title, v1.Artist, v1.Album, v1.Genre})
        Assert.Equal(1999S, v1.Year)
        ' The v1 track is read as a Byte and the v2 track as a Short.
        Assert.Equal(CByte(3), v1.Track)
        Dim v2 As ID3V2 = ID3.GetID3V2Info(file)
        Assert.Equal({"T", "A", "Al", "Rock", "O", "C", "E"}, {v2.Title, v2.Artist, v2.Album, v2.Genre, v2.OrigArtist, v2.Copyright, v2.Encoder})
        Assert.Equal(1999S, v2.Year)
        Assert.Equal(3S, v2.Track)
    End Sub

    <Fact>
    Sub AFileWithoutTagsReadsEmpty()
        Dim file As String = Make(NewFolder(), "a.mp3", "-c:a libmp3lame -id3v2_version 0")
        Dim v1 As ID3V1 = ID3.GetID3V1Info(file)
        Dim v2 As ID3V2 = ID3.GetID3V2Info(file)
        ' A file without tags reads as empty strings and zero numbers.
        Assert.Equal({"", "", "", "", "", "0", "0"}, {v1.Title, v1.Artist, v1.Album, v1.Comment, v1.Genre, v1.Track.ToString, v1.Year.ToString})
        Assert.Equal({"", "", "", "", "", "", "", "", "", "0", "0"}, {v2.Title, v2.Artist, v2.Album, v2.Comment, v2.Genre, v2.OrigArtist, v2.Copyright, v2.Encoder, v2.LinkTo, v2.Track.ToString, v2.Year.ToString})
    End Sub

    <Fact>
    Sub V1RoundTripKeepsTheYearWithoutFourDigitsOut()
        Dim file As String = Make(NewFolder(), "a.mp3", "-c:a libmp3lame -id3v2_version 0")
        ID3.SaveID3V1Info(file, V1(2003))
        Assert.Equal(V1(2003), ID3.GetID3V1Info(file))
        ' 99 isn't four digits, so the year read back stays 2003.
        ID3.SaveID3V1Info(file, V1(99))
        Assert.Equal(2003S, ID3.GetID3V1Info(file).Year)
        ' Saving v1 must not put an ID3v2 header at the start of the file.
        Assert.NotEqual("ID3", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(file), 0, 3))
    End Sub

    <Fact>
    Sub V2RoundTripLeavesTheV1TagAlone()
        Dim file As String = Mp3(NewFolder(), "a.mp3", "-metadata title=Old -metadata date=1999")
        Dim before As ID3V1 = ID3.GetID3V1Info(file)
        ID3.SaveID3V2Info(file, V2(2004))
        Assert.Equal(V2(2004), ID3.GetID3V2Info(file))
        ID3.SaveID3V2Info(file, V2(5))
        Assert.Equal(2004S, ID3.GetID3V2Info(file).Year)
        ' The v1 tag read before the v2 saves is unchanged after them.
        Assert.Equal(before, ID3.GetID3V1Info(file))
        ' The file starts with "ID3" and major version 3, so the v2 tag is written as version 2.3.
        Assert.Equal("ID3" & ChrW(3), Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(file), 0, 4))
    End Sub

End Class
