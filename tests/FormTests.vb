''' <summary>
''' Drives Form1 through its buttons and menu items the way a user would, over music files that the
''' Media helpers make in a new folder, then checks labels, text boxes, the player URL and the files
''' on disk. Every test starts with ShowForm, which makes the folder the working folder, so fnf.cfg
''' is read and written there. Tests that step through files first list the folder with Choose.
''' Answer starts a timer that replies to modal dialogs in order, so it must run before the click
''' that opens them, with one reply per dialog. Private fields such as fnf, songs, SourceMp3Dir and
''' DestMp3Dir are read or set by reflection, which skips the folder pickers.
''' </summary>
Public Class FormTests

    <Fact>
    Sub StartFillsTheGenresAndReadsThePattern()
        Dim folder As String = NewFolder()
        ' The second line is there to show that only the first line of fnf.cfg becomes the
        ' pattern.
        File.WriteAllLines(Path.Combine(folder, "fnf.cfg"), {"<Artist> - <Title>", "ignored"})
        Dim f As Form1 = ShowForm(folder)
        Assert.Equal("<Artist> - <Title>", Field(f, "fnf").GetValue(f))
        Assert.True(f.cboV1Genre.Items.Count > 100)
        Assert.Equal(f.cboV1Genre.Items.Cast(Of String), f.cboV2Genre.Items.Cast(Of String))
        Assert.Equal({"Blues", "Classic Rock", "Country"}, f.cboV1Genre.Items.Cast(Of String).Take(3))
        ' Item 17 being Rock shows the genres stay in ID3 index order rather than sorted.
        Assert.Equal("Rock", f.cboV1Genre.Items(17))
        f.Close()
    End Sub

    <Fact>
    Sub ChooseListsTheFolderSortedAndLoadsTheFirstFile()
        Dim folder As String = NewFolder()
        ' b.mp3 is made before a.wma, and sub holds a fourth file, so a count of 3 with a.wma
        ' first shows a list that is sorted by name, includes wma files and skips subfolders.
        Mp3(folder, "b.mp3")
        Make(folder, "a.wma", "-c:a wmav2")
        Mp3(folder, "c.mp3", "-metadata title=Sea")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Mp3(Path.Combine(folder, "sub"), "0.mp3")
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        Assert.Equal("Total Files: 3", f.lblTotalFiles.Text)
        Assert.Equal("a.wma", f.lblCurrentFile.Text)
        Assert.Equal(Path.Combine(folder, "a.wma"), f.wmPlayer.URL)
        ' Two steps from a.wma pass b.mp3 and land on c.mp3, the file titled Sea.
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        Assert.Equal("Sea", f.txtV2Title.Text)

        ' Cancel keeps the list; an empty folder says so and clears the fields.
        Answer(Nothing, DialogResult.Cancel)
        f.itmChooseMP3Directory.PerformClick()
        Assert.Equal("c.mp3", f.lblCurrentFile.Text)
        Field(f, "SourceMp3Dir").SetValue(f, NewFolder())
        ' Two OK replies, for the folder dialog and then the message about the empty folder.
        Answer(Nothing, DialogResult.OK, DialogResult.OK)
        f.itmChooseMP3Directory.PerformClick()
        Assert.Equal({"Total Files: 0", "", "", ""}, {f.lblTotalFiles.Text, f.lblCurrentFile.Text, f.txtV1Title.Text, f.txtV2Title.Text})
        f.Close()
    End Sub

    <Fact>
    Sub PreviousAndNextWrapAround()
        Dim folder As String = NewFolder()
        ' Each file's title is its own name, so the title boxes show which file is current.
        For Each name As String In {"a", "b", "c"}
            Mp3(folder, name & ".mp3", "-metadata title=" & name)
        Next
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        ' Previous on the first file wraps to the last, c.mp3, and Next from there wraps back to
        ' a.mp3.
        f.btnPrevious.PerformClick()
        Assert.Equal({"c.mp3", "c", "c"}, {f.lblCurrentFile.Text, f.txtV1Title.Text, f.txtV2Title.Text})
        f.btnNext.PerformClick()
        Assert.Equal({"a.mp3", "a"}, {f.lblCurrentFile.Text, f.txtV1Title.Text})
        f.Close()
    End Sub

    <Fact>
    Sub ShowsAnMp3AndAWma()
        Dim folder As String = NewFolder()
        ' TENC goes only into the ID3v2 tag, so only the v2 encoder box is checked for it.
        Mp3(folder, "a.mp3", "-metadata title=T -metadata artist=A -metadata date=1999 -metadata track=3 -metadata genre=Rock -metadata TENC=E")
        Make(folder, "b.wma", "-c:a wmav2 -metadata title=WT -metadata author=WA -metadata album=WAl -metadata comment=WD -metadata WM/Track=4 -metadata WM/Year=2001")
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        ' Windows lists C.MP3 for *.mp3, where Mono here does not, so it goes into the list directly.
        DirectCast(Field(f, "songs").GetValue(f), ArrayList).Add(Mp3(folder, "C.MP3", "-f mp3 -metadata title=Up"))
        Assert.Equal({"T", "A", "1999", "3", "Rock"}, {f.txtV1Title.Text, f.txtV1Artist.Text, f.txtV1Year.Text, f.txtV1Track.Text, f.cboV1Genre.Text})
        Assert.Equal({"T", "A", "1999", "3", "Rock", "E"}, {f.txtV2Title.Text, f.txtV2Artist.Text, f.txtV2Year.Text, f.txtV2Track.Text, f.cboV2Genre.Text, f.txtV2Encoder.Text})
        ' On b.wma the first group is retitled for WMA and shows its fields, while the v2 group is
        ' emptied and disabled.
        f.btnNext.PerformClick()
        Assert.StartsWith("WMA Information - ", f.grpV1Wma.Text)
        Assert.Equal({"WA", "WAl", "WT", "WD", "4", "2001"}, {f.txtV1Artist.Text, f.txtV1Album.Text, f.txtV1Title.Text, f.txtV1Comment.Text, f.txtV1Track.Text, f.txtV1Year.Text})
        Assert.Equal({"", "", ""}, {f.txtV2Title.Text, f.txtV2Year.Text, f.txtV2Encoder.Text})
        Assert.False(f.grpV2.Enabled)
        ' C.MP3 comes last because it was added after the sorted listing, and its upper-case
        ' extension is still treated as an mp3.
        f.btnNext.PerformClick()
        Assert.Equal("ID3v1 Information", f.grpV1Wma.Text)
        Assert.True(f.grpV2.Enabled)
        Assert.Equal({"Up", "Up"}, {f.txtV1Title.Text, f.txtV2Title.Text})
        f.Close()
    End Sub

    <Fact>
    Sub SaveWritesTheFieldsIntoTheFile()
        Dim folder As String = NewFolder()
        ' Made without ID3 tags, so both saves build their tags from nothing.
        Dim file As String = Make(folder, "a.mp3", "-c:a libmp3lame -id3v2_version 0")
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        f.txtV1Title.Text = "One"
        f.txtV1Year.Text = "2001"
        f.cboV1Genre.Text = "Jazz"
        Answer(Nothing, DialogResult.OK)
        f.btnSaveID3v1.PerformClick()
        ' The player is back on the same file once the save is done.
        Assert.Equal(file, f.wmPlayer.URL)
        f.txtV2Title.Text = "Two"
        f.txtV2LinkTo.Text = "http://example.org/"
        Answer(Nothing, DialogResult.OK)
        f.btnSaveID3v2.PerformClick()
        Dim v1 As ID3V1 = ID3.GetID3V1Info(file)
        Dim v2 As ID3V2 = ID3.GetID3V2Info(file)
        Assert.Equal({"One", "2001", "Jazz", "Two", "http://example.org/"}, {v1.Title, v1.Year.ToString, v1.Genre, v2.Title, v2.LinkTo})
        Assert.Equal("Two", f.txtV2Title.Text)
        f.Close()
    End Sub

    <Fact>
    Sub CopyAndClearEditTheFields()
        ' No files are listed, since copying and clearing only move text between the boxes.
        Dim f As Form1 = ShowForm(NewFolder())
        f.txtV1Title.Text = "T"
        f.cboV1Genre.Text = "Jazz"
        f.btnCopyToID3v2.PerformClick()
        Assert.Equal({"T", "Jazz"}, {f.txtV2Title.Text, f.cboV2Genre.Text})
        f.btnV1Clear.PerformClick()
        Assert.Equal({"", ""}, {f.txtV1Title.Text, f.cboV1Genre.Text})
        f.btnCopyToID3v1.PerformClick()
        Assert.Equal("T", f.txtV1Title.Text)
        f.btnV2Clear.PerformClick()
        Assert.Equal({"", ""}, {f.txtV2Title.Text, f.cboV2Genre.Text})
        f.Close()
    End Sub

    <Fact>
    Sub FileNameFormatKeepsANewPatternInTheConfig()
        Dim folder As String = NewFolder()
        Dim f As Form1 = ShowForm(folder)
        AnswerInput(f, "<Title>", DialogResult.OK)
        ' An empty reply leaves the earlier pattern, both in the field and in fnf.cfg.
        AnswerInput(f, "", DialogResult.OK)
        Assert.Equal("<Title>", Field(f, "fnf").GetValue(f))
        Assert.Equal({"<Title>"}, File.ReadAllLines(Path.Combine(folder, "fnf.cfg")))
        f.Close()
    End Sub

    <Fact>
    Sub RenameTakesTheV2FieldsElseTheV1OrWmaFields()
        Dim folder As String = NewFolder()
        Dim a As String = Mp3(folder, "a.mp3", "-metadata title=T -metadata artist=A -metadata date=1999 -metadata track=3")
        Make(folder, "b.wma", "-c:a wmav2 -metadata title=WT -metadata author=WA -metadata WM/Year=2001 -metadata WM/Track=4")
        Make(folder, "c.mp3", "-c:a libmp3lame -id3v2_version 0")
        ' c.mp3 gets only an ID3v1 tag, so its empty v2 fields make Rename fall back to the v1
        ' ones.
        ID3.SaveID3V1Info(Path.Combine(folder, "c.mp3"), New ID3V1 With {.Title = "V1", .Artist = "B", .Year = 1980, .Album = "", .Comment = "", .Genre = "", .Track = 7})
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)

        ' Without a pattern, or where the name can't be a file's, the user is told and the file keeps its name.
        Answer(Nothing, DialogResult.OK)
        f.btnRename.PerformClick()
        AnswerInput(f, "<Track>. <Artist> - <Title> (<Year>)", DialogResult.OK)
        ' A slash can't be part of a file name, so this rename is refused.
        f.txtV2Title.Text = "AC/DC"
        Answer(Nothing, DialogResult.OK)
        f.btnRename.PerformClick()
        Assert.Equal({"a.mp3", a}, {f.lblCurrentFile.Text, f.wmPlayer.URL})
        Assert.True(File.Exists(a))

        f.txtV2Title.Text = "T"
        f.txtV2Artist.Text = "Edited"
        f.txtV2Track.Text = "12"
        ' The edited boxes are used, not the file's tag: track 12, artist Edited, title T and the
        ' loaded year 1999 give "12. Edited - T (1999).mp3".
        f.btnRename.PerformClick()
        Assert.Equal("12. Edited - T (1999).mp3", f.lblCurrentFile.Text)
        f.btnNext.PerformClick()
        f.btnRename.PerformClick()
        ' The WMA fields fill the pattern: track 4, author WA, title WT, year 2001.
        Assert.Equal("4. WA - WT (2001).wma", f.lblCurrentFile.Text)
        f.btnNext.PerformClick()
        f.btnRename.PerformClick()
        Assert.Equal("7. B - V1 (1980).mp3", f.lblCurrentFile.Text)
        ' Ordinal order puts the digit-led names before fnf.cfg; no file keeps its old name.
        Assert.Equal({"12. Edited - T (1999).mp3", "4. WA - WT (2001).wma", "7. B - V1 (1980).mp3", "fnf.cfg"}, Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n, StringComparer.Ordinal))
        f.btnNext.PerformClick()
        ' Next wraps to the first entry, which carries its new name, so Rename updates the list as
        ' well as the disk.
        Assert.Equal("12. Edited - T (1999).mp3", f.lblCurrentFile.Text)
        f.Close()
    End Sub

    <Fact>
    Sub MoveAsksBeforeReplacingASameNamedFile()
        Dim folder As String = NewFolder()
        Dim dest As String = NewFolder()
        Mp3(folder, "a.mp3", "-metadata title=New")
        Mp3(folder, "b.mp3")
        ' The file already in dest has the title Old, so the titles show which copy survived.
        Make(dest, "a.mp3", "-c:a libmp3lame -b:a 32k -metadata title=Old")
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        Field(f, "DestMp3Dir").SetValue(f, dest)
        ' The No reply turns down the replacement, so a.mp3 stays listed and dest keeps Old.
        Answer(Nothing, DialogResult.OK, DialogResult.No)
        f.btnMove.PerformClick()
        Assert.Equal({"Total Files: 2", "a.mp3"}, {f.lblTotalFiles.Text, f.lblCurrentFile.Text})
        Assert.Equal("Old", ID3.GetID3V2Info(Path.Combine(dest, "a.mp3")).Title)
        Answer(Nothing, DialogResult.OK, DialogResult.Yes)
        f.btnMove.PerformClick()
        Assert.Equal({"Total Files: 1", "b.mp3"}, {f.lblTotalFiles.Text, f.lblCurrentFile.Text})
        Assert.Equal("New", ID3.GetID3V2Info(Path.Combine(dest, "a.mp3")).Title)
        Assert.False(File.Exists(Path.Combine(folder, "a.mp3")))

        ' A move to the file's own folder leaves it there, with no question.
        Field(f, "DestMp3Dir").SetValue(f, folder)
        Dim question As Timer = Answer(Nothing, DialogResult.OK, DialogResult.Yes)
        f.btnMove.PerformClick()
        ' Stopped because no question came; otherwise its unused reply could answer a dialog in a
        ' later step.
        question.Stop()
        Assert.Equal({"Total Files: 1", "b.mp3"}, {f.lblTotalFiles.Text, f.lblCurrentFile.Text})
        Assert.True(File.Exists(Path.Combine(folder, "b.mp3")))

        ' The player lets go of the last file moved.
        Field(f, "DestMp3Dir").SetValue(f, dest)
        Answer(Nothing, DialogResult.OK, DialogResult.OK)
        f.btnMove.PerformClick()
        ' With the last file moved the list is empty and the player URL is cleared.
        Assert.Equal({"Total Files: 0", ""}, {f.lblTotalFiles.Text, f.wmPlayer.URL})
        Assert.True(File.Exists(Path.Combine(dest, "b.mp3")))
        f.Close()
    End Sub

    <Fact>
    Sub DeleteRemovesTheFileFromListAndDiskAndAnEmptyListIgnoresTheButtons()
        Dim folder As String = NewFolder()
        Dim a As String = Mp3(folder, "a.mp3")
        Mp3(folder, "b.mp3")
        Dim f As Form1 = ShowForm(folder)
        Choose(f, folder)
        f.btnDelete.PerformClick()
        Assert.Equal({"Total Files: 1", "b.mp3"}, {f.lblTotalFiles.Text, f.lblCurrentFile.Text})
        ' Waits up to five seconds, fifty checks 100 ms apart, for a.mp3 to go from the disk.
        For i As Integer = 1 To 50
            If Not File.Exists(a) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.False(File.Exists(a))

        ' The player lets go of the last file, and with none left the buttons do nothing.
        Answer(Nothing, DialogResult.OK)
        f.btnDelete.PerformClick()
        Assert.Equal({"Total Files: 0", ""}, {f.lblTotalFiles.Text, f.wmPlayer.URL})
        ' No timer is running, so any of these clicks opening a modal dialog would hang the test.
        For Each b As Button In {f.btnDelete, f.btnRename, f.btnSaveID3v1, f.btnSaveID3v2, f.btnMove}
            b.PerformClick()
        Next
        f.Close()
    End Sub

    <Fact>
    Sub AutoPlaySetsThePlayer()
        Dim f As Form1 = ShowForm(NewFolder())
        ' The check box sets the player's autoStart setting both ways.
        f.chkAutoStart.Checked = True
        Assert.True(f.wmPlayer.settings.autoStart)
        f.chkAutoStart.Checked = False
        Assert.False(f.wmPlayer.settings.autoStart)
        f.Close()
    End Sub

    <Fact>
    Sub AboutAndExit()
        Dim f As Form1 = ShowForm(NewFolder())
        Answer(Nothing, DialogResult.OK)
        f.itmAbout.PerformClick()
        ' The close is turned down: an exit would end the message loops of the tests after this one.
        Dim reason As CloseReason = CloseReason.None
        AddHandler f.FormClosing, Sub(sender, e)
                                      reason = e.CloseReason
                                      e.Cancel = True
                                  End Sub
        ' Exit closes the form through Application.Exit, which FormClosing sees as
        ' ApplicationExitCall.
        f.itmExit.PerformClick()
        Assert.Equal(CloseReason.ApplicationExitCall, reason)
        ' Dispose, since the handler cancels every close.
        f.Dispose()
    End Sub

End Class
