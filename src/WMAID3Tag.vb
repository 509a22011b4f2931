''' <summary>
''' The fields of a WMA file that Form1 shows and Rename uses, read through WMF.GetAttributes.
''' </summary>
Public Class WMAID3Tag
    Public artist As String
    Public album As String
    Public title As String
    Public description As String
    Public track As Integer
    Public year As Integer

    Public Sub New(ByVal file As String)
        Dim m As MusicFileInfo = WMF.GetAttributes(file)
        artist = m.Authors
        album = m.AlbumTitle
        title = m.Title
        description = m.Description
        track = m.Track
        year = m.Year
    End Sub
End Class
