' A stand-in for UltraID3Lib (HundredMilesSoftware), which no package registry serves. It holds
' only the members that Music File Sort Utility calls, and hands the reading and writing of the
' ID3v1 and ID3v2 tags and of the audio properties to TagLibSharp.
Namespace HundredMilesSoftware.UltraID3Lib

    ''' <summary>
    ''' The tags and audio properties of one file, as Read last found them. The file may be any
    ''' that TagLibSharp opens; one without ID3 tags reads as two tags not found.
    ''' </summary>
    Public Class UltraID3
        Private m_Properties As TagLib.Properties

        Public ReadOnly Property ID3v1Tag As New ID3v1Tag
        Public ReadOnly Property ID3v23Tag As New ID3v23Tag
        Public ReadOnly Property GenreInfos As New GenreInfoCollection

        Public Sub Read(ByVal path As String)
            Using f As TagLib.File = TagLib.File.Create(path)
                m_Properties = f.Properties
                ID3v1Tag.Load(path, f)
                ID3v23Tag.Load(path, f)
            End Using
        End Sub

        Public Function GetMPEGTrackInfo() As MPEGTrackInfo
            Return New MPEGTrackInfo(m_Properties.AudioBitrate, m_Properties.Duration)
        End Function
    End Class

    Public Class MPEGTrackInfo
        ''' <summary>In kbit/s.</summary>
        Public ReadOnly AverageBitRate As Integer
        Public ReadOnly Duration As TimeSpan

        Friend Sub New(ByVal bitRate As Integer, ByVal length As TimeSpan)
            AverageBitRate = bitRate
            Duration = length
        End Sub
    End Class

    ''' <summary>
    ''' The ID3 genres in index order, as TagLibSharp names them.
    ''' </summary>
    Public Class GenreInfoCollection
        Public ReadOnly Property Count As Integer
            Get
                Return TagLib.Genres.Audio.Length
            End Get
        End Property

        Public Shared Function GetGenreName(ByVal index As Byte) As String
            Return TagLib.Genres.IndexToAudio(index)
        End Function
    End Class

    ''' <summary>
    ''' The fields that both tag versions hold. A tag the file does not have reads as empty strings
    ''' and 0. Write puts this tag, and only this one, into the file last read.
    ''' </summary>
    Public MustInherit Class ID3Tag
        Private ReadOnly m_Type As TagLib.TagTypes
        Private ReadOnly m_Blank As TagLib.Tag
        Private m_FileName As String
        Private m_Year As Short
        Private m_TrackNum As Short
        Private m_GenreName As String = ""

        Public Property FoundFlag As Boolean
        Public Property WriteFlag As Boolean
        Public Property Title As String = ""
        Public Property Artist As String = ""
        Public Property Album As String = ""
        Public Property Comments As String = ""

        Protected Sub New(ByVal type As TagLib.TagTypes, ByVal blank As TagLib.Tag)
            m_Type = type
            m_Blank = blank
        End Sub

        Public ReadOnly Property Year As Short
            Get
                Return m_Year
            End Get
        End Property

        Public ReadOnly Property TrackNum As Short
            Get
                Return m_TrackNum
            End Get
        End Property

        Public ReadOnly Property GenreName As String
            Get
                Return m_GenreName
            End Get
        End Property

        Public Sub SetYear(ByVal year As Short)
            m_Year = year
        End Sub

        Public Sub SetTrackNum(ByVal trackNum As Short)
            m_TrackNum = trackNum
        End Sub

        Public Sub SetGenre(ByVal genreName As String)
            m_GenreName = genreName
        End Sub

        Friend Sub Load(ByVal path As String, ByVal f As TagLib.File)
            m_FileName = path
            FoundFlag = (f.TagTypesOnDisk And m_Type) = m_Type
            CopyFrom(If(FoundFlag, f.GetTag(m_Type), m_Blank))
        End Sub

        Public Sub Write()
            If Not WriteFlag Then Return
            Using f As TagLib.File = TagLib.File.Create(m_FileName)
                ' TagLibSharp gives an MPEG file both tags when it opens it; one that was not on
                ' disk and is not written here stays off it.
                Dim absent As TagLib.TagTypes = f.TagTypes And Not f.TagTypesOnDisk And Not m_Type
                CopyTo(f.GetTag(m_Type, True))
                f.RemoveTags(absent)
                f.Save()
            End Using
            FoundFlag = True
        End Sub

        Protected Overridable Sub CopyFrom(ByVal tag As TagLib.Tag)
            Title = If(tag.Title, "")
            Artist = If(tag.FirstPerformer, "")
            Album = If(tag.Album, "")
            Comments = If(tag.Comment, "")
            m_Year = CShort(tag.Year)
            m_TrackNum = CShort(tag.Track)
            m_GenreName = If(tag.FirstGenre, "")
        End Sub

        Protected Overridable Sub CopyTo(ByVal tag As TagLib.Tag)
            tag.Title = Title
            tag.Performers = {Artist}
            tag.Album = Album
            tag.Comment = Comments
            tag.Year = CUInt(m_Year)
            tag.Track = CUInt(m_TrackNum)
            tag.Genres = {m_GenreName}
        End Sub
    End Class

    Public Class ID3v1Tag
        Inherits ID3Tag

        Public Sub New()
            MyBase.New(TagLib.TagTypes.Id3v1, New TagLib.Id3v1.Tag)
        End Sub
    End Class

    ''' <summary>
    ''' The file's ID3v2 tag, written as version 2.3, with the frames TOPE, TCOP, TENC and the
    ''' URL link frame WOAF beside the shared fields.
    ''' </summary>
    Public Class ID3v23Tag
        Inherits ID3Tag

        Public Property OriginalArtist As String = ""
        Public Property Copyright As String = ""
        Public Property EncodedBy As String = ""
        Public Property URL As String = ""

        Public Sub New()
            MyBase.New(TagLib.TagTypes.Id3v2, New TagLib.Id3v2.Tag)
        End Sub

        Protected Overrides Sub CopyFrom(ByVal tag As TagLib.Tag)
            MyBase.CopyFrom(tag)
            Dim v2 As TagLib.Id3v2.Tag = DirectCast(tag, TagLib.Id3v2.Tag)
            OriginalArtist = If(v2.GetTextAsString("TOPE"), "")
            Copyright = If(v2.GetTextAsString("TCOP"), "")
            EncodedBy = If(v2.GetTextAsString("TENC"), "")
            Dim link As TagLib.Id3v2.UrlLinkFrame = TagLib.Id3v2.UrlLinkFrame.Get(v2, "WOAF", False)
            URL = If(link Is Nothing, "", link.ToString)
        End Sub

        Protected Overrides Sub CopyTo(ByVal tag As TagLib.Tag)
            TagLib.Id3v2.Tag.DefaultVersion = 3
            TagLib.Id3v2.Tag.ForceDefaultVersion = True
            MyBase.CopyTo(tag)
            Dim v2 As TagLib.Id3v2.Tag = DirectCast(tag, TagLib.Id3v2.Tag)
            v2.SetTextFrame("TOPE", OriginalArtist)
            v2.SetTextFrame("TCOP", Copyright)
            v2.SetTextFrame("TENC", EncodedBy)
            If URL = "" Then
                v2.RemoveFrames("WOAF")
            Else
                TagLib.Id3v2.UrlLinkFrame.Get(v2, "WOAF", True).Text = {URL}
            End If
        End Sub
    End Class

End Namespace
