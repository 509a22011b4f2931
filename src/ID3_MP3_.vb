Imports System.IO
Imports HundredMilesSoftware.UltraID3Lib

Public Structure ID3V1
    Dim Artist As String
    Dim Album As String
    Dim Title As String
    Dim Comment As String
    Dim Year As Nullable(Of Int16)
    ''' <summary>
    ''' A version 1 tag stores the track number in a single byte, 0 to 255.
    ''' </summary>
    Dim Track As Nullable(Of Byte)
    Dim Genre As String
End Structure

Public Structure ID3V2
    Dim Artist As String
    Dim Album As String
    Dim Title As String
    Dim Comment As String
    Dim Year As Nullable(Of Int16)
    Dim Track As Nullable(Of Int16)
    Dim Genre As String
    Dim OrigArtist As String
    Dim Copyright As String
    Dim Encoder As String
    Dim LinkTo As String
End Structure

Module ID3

''' <summary>
''' If the file has no version 1 tag, the result holds empty strings and a zero track and year
''' rather than Nothing.
''' </summary>
Public Function GetID3V1Info(ByVal mp3file As String) As ID3V1
    Dim tag As New ID3V1

    'the values here initialize the strings so that they are not null.
    tag.Album = ""
    tag.Artist = ""
    tag.Comment = ""
    tag.Title = ""
    tag.Track = 0
    tag.Year = 0
    tag.Genre = ""

    'Use UltraID3 to read the ID3 tag in the file
    Dim myTagger As New UltraID3
    myTagger.Read(mp3file)

    'If a version 1 tag is found...
    If myTagger.ID3v1Tag.FoundFlag Then

        'Here we copy each element of the tag structure to the relevant location in the ID3V1 object
        'that the function will return.
        With myTagger.ID3v1Tag
            tag.Album = .Album
            tag.Artist = .Artist
            tag.Comment = .Comments
            tag.Title = .Title
            tag.Track = .TrackNum
            tag.Year = .Year
            tag.Genre = .GenreName
        End With
    End If

    Return tag   'return a populated ID3V1 object

End Function

Public Sub SaveID3V1Info(ByVal mp3file As String, ByVal tag As ID3V1)
    Dim myTagger As New UltraID3
    ' Reading first loads the existing tags so that Write saves to this same file.
    myTagger.Read(mp3file)

    'This code does not touch id3v2 tags
    myTagger.ID3v23Tag.WriteFlag = False

    'This code works on, or adds, id3v1 tags only
    With myTagger.ID3v1Tag

        'the code below replaces each element in the existing tag with those provided in the tag
        'passed to the function
        .Album = tag.Album
        .Artist = tag.Artist
        .Comments = tag.Comment
        .Title = tag.Title
        .SetTrackNum(tag.Track)

        'we do not allow updating the year with a value that doesn't have 4 digits.
        If tag.Year.ToString.Length = 4 Then
            .SetYear(tag.Year)
        End If

        .SetGenre(tag.Genre)

        'These lines save the tag to the existing file.
        .WriteFlag = True
        .Write()

    End With

End Sub

''' <summary>
''' If the file has no version 2 tag, the result holds empty strings and a zero track and year
''' rather than Nothing.
''' </summary>
Public Function GetID3V2Info(ByVal mp3file As String) As ID3V2
    Dim tag As New ID3V2

    'the values here initialize the strings so that they are not null.
    tag.Album = ""
    tag.Artist = ""
    tag.Comment = ""
    tag.Title = ""
    tag.Track = 0
    tag.Year = 0
    tag.Genre = ""
    tag.OrigArtist = ""
    tag.Copyright = ""
    tag.Encoder = ""
    tag.LinkTo = ""

    'Use UltraID3 to read the ID3 tag in the file
    Dim myTagger As New UltraID3
    myTagger.Read(mp3file)

    'If a version 2 tag is found...
    If myTagger.ID3v23Tag.FoundFlag Then

        'Here we copy each element of the tag structure to the relevant location in the ID3V2 object
        'that the function will return.
        With myTagger.ID3v23Tag
            tag.Album = .Album
            tag.Artist = .Artist
            tag.Comment = .Comments
            tag.Title = .Title
            tag.Track = .TrackNum
            tag.Year = .Year
            tag.Genre = .GenreName
            tag.OrigArtist = .OriginalArtist
            tag.Copyright = .Copyright
            tag.Encoder = .EncodedBy
            tag.LinkTo = .URL
        End With
    End If

    Return tag   'return a populated ID3V2 object

End Function

Public Sub SaveID3V2Info(ByVal mp3file As String, ByVal tag As ID3V2)
    Dim myTagger As New UltraID3
    ' Reading first loads the existing tags so that Write saves to this same file.
    myTagger.Read(mp3file)

    'This code does not touch id3v1 tags
    myTagger.ID3v1Tag.WriteFlag = False

    'This code works on, or adds, id3v2.3 tags only
    With myTagger.ID3v23Tag

        'the code below replaces each element in the existing tag with those provided in the tag
        'passed to the function
        .Album = tag.Album
        .Artist = tag.Artist
        .Comments = tag.Comment
        .Title = tag.Title
        .SetTrackNum(tag.Track)

        'we do not allow updating the year with a value that doesn't have 4 digits.
        If tag.Year.ToString.Length = 4 Then
            .SetYear(tag.Year)
        End If

        .SetGenre(tag.Genre)
        .OriginalArtist = tag.OrigArtist
        .Copyright = tag.Copyright
        .EncodedBy = tag.Encoder
        .URL = tag.LinkTo

        'These lines save the tag to the existing file.
        .WriteFlag = True
        .Write()

    End With

End Sub

End Module
