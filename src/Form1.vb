Imports System.IO
Imports System.Threading
Imports HundredMilesSoftware.UltraID3Lib

''' <summary>
''' Main window: steps through the MP3 and WMA files in one folder, plays the current file, edits
''' its tags, and renames, moves or deletes it.
''' </summary>
Public Class Form1

    Dim SourceMp3Dir As String
    Dim DestMp3Dir As String
    Dim di As DirectoryInfo

    ''' <summary>
    ''' Full paths of the listed files, as strings; song is the index of the current entry and is
    ''' wrapped back into range after every removal.
    ''' </summary>
    Dim songs As New ArrayList
    Dim song As Integer = 0

    ''' <summary>
    ''' File name pattern for Rename, kept in fnf.cfg; it stays Nothing until a pattern is read or
    ''' entered.
    ''' </summary>
    Dim fnf As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set the minimum size to the current size
        Me.MinimumSize = Me.Size

        'read config file.
        If File.Exists("fnf.cfg") Then
            ' A relative path resolves against the current working directory. Only the first line
            ' is read, matching the single line written by itmFileNameFormat_Click.
            Dim sr As StreamReader = New StreamReader("fnf.cfg")
            fnf = sr.ReadLine()
            sr.Close()
        End If

        'load genres
        Dim u As UltraID3 = New UltraID3
        For i As Integer = 0 To u.GenreInfos.Count - 1
            ' Both boxes get the same names in genre-index order. CByte throws above 255, so this
            ' relies on the genre count staying within a byte.
            cboV1Genre.Items.Add(GenreInfoCollection.GetGenreName(CByte(i)))
            cboV2Genre.Items.Add(GenreInfoCollection.GetGenreName(CByte(i)))
        Next

    End Sub

    Private Sub LoadSong()

        If songs.Count >= 1 Then

            ' Callers must keep song within 0 to Count - 1; the Count check above only protects
            ' the empty case.
            Dim filename As String = songs(song)

            ' Get the tag info...
            GetTagInfo(filename)

            ' Remove the original file path from the filename.
            filename = filename.Substring(filename.LastIndexOf(Path.DirectorySeparatorChar) + 1)

            ' Load the song!
            wmPlayer.URL = songs(song)

            ' Add the url (which has the path) and strip out the path, and put the filename in label.
            lblCurrentFile.Text = wmPlayer.URL.Substring(wmPlayer.URL.LastIndexOf(Path.DirectorySeparatorChar) + 1)

        Else

            ' PerformClick raises Click only on an enabled, visible button. After a WMA file,
            ' grpV2 is disabled, but its fields were already cleared when that file was shown.
            lblCurrentFile.Text = ""

            'clear all fields
            btnV1Clear.PerformClick()
            btnV2Clear.PerformClick()

            MsgBox("No Music Files in source directory.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub GetTagInfo(ByVal file As String)

        If file.ToLower.EndsWith(".mp3") Then
            'handle an MP3 file..
            grpV1Wma.Text = "ID3v1 Information"
            grpV2.Enabled = True

            'get ID3v1 info
            Dim v1 As ID3V1 = ID3.GetID3V1Info(file)
            txtV1Artist.Text = v1.Artist
            txtV1Album.Text = v1.Album
            txtV1Title.Text = v1.Title
            txtV1Comment.Text = v1.Comment
            txtV1Track.Text = v1.Track.ToString
            txtV1Year.Text = v1.Year.ToString
            cboV1Genre.Text = v1.Genre

            'get ID3v2 info
            Dim v2 As ID3V2 = ID3.GetID3V2Info(file)
            txtV2Artist.Text = v2.Artist
            txtV2Album.Text = v2.Album
            txtV2Title.Text = v2.Title
            txtV2Comment.Text = v2.Comment
            txtV2Track.Text = v2.Track.ToString
            txtV2Year.Text = v2.Year.ToString
            txtV2OrigArtist.Text = v2.OrigArtist
            txtV2Copyright.Text = v2.Copyright
            txtV2Encoder.Text = v2.Encoder
            txtV2LinkTo.Text = v2.LinkTo
            cboV2Genre.Text = v2.Genre

        ElseIf file.ToLower.EndsWith(".wma") Then
            'handle a WMA file..

            'can't edit WMA tags right now.
            'clear any ID3v2 info
            txtV2Artist.Clear()
            txtV2Album.Clear()
            txtV2Title.Clear()
            txtV2Comment.Clear()
            txtV2Track.Clear()
            txtV2Year.Clear()
            txtV2OrigArtist.Clear()
            txtV2Copyright.Clear()
            txtV2Encoder.Clear()
            txtV2LinkTo.Clear()

            grpV1Wma.Text = "WMA Information - used for file rename only; cannot edit WMA tags."
            ' The ID3v2 Save, Copy and Clear buttons sit inside grpV2, so disabling it blocks
            ' writing tags to a WMA file.
            grpV2.Enabled = False

            Dim wmaTag As WMAID3Tag = New WMAID3Tag(file)
            txtV1Artist.Text = wmaTag.artist
            txtV1Album.Text = wmaTag.album
            txtV1Title.Text = wmaTag.title
            txtV1Comment.Text = wmaTag.description
            txtV1Track.Text = CStr(wmaTag.track)
            txtV1Year.Text = CStr(wmaTag.year)
        End If


    End Sub

    Private Sub itmChooseMP3Directory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmChooseMP3Directory.Click
        'first, update the music directory path

        With FolderBrowserDialog1
            .Description = "Select Source MP3 Directory"
            .ShowNewFolderButton = False
            .SelectedPath = SourceMp3Dir
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'get the new path
                SourceMp3Dir = .SelectedPath
            Else
                'no path selected. clear the var and return.
                SourceMp3Dir = ""
                ' On cancel, the existing list and current song are kept even though the source
                ' path is emptied.
                Return
            End If
        End With

        di = New DirectoryInfo(SourceMp3Dir)
        Dim files() As FileInfo
        Dim i As Integer

        'first, get all the .MP3 files.
        files = di.GetFiles("*.mp3", SearchOption.TopDirectoryOnly)

        songs.Clear()

        For i = 0 To files.Length - 1
            songs.Add(files(i).FullName)
        Next

        'then, get all the .WMA files.
        files = di.GetFiles("*.wma", SearchOption.TopDirectoryOnly)

        ' WMA paths are added after the MP3s; the sort that follows interleaves both by full path.
        For i = 0 To files.Length - 1
            songs.Add(files(i).FullName)
        Next

        'sort songs
        songs.Sort()

        'update total music files
        lblTotalFiles.Text = "Total Files: " & songs.Count

        'set song var = 0
        song = 0

        'load the song
        LoadSong()
    End Sub

    Private Sub itmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmExit.Click
        'exit
        Application.Exit()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'load a new song
        song += 1
        ' With an empty list, this sets song to 0 and LoadSong shows the no-files message.
        If song >= songs.Count Then
            song = 0
        End If

        'load the song
        LoadSong()
    End Sub

    Private Sub chkAutoStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoStart.CheckedChanged
        'update autostart value in player.
        Try
            ' Any failure setting the player option is ignored, so the checkbox may then disagree
            ' with the player.
            wmPlayer.settings.autoStart = chkAutoStart.Checked
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' The entry is removed and another song loaded before the delete is queued, so the player can
    ''' let go of the file first.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If songs.Count = 0 Then Return

        'stop the player, as the file may be the last one and no other song is loaded.
        wmPlayer.URL = ""

        'get the current file
        Dim f As String = songs.Item(song)

        'remove from File list
        songs.RemoveAt(song)

        'wrap the file pointer if needed
        If song >= songs.Count Then
            song = 0
        End If

        'now, load the next song.
        LoadSong()

        'put file delete in a threadpool thread so GUI is not blocked.
        ThreadPool.QueueUserWorkItem(AddressOf DeleteFile, f)

        'now, update the total music file count...
        lblTotalFiles.Text = "Total Files: " & songs.Count


    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread with the full path as state. It retries every 5 seconds until
    ''' File.Delete succeeds, and never gives up. File.Delete does not throw for a missing file, so
    ''' an already-gone file ends the loop at once.
    ''' </summary>
    Private Sub DeleteFile(ByVal state As Object)
        Dim f As String = state.ToString
        'now, delete the file from the hard drive 

        Do While True
            'try to delete the file. 
            Try
                'this is for server file delete. If it fails, loop until success.
                File.Delete(f)
            Catch ex As Exception
                'wait 5 seconds...
                Thread.Sleep(5000)
                Continue Do
            End Try

            'exit loop
            Exit Do
        Loop
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        'load a new song
        song -= 1
        If song < 0 Then
            ' With an empty list, song becomes -1; LoadSong indexes only when the list is
            ' non-empty.
            song = songs.Count - 1
        End If

        'load the song
        LoadSong()
    End Sub


    Private Sub itmFileNameFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmFileNameFormat.Click

        Dim formatStr As String

        'Ask for the file name format; the current one is the default.
        formatStr = "Format Paramaters:  <Artist>, <Album>, <Title>, <Year>, <Track>, <Comment>" & vbCrLf & vbCrLf &
                    "To name a file as:  [REO Speedwagon] - [Hi Infidelity] - [Keep On Loving You]" & vbCrLf & _
                    "Format String is:   [<Artist>] - [<Album>] - [<Title>]" & vbCrLf & vbCrLf & _
                    "No need to worry about the extension (.mp3 or .wma). It will be appended automatically." & vbCrLf & vbCrLf & _
                    "File is renamed from information in the ID3v1 or WMA Information."

        Dim nfnf As String = InputBox(formatStr, "File Name Format", fnf)

        ' InputBox returns "" both on Cancel and on an emptied box; either way the old pattern is
        ' kept.
        If nfnf = "" Then
            Exit Sub
        End If

        'write back configuration
        fnf = nfnf

        ' False overwrites the file rather than appending.
        Dim sw As New StreamWriter("fnf.cfg", False)
        sw.WriteLine(fnf)
        sw.Close()

    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click

        Dim newfn As String

        If songs.Count = 0 Then Return
        If fnf = "" Then
            MsgBox("No file name format is set. Choose File > File Name Format first.", MsgBoxStyle.Information)
            Return
        End If

        Dim oldfn As String = songs.Item(song).ToString
        ' Swaps the bare file name shown in the label for the pattern, keeping the folder.
        ' Example: C:\Music\a.mp3 with the pattern [<Artist>] - [<Title>] gives
        ' C:\Music\[<Artist>] - [<Title>].
        newfn = oldfn.Replace(lblCurrentFile.Text, fnf)

        ' A WMA file always has its ID3v2 fields cleared, so it always takes the ID3v1/WMA branch.
        If txtV2Title.Text <> "" Then
            'use V2 information for file rename
            newfn = newfn.Replace("<Artist>", txtV2Artist.Text.Trim).Replace("<Album>", txtV2Album.Text.Trim).Replace("<Title>", txtV2Title.Text.Trim).Replace("<Year>", txtV2Year.Text.Trim).Replace("<Track>", txtV2Track.Text.Trim).Replace("<Comment>", txtV2Comment.Text.Trim)
        Else
            'No Version 2 info. Use v1 or WMA as it has same info.
            newfn = newfn.Replace("<Artist>", txtV1Artist.Text.Trim).Replace("<Album>", txtV1Album.Text.Trim).Replace("<Title>", txtV1Title.Text.Trim).Replace("<Year>", txtV1Year.Text.Trim).Replace("<Track>", txtV1Track.Text.Trim).Replace("<Comment>", txtV1Comment.Text.Trim)
        End If

        ' The pattern holds no extension, so the old one is put back, compared in lower case.
        If songs.Item(song).ToString.ToLower.EndsWith(".mp3") Then
            newfn += ".mp3"
        ElseIf songs.Item(song).ToString.ToLower.EndsWith(".wma") Then
            newfn += ".wma"
        End If

        'stop the player, rename the file.
        wmPlayer.URL = ""
        ' File.Move throws if newfn already exists or is no valid file name, such as a tag with a
        ' "/" or "?": the user is told, and the file keeps its name and goes back to the player.
        ' The list is only changed after the move succeeds.
        Try
            IO.File.Move(oldfn, newfn)
        Catch ex As Exception
            MsgBox("The file can't be renamed to " & newfn & ":" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            wmPlayer.URL = oldfn
            Return
        End Try

        songs.RemoveAt(song)
        ' The renamed path goes back at the same index, so the current position holds even though
        ' the list may no longer be sorted.
        songs.Insert(song, newfn)

        'reload the player
        wmPlayer.URL = newfn
        LoadSong()

    End Sub

    Private Sub btnCopyToID3v2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToID3v2.Click
        txtV2Title.Text = txtV1Title.Text
        txtV2Artist.Text = txtV1Artist.Text
        txtV2Album.Text = txtV1Album.Text
        txtV2Year.Text = txtV1Year.Text
        txtV2Comment.Text = txtV1Comment.Text
        txtV2Track.Text = txtV1Track.Text
        cboV2Genre.Text = cboV1Genre.Text
    End Sub

    Private Sub btnCopyToID3v1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyToID3v1.Click
        txtV1Title.Text = txtV2Title.Text
        txtV1Artist.Text = txtV2Artist.Text
        txtV1Album.Text = txtV2Album.Text
        txtV1Year.Text = txtV2Year.Text
        txtV1Comment.Text = txtV2Comment.Text
        txtV1Track.Text = txtV2Track.Text
        cboV1Genre.Text = cboV2Genre.Text
    End Sub

    Private Sub btnV1Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnV1Clear.Click
        txtV1Title.Clear()
        txtV1Artist.Clear()
        txtV1Album.Clear()
        txtV1Year.Clear()
        txtV1Comment.Clear()
        txtV1Track.Clear()
        cboV1Genre.Text = ""
    End Sub

    Private Sub btnV2Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnV2Clear.Click
        txtV2Title.Clear()
        txtV2Artist.Clear()
        txtV2Album.Clear()
        txtV2Year.Clear()
        txtV2Comment.Clear()
        txtV2Track.Clear()
        txtV2OrigArtist.Clear()
        txtV2Copyright.Clear()
        txtV2Encoder.Clear()
        txtV2LinkTo.Clear()
        cboV2Genre.Text = ""
    End Sub

    Private Sub btnSaveID3v1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveID3v1.Click

        If songs.Count = 0 Then Return

        'stop the player so we can write the file.
        wmPlayer.URL = ""

        'save the mp3 to file
        Dim v1 As ID3V1
        v1.Album = txtV1Album.Text
        v1.Artist = txtV1Artist.Text
        v1.Comment = txtV1Comment.Text
        v1.Genre = cboV1Genre.Text
        v1.Title = txtV1Title.Text
        ' Val reads the leading number and yields 0 for empty or non-numeric text, so a blank year
        ' or track is saved as 0.
        v1.Year = Val(txtV1Year.Text)
        v1.Track = Val(txtV1Track.Text)
        ID3.SaveID3V1Info(songs.Item(song).ToString, v1)

        'reload player & save msgbox
        LoadSong()
        ' LoadSong leaves song unchanged, so this names the file just written.
        MsgBox("ID3v1 Info Saved to: " & songs.Item(song).ToString, MsgBoxStyle.OkOnly)

    End Sub

    Private Sub btnSaveID3v2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveID3v2.Click
        If songs.Count = 0 Then Return

        'stop the player so we can write the file.
        wmPlayer.URL = ""

        'save the mp3 to file
        Dim v2 As ID3V2
        v2.Album = txtV2Album.Text
        v2.Artist = txtV2Artist.Text
        v2.Comment = txtV2Comment.Text
        v2.Genre = cboV2Genre.Text
        v2.Title = txtV2Title.Text
        v2.Year = Val(txtV2Year.Text)
        v2.Track = Val(txtV2Track.Text)
        v2.OrigArtist = txtV2OrigArtist.Text
        v2.Copyright = txtV2Copyright.Text
        v2.Encoder = txtV2Encoder.Text
        v2.LinkTo = txtV2LinkTo.Text
        ID3.SaveID3V2Info(songs.Item(song).ToString, v2)

        'reload player & save msgbox
        LoadSong()
        MsgBox("ID3v2 Info Saved to: " & songs.Item(song).ToString, MsgBoxStyle.OkOnly)

    End Sub

    Private Sub itmAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmAbout.Click
        MsgBox("Music File Sort Utility" & vbCrLf & _
               "by Jordan Example" & vbCrLf & vbCrLf & _
               "http://musicsort.example/software" & vbCrLf & vbCrLf & _
               "This program is freeware!", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click

        If songs.Count = 0 Then Return

        'Set the browse for folder path
        Dim dupInfo As MPEGTrackInfo = Nothing
        Dim msgBoxText As String
        Dim ti As UltraID3

        With FolderBrowserDialog1
            .Description = "Move Music File to Folder:"
            .SelectedPath = DestMp3Dir
            .ShowNewFolderButton = True
            If .ShowDialog() = DialogResult.OK Then
                DestMp3Dir = .SelectedPath
            Else
                Return
            End If
        End With

        ' Path.Combine adds a separator only where SelectedPath lacks one, so D:\ gives D:\a.mp3
        ' and a network folder keeps its leading \\.
        Dim sDestFn As String = Path.Combine(DestMp3Dir, lblCurrentFile.Text)

        ' A file moved to its own folder stays where it is; it is not offered to replace itself.
        If String.Compare(sDestFn, songs.Item(song).ToString, True) = 0 Then Return

        If File.Exists(sDestFn) Then
            'duplicate file exists in destination directory. ask to delete or not
            ti = New UltraID3
            ' The same UltraID3 object reads the destination file first, then the source file, to
            ' compare bit rate and length.
            ti.Read(sDestFn)
            dupInfo = ti.GetMPEGTrackInfo
            msgBoxText = "The file: " & sDestFn & " already exists in the destination directory." & _
                         vbCrLf & _
                         vbCrLf & _
                         "Do you want to replace the " & dupInfo.AverageBitRate.ToString & "kps, " & _
                         dupInfo.Duration.ToString & " file with the "

            'Retrieve Local MP3 File Info
            ti.Read(songs.Item(song).ToString)
            Dim trackInfo As MPEGTrackInfo = ti.GetMPEGTrackInfo
            msgBoxText = msgBoxText & trackInfo.AverageBitRate.ToString & "kps, " & _
            trackInfo.Duration.ToString & " file?"

            'Ask if to replace or not
            If MsgBox(msgBoxText, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing) <> MsgBoxResult.Yes Then
                Return
            Else
                ' The existing destination is removed only after a Yes, since File.Move will not
                ' overwrite it.
                IO.File.Delete(sDestFn)
            End If
        End If

        'now, stop the player and move the file to the dest directory.
        wmPlayer.URL = ""
        IO.File.Move(songs.Item(song).ToString, sDestFn)

        'now, remove the file from the file list
        songs.RemoveAt(song)

        'and update the total music files count
        lblTotalFiles.Text = "Total Files: " & songs.Count

        'wrap the file pointer if needed
        If song >= songs.Count Then
            ' Wraps to the first file when the last one was moved.
            song = 0
        End If

        'now, reload the file...
        LoadSong()

    End Sub

    
End Class
