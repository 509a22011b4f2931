''' <summary>
''' Builds small WMA files from encoder arguments, optionally adds tags with TagLib, then checks
''' that WMF.GetAttributes and WMAID3Tag read the same values back.
''' </summary>
Public Class WmaTests

    <Fact>
    Sub GetAttributesReadsTheHeader()
        Dim file As String = Make(NewFolder(), "a.wma", "-c:a wmav2 -b:a 64k -metadata title=T -metadata author=A -metadata album=Al -metadata genre=G -metadata composer=C -metadata WM/Track=4 -metadata WM/Year=2001")
        Dim t As TagLib.File = TagLib.File.Create(file)
        ' Adds a two-byte WM/MCDI descriptor and saves it, so the TOC check has data to read.
        DirectCast(t.GetTag(TagLib.TagTypes.Asf), TagLib.Asf.Tag).SetDescriptors("WM/MCDI", New TagLib.Asf.ContentDescriptor("WM/MCDI", New TagLib.ByteVector(New Byte() {1, 171})))
        t.Save()
        Dim m As MusicFileInfo = WMF.GetAttributes(file)
        Assert.Equal({"T", "A", "Al", "G", "C"}, {m.Title, m.Authors, m.AlbumTitle, m.Genre, m.Composers})
        Assert.Equal({4, 2001}, {m.Track, m.Year})
        ' The 64k requested above is expected back as 64000.
        Assert.Equal(64000L, m.Bitrate)
        Assert.InRange(m.Duration, 9000000D, 11000000D)
        ' Bytes 1 and 171 are expected as hex pairs joined by a dash.
        Assert.Equal("01-AB", m.TOC)
    End Sub

    <Fact>
    Sub AWmaWithoutTrackOrYearReadsThemAsZero()
        Dim file As String = Make(NewFolder(), "a.wma", "-c:a wmav2 -metadata title=T -metadata author=A -metadata comment=D")
        Dim tag As New WMAID3Tag(file)
        Assert.Equal({"A", "T", "D"}, {tag.artist, tag.title, tag.description})
        Assert.Equal({0, 0}, {tag.track, tag.year})
        ' A missing path still returns an object, with Title left Nothing.
        Assert.Null(WMF.GetAttributes(file & ".missing").Title)
    End Sub

End Class
