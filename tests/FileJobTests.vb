''' <summary>
''' The file jobs of the Tools menu (MP3 tags, Play, KJ Play, Copy, Move, Delete, Export and Convert)
''' run on rows imported through Open Folder from a folder made by each test.
''' </summary>
Public Class FileJobTests

    Private Dir As String
    ''' <summary>
    ''' Songs is the folder where the song files are made and which Open Folder imports from. It
    ''' stays Nothing until the first call in a test to Mp3, Pair, Zip or NewSongs, which makes it.
    ''' xUnit builds a new instance for each test, so every test starts with its own empty folder.
    ''' </summary>
    Private Songs As String

#Region " The jobs "

    <Fact>
    Public Sub WriteTags_TagsAnMp3_APair_AndTheMp3InsideAZip()
        ' The three kinds of song sit side by side: a CDG+MP3 pair, an MP3 with no CDG, and a zip
        ' whose entries are named "track" rather than after the song.
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Mp3("SC100-07 - Abba - Fernando"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-07 - Abba - Fernando", "SC100-06 - Abba - Mamma Mia")

        Run(Main, Main.cmMP3IDTagsWrite)

        ' DiscID SC100-05 is split at its dash into album SC100 and track 05. The ID3v2 TRCK text
        ' keeps "05", while the numeric ID3v1 track reads 5.
        Assert.Equal("Waterloo|Abba|SC100|05 Waterloo|Abba|SC100|5", Tags(Path.Combine(Songs, "SC100-05 - Abba - Waterloo.mp3")))
        ' The lone MP3 gets its title and artist but no album and no track, so its ID3v1 track
        ' reads 0.
        Assert.Equal("Fernando|Abba|| Fernando|Abba||0", Tags(Path.Combine(Songs, "SC100-07 - Abba - Fernando.mp3")))
        Dim ZipFile As String = Path.Combine(Songs, "SC100-06 - Abba - Mamma Mia.zip")
        ' The zip, built with entries named "track", is checked to hold entries named after the
        ' song.
        Assert.Equal({"SC100-06 - Abba - Mamma Mia.cdg", "SC100-06 - Abba - Mamma Mia.mp3"}, Entries(ZipFile))
        ' The MP3 inside the zip was tagged as well; Extract copies it out under Dir so it can be
        ' read.
        Assert.Equal("Mamma Mia|Abba|SC100|06 Mamma Mia|Abba|SC100|6", Tags(Extract(ZipFile, "SC100-06 - Abba - Mamma Mia.mp3")))
        Assert.Equal(3, Main.ugTitles.Rows.Count)
        ' Only the import's message box was shown, so the job reported no error.
        Assert.Equal({"Open Folder / Auto-Correct"}, TestSupport.Shown)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub ReadTags_TakesTheFieldsFromTheTags_RebuildsTheDiscID_AndRenames()
        Dim Waterloo As String = Pair("SC100-05 - Abba - Waterloo")
        ' These tags are written before the import, but only the job run later reads them.
        WriteTags(Path.Combine(Songs, Waterloo & ".mp3"), "Dancing Queen", "ABBA", "SC200", "7")
        Dim Main As frmMAIN = ImportSongs(Waterloo, Mp3("SC100-07 - Abba - Fernando"))
        ' Fernando's tags are written after the import and are still picked up, so the job reads
        ' the files at run time. Its tag artist and track are empty.
        WriteTags(Path.Combine(Songs, "SC100-07 - Abba - Fernando.mp3"), "Chiquitita", "", "ABBA02", "")
        SelectRows(Main, Waterloo, "SC100-07 - Abba - Fernando")

        Run(Main, Main.cmMP3IDTagsRead)

        ' Waterloo's track "7" becomes 07 in the new DiscID SC200-07, and both halves are renamed
        ' to it. Fernando has no track, so its album ABBA02 becomes the whole DiscID, and its
        ' empty tag artist leaves the row's Abba in place.
        Assert.Equal({"ABBA02 - Abba - Chiquitita.mp3", "SC200-07 - ABBA - Dancing Queen.cdg", "SC200-07 - ABBA - Dancing Queen.mp3"}, Names(Songs))
        Assert.Equal({"ABBA02|Abba|Chiquitita", "SC200-07|ABBA|Dancing Queen"}, RowFields(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Play_FromTheMenu_CopiesThePairIntoTempPlay_AndHandsTheMp3On()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Mp3("SC100-07 - Abba - Fernando"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo")

        ' HandOff returns what the job raised, or Nothing when the hand-off went through.
        Dim Handed As Exception = HandOff(Sub() Run(Main, Main.cmPlay))

        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3"}, Names(modMain.PlayPath))
        AssertHandedOn(Handed, Path.Combine(modMain.PlayPath, "SC100-05 - Abba - Waterloo.mp3"))
        ' The originals stay in Songs: Play copies the files and does not move them.
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3", "SC100-07 - Abba - Fernando.mp3"}, Names(Songs))

        ' A song whose file is gone can't be copied, and nothing is handed on.
        File.Delete(Path.Combine(Songs, "SC100-07 - Abba - Fernando.mp3"))
        SelectRows(Main, "SC100-07 - Abba - Fernando")
        ' OK answers the "Play Aborted" message box.
        TestSupport.Answer(TestSupport.Pressing("OK"))
        Run(Main, Main.cmPlay)
        Assert.Equal("Play Aborted: Problem copying file to the play folder.", TestSupport.Shown.Last())
        ' Opened.txt still holds only the line from the first play, so the missing song was not
        ' handed on.
        Assert.Single(File.ReadAllLines(Path.Combine(Dir, "Opened.txt")))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Play_PAndEnterInHostingMode_UnzipAZipUnderTheSongsName()
        Dim Main As frmMAIN = ImportSongs(Zip("SC100-06 - Abba - Mamma Mia", "track"), Pair("SC100-05 - Abba - Waterloo"))
        ' This switches on hosting mode, in which the P, Enter and K keys act on the grid.
        Main.menuKJMode.PerformClick()
        SelectRows(Main, "SC100-06 - Abba - Mamma Mia")

        ' P reaches the grid's inner view as a posted key message, not through a menu item.
        Dim Handed As Exception = HandOff(Sub() Press(Main, Windows.Forms.Keys.P))

        Assert.Equal({"SC100-06 - Abba - Mamma Mia.cdg", "SC100-06 - Abba - Mamma Mia.mp3"}, Names(modMain.PlayPath))
        AssertHandedOn(Handed, Path.Combine(modMain.PlayPath, "SC100-06 - Abba - Mamma Mia.mp3"))
        ' The zip itself stays in Songs, holding its entries under the song's name.
        Assert.Equal({"SC100-06 - Abba - Mamma Mia.cdg", "SC100-06 - Abba - Mamma Mia.mp3"}, Entries(Path.Combine(Songs, "SC100-06 - Abba - Mamma Mia.zip")))

        SelectRows(Main, "SC100-05 - Abba - Waterloo")
        Handed = HandOff(Sub() Press(Main, Windows.Forms.Keys.Enter))
        AssertHandedOn(Handed, Path.Combine(modMain.PlayPath, "SC100-05 - Abba - Waterloo.mp3"))
        ' Files staged by earlier plays stay in PlayPath: the zip's two files and the pair's two
        ' make four.
        Assert.Equal(4, Names(modMain.PlayPath).Length)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub KJPlay_K_AsksForTheSinger_AndStagesACopyNamedForThem_WithTitleAndArtistBlanked()
        Dim Waterloo As String = Pair("SC100-05 - Abba - Waterloo")
        ' The original gets full tags, so that the staged copy's blanked fields can be told apart
        ' from fields that were never written.
        WriteTags(Path.Combine(Songs, Waterloo & ".mp3"), "Waterloo", "Abba", "SC100", "5")
        Dim Main As frmMAIN = ImportSongs(Waterloo)
        SelectRows(Main, Waterloo)

        ' The singer prompt is answered by typing Ann.
        TestSupport.Answer(TestSupport.Typing("Ann"))
        Dim Handed As Exception = HandOff(Sub() Press(Main, Windows.Forms.Keys.K))

        ' The staged name is the singer, " ~ ", title - artist, then the first two characters of
        ' DiscID SC100-05 in brackets.
        Dim Staged As String = Path.Combine(modMain.PlayPath, "Ann ~ Waterloo - Abba [SC].mp3")
        Assert.Equal({"Ann ~ Waterloo - Abba [SC].cdg", "Ann ~ Waterloo - Abba [SC].mp3"}, Names(modMain.PlayPath))
        AssertHandedOn(Handed, Staged)
        ' In both tags of the staged copy, title and artist are blank while album SC100 and track
        ' 5 remain.
        Assert.Equal("||SC100|5 ||SC100|5", Tags(Staged))
        ' The original file's tags are untouched.
        Assert.Equal("Waterloo|Abba|SC100|5 Waterloo|Abba|SC100|5", Tags(Path.Combine(Songs, Waterloo & ".mp3")))
        ' "KJ Play" is the singer prompt, the only thing shown after the import.
        Assert.Equal({"Open Folder / Auto-Correct", "KJ Play"}, TestSupport.Shown)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Copy_CopiesBothHalvesOfEachSelectedSong_ToTheChosenFolder()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        ' Dest is made under Dir, not under Songs, so Names(Songs) sees none of the copies.
        Dim Dest As String = Directory.CreateDirectory(Path.Combine(Dir, "Copies")).FullName
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-06 - Abba - Mamma Mia")

        ' The folder browser is preset and OK is pressed; the job takes its destination from that
        ' browser.
        Main.FolderBrowserDialog1.SelectedPath = Dest
        TestSupport.Answer(TestSupport.Pressing("OK"))
        Run(Main, Main.cmCopyFiles)

        ' The zip is copied as one file, not unpacked.
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3", "SC100-06 - Abba - Mamma Mia.zip"}, Names(Dest))
        Assert.Equal(Names(Dest), Names(Songs))
        Assert.Equal(2, Main.ugTitles.Rows.Count)
        ' The chosen folder is remembered in the CopyPath setting.
        Assert.Equal(Dest, GARRONO.My.MySettings.Default.CopyPath)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Move_MovesBothHalvesOfEachSelectedSong_AndTakesTheirRowsOff()
        ' SOS is imported but left unselected, to show that only the selected songs move.
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Mp3("SC100-07 - Abba - Fernando"), Pair("SC100-08 - Abba - SOS"))
        Dim Dest As String = Directory.CreateDirectory(Path.Combine(Dir, "Moved")).FullName
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-07 - Abba - Fernando")

        Main.FolderBrowserDialog1.SelectedPath = Dest
        TestSupport.Answer(TestSupport.Pressing("OK"))
        Run(Main, Main.cmMoveFiles)

        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3", "SC100-07 - Abba - Fernando.mp3"}, Names(Dest))
        Assert.Equal({"SC100-08 - Abba - SOS.cdg", "SC100-08 - Abba - SOS.mp3"}, Names(Songs))
        ' Only the unselected song's row remains.
        Assert.Equal({"SC100-08|Abba|SOS"}, RowFields(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Delete_AfterYes_DeletesBothHalvesOfEachSelectedSong_AndTakesTheirRowsOff()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"), Pair("SC100-08 - Abba - SOS"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-06 - Abba - Mamma Mia")

        TestSupport.Answer(TestSupport.Pressing("Yes"))
        Run(Main, Main.cmDelete)

        Assert.Equal({"SC100-08 - Abba - SOS.cdg", "SC100-08 - Abba - SOS.mp3"}, Names(Songs))
        Assert.Equal({"SC100-08|Abba|SOS"}, RowFields(Main))
        ' The Yes answered a confirmation with this text.
        Assert.Equal("Confirm: Are you sure you want to DELETE the selected file(s)?", TestSupport.Shown.Last())
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Export_CopiesToTheFolder_InTheChosenTitleFormat_Zipped_WithCommaFlip()
        ' The artist "Cash, Johnny" holds a comma for the comma flip to turn into "Johnny Cash".
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Cash, Johnny - Ring Of Fire"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        Dim Dest As String = Directory.CreateDirectory(Path.Combine(Dir, "Export")).FullName
        SelectRows(Main, "SC100-05 - Cash, Johnny - Ring Of Fire", "SC100-06 - Abba - Mamma Mia")

        ' The export goes to Dest, with names in Artist - Title - DiscID order, as zipped MP3+G,
        ' with comma flip on.
        TestSupport.Answer(ExportDialog(True, Dest, TitleFormats.MP3G_ATD, FileTypes.MP3GZIP, True))
        Run(Main, Main.cmExportConvert)

        ' Both songs end as zips under the new names, including the one that was already a zip.
        Assert.Equal({"Abba - Mamma Mia - SC100-06.zip", "Johnny Cash - Ring Of Fire - SC100-05.zip"}, Names(Dest))
        ' Inside the new zip, the entries carry the new name too.
        Assert.Equal({"Johnny Cash - Ring Of Fire - SC100-05.cdg", "Johnny Cash - Ring Of Fire - SC100-05.mp3"}, Entries(Path.Combine(Dest, "Johnny Cash - Ring Of Fire - SC100-05.zip")))
        ' Export leaves the sources and the rows as they were; the flip shows only in the exported
        ' names.
        Assert.Equal({"SC100-05 - Cash, Johnny - Ring Of Fire.cdg", "SC100-05 - Cash, Johnny - Ring Of Fire.mp3", "SC100-06 - Abba - Mamma Mia.zip"}, Names(Songs))
        Assert.Equal({"SC100-05|Cash, Johnny|Ring Of Fire", "SC100-06|Abba|Mamma Mia"}, RowFields(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Convert_InPlace_TurnsAZipIntoAPair_AndAPairIntoAZip_InTheChosenTitleFormat()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"), Pair("SC100-07 - Abba - Fernando"))
        ' A folder in the way of its zip: that pair can't be zipped.
        Directory.CreateDirectory(Path.Combine(Songs, "SC100-07 - Fernando - Abba.zip"))
        ' First pass: the zip alone is converted in place into an unzipped pair in the standard
        ' format.
        SelectRows(Main, "SC100-06 - Abba - Mamma Mia")
        TestSupport.Answer(ExportDialog(False, "", TitleFormats.MP3G_Standard, FileTypes.MP3G, False))
        Run(Main, Main.cmExportConvert)
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-07 - Abba - Fernando")
        ' Second pass: both pairs are converted into zips named DiscID - Title - Artist. The No
        ' answers the message box that reports the errors, so the problem files list is not
        ' opened.
        TestSupport.Answer(ExportDialog(False, "", TitleFormats.MP3G_DTA, FileTypes.MP3GZIP, False), TestSupport.Pressing("No"))
        Run(Main, Main.cmExportConvert)

        ' Waterloo became a zip and Mamma Mia a pair. Fernando was renamed to the new format but
        ' stayed a pair, because the folder blocked its zip.
        Assert.Equal({"SC100-05 - Waterloo - Abba.zip", "SC100-06 - Abba - Mamma Mia.cdg", "SC100-06 - Abba - Mamma Mia.mp3", "SC100-07 - Fernando - Abba.cdg", "SC100-07 - Fernando - Abba.mp3"}, Names(Songs))
        Assert.Equal({"SC100-05 - Waterloo - Abba.cdg", "SC100-05 - Waterloo - Abba.mp3"}, Entries(Path.Combine(Songs, "SC100-05 - Waterloo - Abba.zip")))
        ' Each row's FileName, FileType and TitleFormat follow what was done to it, including
        ' Fernando's rename without zipping.
        Assert.Equal({"SC100-05 - Waterloo - Abba|MP3+G Zip|D - T - A", "SC100-06 - Abba - Mamma Mia|MP3+G|Standard", "SC100-07 - Fernando - Abba|MP3+G|D - T - A"},
                     RowValues(Main, "FileName", "FileType", "TitleFormat"))
        Assert.Equal({"Open Folder / Auto-Correct", "Convert/Export", "Convert/Export"}, TestSupport.Shown.Take(3))
        ' One failed song counts as two files: its MP3 and its CDG.
        Assert.StartsWith("Error(s) Encountered: There were problems encountered with 2 file(s).", TestSupport.Shown(3))
        ' colBadFiles holds the MP3's failure first, then an entry for its CDG that points back to
        ' the MP3.
        Assert.Equal({"Error creating zip file", "CDG file of the matching MP3"}, modMain.colBadFiles.Cast(Of modMain.BadFile).Select(Function(B) B.ErrorMessage))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub AFileThatFails_GoesIntoTheProblemFilesList()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Mp3("SC100-07 - Abba - Fernando"))
        ' Fernando's file is deleted after the import, so its row remains and the copy fails only
        ' for it.
        File.Delete(Path.Combine(Songs, "SC100-07 - Abba - Fernando.mp3"))
        Dim Dest As String = Directory.CreateDirectory(Path.Combine(Dir, "Copies")).FullName
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-07 - Abba - Fernando")

        Dim Listed As String = ""
        Main.FolderBrowserDialog1.SelectedPath = Dest
        ' The answers come in order: OK for the folder browser, Yes to open the problem files list
        ' from the error message, then a handler for that list's window.
        TestSupport.Answer(TestSupport.Pressing("OK"), TestSupport.Pressing("Yes"),
                           Sub(F)
                               ' The list's text is read as soon as the window is handed to the
                               ' answer.
                               Listed = DirectCast(F, frmBadFiles).txtFiles.Text
                               ' The list's Load runs the message loop under a wait cursor: Close
                               ' is pressed once it has loaded.
                               Dim Closer As New Windows.Forms.Timer With {.Interval = 50}
                               AddHandler Closer.Tick, Sub()
                                                           ' The timer keeps polling every 50 ms while Load
                                                           ' still holds the wait cursor.
                                                           If F.Cursor Is Windows.Forms.Cursors.WaitCursor Then Return
                                                           ' The timer stops before the click, so Close is
                                                           ' pressed only once.
                                                           Closer.Stop()
                                                           TestSupport.Click(F, "Close")
                                                       End Sub
                               Closer.Start()
                           End Sub)
        Run(Main, Main.cmCopyFiles)

        ' The good song is still copied; the failure of one song does not stop the rest.
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3"}, Names(Dest))
        Assert.StartsWith("Error(s) Encountered: There were problems encountered with 2 file(s).", TestSupport.Shown(2))
        ' Each line of the list holds the file name, three spaces, then ERROR(...) with the
        ' message.
        Assert.Contains("SC100-07 - Abba - Fernando.mp3   ERROR(File does not exist)", Listed)
        Assert.Contains("SC100-07 - Abba - Fernando.cdg   ERROR(CDG file of the matching MP3)", Listed)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Dragging_ASelectedRowOutOfTheGridInHostingMode_StagesItsSongForTheDrop()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        Main.menuKJMode.PerformClick()
        SelectRows(Main, "SC100-06 - Abba - Mamma Mia")
        ' The grid's first child control is the DataGridView that receives the mouse messages.
        Dim View As Windows.Forms.DataGridView = Main.ugTitles.Controls(0)
        ' This finds the index of the one selected row, Mamma Mia's, so the press lands on it.
        Dim Row As Integer = Enumerable.Range(0, Main.ugTitles.Rows.Count).First(Function(I) Main.ugTitles.Rows(I).Selected)
        ' This is the rectangle of that row's cell in the first visible column, relative to the
        ' view, so the posted points fall inside the row.
        Dim Cell As Drawing.Rectangle = View.GetCellDisplayRectangle(View.Columns.Cast(Of Windows.Forms.DataGridViewColumn).First(Function(C) C.Visible).Index, Row, False)

        ' The left button goes down on the selected row, moves away with it held, and comes up.
        Post(View, &H201, 1, Cell.X + 5, Cell.Y + 5)
        ' The move ends 40 pixels right of and below the press, with the button still reported
        ' down.
        Post(View, &H200, 1, Cell.X + 45, Cell.Y + 45)
        Post(View, &H202, 0, Cell.X + 45, Cell.Y + 45)
        ' The posted messages run only when the queue is pumped.
        Windows.Forms.Application.DoEvents()

        ' Dragging the zip's row stages its song, unpacked, into PlayPath for the drop.
        Assert.Equal({"SC100-06 - Abba - Mamma Mia.cdg", "SC100-06 - Abba - Mamma Mia.mp3"}, Names(modMain.PlayPath))
        TestSupport.CloseMain()
    End Sub

#End Region

#Region " The rules they rest on "

    <Fact>
    Public Sub WriteTags_SplitsTheDiscIDOnlyAtADashBeforeItsLastTwo_AndCutsID3v1TextTo30()
        ' Neither SC8123 nor AB1 has a dash, and the first title is longer than 30 characters.
        Dim Main As frmMAIN = ImportSongs(Pair("SC8123 - Abba - The Day Before You Came To Stay Here"), Pair("AB1 - Abba - SOS"))
        SelectRows(Main, "SC8123 - Abba - The Day Before You Came To Stay Here", "AB1 - Abba - SOS")

        Run(Main, Main.cmMP3IDTagsWrite)

        ' With no dash, the whole DiscID SC8123 goes into album, TRCK stays empty and the ID3v1
        ' track reads 0. The ID3v1 title is cut to its first 30 characters, "The Day Before You
        ' Came To Sta", while ID3v2 keeps the whole title.
        Assert.Equal("The Day Before You Came To Stay Here|Abba|SC8123| The Day Before You Came To Sta|Abba|SC8123|0",
                     Tags(Path.Combine(Songs, "SC8123 - Abba - The Day Before You Came To Stay Here.mp3")))
        ' The short AB1 also goes whole into album.
        Assert.Equal("SOS|Abba|AB1| SOS|Abba|AB1|0", Tags(Path.Combine(Songs, "AB1 - Abba - SOS.mp3")))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub ReadTags_AppendsATwoDigitTrackAsItIs_AndPassesZipsBy()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        ' Title and artist are empty, so only the DiscID changes. The two-digit track "12" is
        ' appended as it is: SC300 + "-" + "12".
        WriteTags(Path.Combine(Songs, "SC100-05 - Abba - Waterloo.mp3"), "", "", "SC300", "12")
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-06 - Abba - Mamma Mia")

        Run(Main, Main.cmMP3IDTagsRead)

        ' The zip keeps its name; ReadTags renames only the pair.
        Assert.Equal({"SC100-06 - Abba - Mamma Mia.zip", "SC300-12 - Abba - Waterloo.cdg", "SC300-12 - Abba - Waterloo.mp3"}, Names(Songs))
        Assert.Equal({"SC100-06|Abba|Mamma Mia", "SC300-12|Abba|Waterloo"}, RowFields(Main))
        ' Passing the zip by raised no message box.
        Assert.Equal({"Open Folder / Auto-Correct"}, TestSupport.Shown)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub KJPlay_WithoutASingerStagesNothing_AndADiscIDOfOneCharacterAddsNoBrackets()
        ' The DiscID here is "A", a single character.
        Dim Main As frmMAIN = ImportSongs(Pair("A - Abba - Waterloo"))
        SelectRows(Main, "A - Abba - Waterloo")

        TestSupport.Answer(TestSupport.Pressing("Cancel"))
        Press(Main, Windows.Forms.Keys.K)
        ' The key runs through the message queue, so the test waits until the prompt has been
        ' shown and cancelled before checking that nothing was staged.
        TestSupport.WaitFor(Function() TestSupport.Shown.Count = 2)
        Assert.Empty(Names(modMain.PlayPath))

        TestSupport.Answer(TestSupport.Typing("Ann"))
        ' The same row again, with a singer: the name ends at title - artist, with no brackets.
        AssertHandedOn(HandOff(Sub() Press(Main, Windows.Forms.Keys.K)), Path.Combine(modMain.PlayPath, "Ann ~ Waterloo - Abba.mp3"))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub PlayTakesOneRow_TheFileJobsSeveral()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Mp3("SC100-07 - Abba - Fernando"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-07 - Abba - Fernando")

        ' Opening Tools sets each item's state for the two selected rows.
        Main.menuTools.PerformClick()

        Assert.False(Main.cmPlay.Enabled)
        ' All six of the other jobs accept several rows.
        Assert.True({Main.cmMP3IDTagsWrite, Main.cmMP3IDTagsRead, Main.cmCopyFiles, Main.cmMoveFiles, Main.cmDelete, Main.cmExportConvert}.All(Function(I) I.Enabled))
        ' cmPopUp is closed here, before the main window is closed.
        Main.cmPopUp.Close()
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub CopyAndMove_RefuseADriveRoot_AndAskAgain_TillTheFolderPromptIsCancelled()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo")

        ' "/" is the drive root the copy and move jobs refuse.
        Main.FolderBrowserDialog1.SelectedPath = "/"
        ' The answers are OK in the browser, OK on the refusal, then Cancel when the browser asks
        ' again, which ends the job.
        TestSupport.Answer(TestSupport.Pressing("OK"), TestSupport.Pressing("OK"), TestSupport.Pressing("Cancel"))
        Run(Main, Main.cmMoveFiles)

        ' The refusal is the third thing shown; four in all means one more prompt followed it, the
        ' one that was cancelled.
        Assert.Equal("File System Limitation: Can not copy to the root of a drive.  Please select a folder.", TestSupport.Shown(2))
        Assert.Equal(4, TestSupport.Shown.Count)
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3"}, Names(Songs))
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        ' Nothing moved, the row remains, and MovePath was not saved.
        Assert.Equal("", GARRONO.My.MySettings.Default.MovePath)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Delete_AnsweredNo_DeletesNothing()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo")

        ' No on the confirmation.
        TestSupport.Answer(TestSupport.Pressing("No"))
        Run(Main, Main.cmDelete)

        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3"}, Names(Songs))
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub TheExportDialog_WantsAnExistingFolderNotARoot_AndRefusesTwoFieldFormatsInPlace()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"))
        SelectRows(Main, "SC100-05 - Abba - Waterloo")

        ' Each dialog answer goes through Later, so the message box that its OK opens is answered
        ' by the Pressing("OK") after it. The fifth answer sets only mode and folder, so the
        ' two-field format chosen by the fourth is still selected and is refused again.
        TestSupport.Answer(Later(Sub(F) ExportOK(F, True, "")), TestSupport.Pressing("OK"),
                           Later(Sub(F) ExportOK(F, True, "/")), TestSupport.Pressing("OK"),
                           Later(Sub(F) ExportOK(F, True, Path.Combine(Dir, "NoSuchFolder"))), TestSupport.Pressing("OK"),
                           Later(Sub(F)
                                     ' Convert in place with the Artist - Title format, a
                                     ' two-field one.
                                     DirectCast(F, frmExport).rbConvert.Checked = True
                                     DirectCast(F, frmExport).ddlTitleFormat.SelectedIndex = TitleFormats.MP3_AT
                                 End Sub), TestSupport.Pressing("OK"),
                           Later(Sub(F) ExportOK(F, False, "")), TestSupport.Pressing("OK"),
                           TestSupport.Pressing("Cancel"))
        Run(Main, Main.cmExportConvert)

        ' Only entries holding ": " are kept, which leaves out ones such as the import's "Open
        ' Folder / Auto-Correct".
        Dim Conflict As String = "Conversion conflict: In place conversion not allowed when converting to a two field format.  Choose to export to a new location first."
        Assert.Equal({"Human Error: You must first select a folder.",
                      "File System Limitation Error: You can not choose the root of a drive as an export location. Please choose a folder.",
                      "Human Error: Folder Doesn't Exist", Conflict, Conflict},
                     TestSupport.Shown.Where(Function(S) S.Contains(": ")))
        ' Nothing was converted or exported.
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3"}, Names(Songs))
        ' ExportTitleFormat stays 0, so the cancelled dialog saved no format.
        Assert.Equal(0, GARRONO.My.MySettings.Default.ExportTitleFormat)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub TestingZipsOnImport_RestampsAnOldZip_WhenItHasNoAudioFileForTheFirstSlot()
        ' NewSongs is called directly because no Mp3, Pair or Zip call makes the folders in this
        ' test.
        NewSongs()
        Using Z = IO.Compression.ZipFile.Open(Path.Combine(Songs, "SC100-06 - Abba - Mamma Mia.zip"), IO.Compression.ZipArchiveMode.Create)
            ' The zip holds only a CDG entry named "track" and no audio file.
            Dim Entry = Z.CreateEntry("track.cdg")
            ' The entry is dated 1984, so a restamp can be seen in the year.
            Entry.LastWriteTime = New DateTimeOffset(1984, 6, 1, 0, 0, 0, TimeSpan.Zero)
            Using W As New StreamWriter(Entry.Open())
                W.Write("cdg")
            End Using
        End Using
        Dim Main As frmMAIN = TestSupport.OpenMain()
        ' The import runs with Test Zips checked; unlike ImportSongs, it does not set Safe Name.
        TestSupport.Answer(Sub(F)
                               Dim D As frmImportTitles = F
                               D.lblPath.Text = Songs
                               D.cbTestZips.Checked = True
                               TestSupport.Click(F, "Import")
                           End Sub)
        Main.menuOpenFolder.PerformClick()

        Using Z = IO.Compression.ZipFile.OpenRead(Path.Combine(Songs, "SC100-06 - Abba - Mamma Mia.zip"))
            ' The entry is renamed after the song.
            Assert.Equal({"SC100-06 - Abba - Mamma Mia.cdg"}, Z.Entries.Select(Function(E) E.FullName))
            ' The entry's timestamp is renewed.
            Assert.True(Z.Entries(0).LastWriteTime.Year > 1985)
        End Using
        ' The zip is still imported as one row.
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Export_Unzipped_CopiesAPairAsAPair_AndUnpacksAZip_UnderTheNewNames()
        Dim Main As frmMAIN = ImportSongs(Pair("SC100-05 - Abba - Waterloo"), Zip("SC100-06 - Abba - Mamma Mia", "track"))
        Dim Dest As String = Directory.CreateDirectory(Path.Combine(Dir, "Export")).FullName
        SelectRows(Main, "SC100-05 - Abba - Waterloo", "SC100-06 - Abba - Mamma Mia")

        ' Title - Artist - DiscID names, as unzipped MP3+G.
        TestSupport.Answer(ExportDialog(True, Dest, TitleFormats.MP3G_TAD, FileTypes.MP3G, False))
        Run(Main, Main.cmExportConvert)

        ' The zip is unpacked into a pair in Dest under the new name, and the pair is copied as a
        ' pair.
        Assert.Equal({"Mamma Mia - Abba - SC100-06.cdg", "Mamma Mia - Abba - SC100-06.mp3", "Waterloo - Abba - SC100-05.cdg", "Waterloo - Abba - SC100-05.mp3"}, Names(Dest))
        Assert.Equal({"SC100-05 - Abba - Waterloo.cdg", "SC100-05 - Abba - Waterloo.mp3", "SC100-06 - Abba - Mamma Mia.zip"}, Names(Songs))
        TestSupport.CloseMain()
    End Sub

#End Region

#Region " Helpers "

    ''' <summary>Files made in Songs, a folder of a fresh program state; each returns the song's name.</summary>
    Private Sub NewSongs()
        ' NewProgramState gives Dir; Songs is made inside it.
        Dir = TestSupport.NewProgramState()
        Songs = Directory.CreateDirectory(Path.Combine(Dir, "Songs")).FullName
    End Sub

    ''' <summary>
    ''' Makes Songs on first use, then writes Name.mp3. Name is returned for passing to ImportSongs
    ''' and SelectRows.
    ''' </summary>
    Private Function Mp3(ByVal Name As String) As String
        If Songs Is Nothing Then NewSongs()
        TestSupport.MakeMp3(Path.Combine(Songs, Name & ".mp3"))
        Return Name
    End Function

    Private Function Pair(ByVal Name As String) As String
        Mp3(Name)
        ' The CDG text includes the song's name, so each CDG's content differs.
        File.WriteAllText(Path.Combine(Songs, Name & ".cdg"), "cdg " & Name)
        Return Name
    End Function

    ''' <summary>A zip holding Inner.mp3 and Inner.cdg.</summary>
    Private Function Zip(ByVal Name As String, ByVal Inner As String) As String
        ' The inner MP3 is made loose in Songs, copied into the zip, then deleted, so only the zip
        ' is left to import.
        Mp3(Inner)
        Using Z = IO.Compression.ZipFile.Open(Path.Combine(Songs, Name & ".zip"), IO.Compression.ZipArchiveMode.Create)
            IO.Compression.ZipFileExtensions.CreateEntryFromFile(Z, Path.Combine(Songs, Inner & ".mp3"), Inner & ".mp3")
            Using W As New StreamWriter(Z.CreateEntry(Inner & ".cdg").Open())
                W.Write("cdg " & Name)
            End Using
        End Using
        ' Zip("SC100-06 - Abba - Mamma Mia", "track") leaves only SC100-06 - Abba - Mamma Mia.zip,
        ' holding track.mp3 and track.cdg.
        File.Delete(Path.Combine(Songs, Inner & ".mp3"))
        Return Name
    End Function

    ''' <summary>Opens the main window and imports Songs through Open Folder, names kept (Safe Name).</summary>
    Private Function ImportSongs(ByVal ParamArray Names() As String) As frmMAIN
        Dim Main As frmMAIN = TestSupport.OpenMain()
        ' The import dialog is answered with Songs as the path, Safe Name on, the standard format,
        ' and Import pressed. The answer is registered before the click that opens the dialog.
        TestSupport.Answer(Sub(F)
                               Dim D As frmImportTitles = F
                               D.lblPath.Text = Songs
                               D.cbSafeName.Checked = True
                               D.ddlTitleFormat.SelectedIndex = TitleFormats.MP3G_Standard
                               TestSupport.Click(F, "Import")
                           End Sub)
        Main.menuOpenFolder.PerformClick()
        ' Only the count of Names is checked, not the names; a missing or extra song fails here.
        Assert.Equal(Names.Length, Main.ugTitles.Rows.Count)
        Return Main
    End Function

    Private Sub SelectRows(ByVal Main As frmMAIN, ByVal ParamArray FileNames() As String)
        ' The selection is cleared first, so rows from an earlier call are not still selected.
        Main.ugTitles.Selected.Rows.Clear()
        For I As Integer = 0 To Main.ugTitles.Rows.Count - 1
            ' Rows are matched on the FileName cell, which holds the name without its extension.
            If FileNames.Contains(CStr(Main.ugTitles.Rows(I).Cells("FileName").Value)) Then Main.ugTitles.Rows(I).Selected = True
        Next
        ' This fails when a name matched no row or matched more than one.
        Assert.Equal(FileNames.Length, Main.ugTitles.Selected.Rows.Count)
    End Sub

    ''' <summary>Opens the Tools menu, which enables its items for the selection, and clicks one.</summary>
    Private Sub Run(ByVal Main As frmMAIN, ByVal Item As Windows.Forms.ToolStripItem)
        ' Item states are set when the menu opens; without this click the check below would see
        ' stale states.
        Main.menuTools.PerformClick()
        Assert.True(Item.Enabled)
        Item.PerformClick()
    End Sub

    ''' <summary>
    ''' Presses a key in the grid: it goes down and up in the message queue of the grid's focused
    ''' inner view, as the window system delivers it, and the queue is run.
    ''' </summary>
    Private Sub Press(ByVal Main As frmMAIN, ByVal Key As Windows.Forms.Keys)
        Dim View As Windows.Forms.Control = Main.ugTitles.Controls(0)
        ' The view is focused so that it handles the posted keys.
        View.Focus()
        ' X=1 and Y=0 make an LParam of 1, the repeat count in the low word of a key message.
        Post(View, &H100, Key, 1, 0)   ' WM_KEYDOWN
        Post(View, &H101, Key, 1, 0)   ' WM_KEYUP
        ' Posted messages run only when the queue is pumped, which DoEvents does here.
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>Posts a window message to a control, its LParam made of X and Y.</summary>
    Private Sub Post(ByVal Target As Windows.Forms.Control, ByVal Message As Integer, ByVal WParam As Integer, ByVal X As Integer, ByVal Y As Integer)
        Dim Forms As Reflection.Assembly = GetType(Windows.Forms.Control).Assembly
        Dim Msg As Type = Forms.GetType("System.Windows.Forms.Msg")
        ' Looks up, by reflection, the non-public static XplatUI.PostMessage(IntPtr, Msg, IntPtr,
        ' IntPtr) in the Windows Forms assembly.
        Dim PostMessage As Reflection.MethodInfo = Forms.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage",
            Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(IntPtr), Msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        ' LParam packs Y into the high 16 bits and X into the low: X=10, Y=20 gives 20*65536+10 =
        ' 1310730. The message number is converted to the Msg enum by value.
        PostMessage.Invoke(Nothing, {Target.Handle, [Enum].ToObject(Msg, Message), New IntPtr(WParam), New IntPtr((Y << 16) Or X)})
    End Sub

    ''' <summary>
    ''' Runs a job that ends in handing a file to the opener and returns what that raised, whether
    ''' straight out of a menu click or, from a key press, to the message loop's ThreadException.
    ''' </summary>
    Private Function HandOff(ByVal Job As Action) As Exception
        Dim Raised As Exception = Nothing
        ' A key's handler runs inside the message loop, where an exception goes to ThreadException
        ' instead of out of Job.
        Dim Catcher As Threading.ThreadExceptionEventHandler = Sub(o, e) Raised = e.Exception
        AddHandler Windows.Forms.Application.ThreadException, Catcher
        Try
            Job()
            ' The wait ends when the job raised or Opened.txt exists. Opened.txt may already exist
            ' from an earlier hand-off in the same test; the wait then ends at once, and
            ' AssertHandedOn waits for the file's own line.
            TestSupport.WaitFor(Function() Raised IsNot Nothing OrElse File.Exists(Path.Combine(Dir, "Opened.txt")))
        Finally
            ' The handler is removed in Finally, so a failing job leaves no handler behind.
            RemoveHandler Windows.Forms.Application.ThreadException, Catcher
        End Try
        Return Raised
    End Function

    ''' <summary>The staged file was handed to the desktop's opener: the xdg-open stand-in recorded it.</summary>
    Private Sub AssertHandedOn(ByVal Raised As Exception, ByVal Staged As String)
        Assert.True(File.Exists(Staged), Staged)
        Assert.Null(Raised)
        ' The wait is for this file's name, not just for the file, because Opened.txt gains one
        ' line per hand-off.
        TestSupport.WaitFor(Function() File.Exists(Path.Combine(Dir, "Opened.txt")) AndAlso File.ReadAllText(Path.Combine(Dir, "Opened.txt")).Contains(Path.GetFileName(Staged)))
        Dim Handed As String = File.ReadAllLines(Path.Combine(Dir, "Opened.txt")).Last()
        ' The last line, the latest hand-off, must be the staged path exactly.
        Assert.Equal(Staged, Handed)
        Assert.True(TestSupport.ExistsAsWritten(Handed), Handed)
    End Sub

    ''' <summary>Answers the Convert/Export dialog.</summary>
    Private Function ExportDialog(ByVal Export As Boolean, ByVal Folder As String, ByVal Format As TitleFormats, ByVal Type As FileTypes, ByVal CommaFlip As Boolean) As Action(Of Windows.Forms.Form)
        ' The returned action runs on the shown dialog, sets every field, then presses OK.
        Return Sub(F)
                   Dim D As frmExport = F
                   D.rbExport.Checked = Export
                   ' Both radio buttons are set explicitly rather than relying on the dialog's own
                   ' toggling.
                   D.rbConvert.Checked = Not Export
                   D.lblPath.Text = Folder
                   ' Enum values are used as dropdown indices, so the enum's order has to follow
                   ' the dropdown's item order.
                   D.ddlTitleFormat.SelectedIndex = Format
                   D.ddlFileType.SelectedIndex = Type
                   D.cbCommaFlip.Checked = CommaFlip
                   TestSupport.Click(F, "OK")
               End Sub
    End Function

    ''' <summary>Sets the Convert/Export dialog's mode and folder and presses OK.</summary>
    Private Shared Sub ExportOK(ByVal F As Windows.Forms.Form, ByVal Export As Boolean, ByVal Folder As String)
        ' Format, file type and comma flip are left as they stand in the dialog.
        Dim D As frmExport = F
        D.rbExport.Checked = Export
        D.rbConvert.Checked = Not Export
        D.lblPath.Text = Folder
        TestSupport.Click(F, "OK")
    End Sub

    ''' <summary>
    ''' An answer run from the dialog's message loop once the answering timer has returned, so that a
    ''' message box it opens can be answered in turn.
    ''' </summary>
    Private Shared Function Later(ByVal Act As Action(Of Windows.Forms.Form)) As Action(Of Windows.Forms.Form)
        ' BeginInvoke queues Act on the form's thread, so the answering call returns first and a
        ' message box that Act opens can be answered by the next answer.
        Return Sub(F) F.BeginInvoke(New Action(Sub() Act(F)))
    End Function

    ''' <summary>The file names in a folder, sorted.</summary>
    Private Shared Function Names(ByVal Folder As String) As String()
        ' Only files are listed, not folders, so the folder made in the Convert test does not
        ' appear. The ordinal sort puts ".cdg" before ".mp3" in the expected arrays.
        Return Directory.GetFiles(Folder).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(N) N, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Entries(ByVal ZipFile As String) As String()
        Using Z = IO.Compression.ZipFile.OpenRead(ZipFile)
            ' Entry full names in ordinal order, matched the same way as Names.
            Return Z.Entries.Select(Function(E) E.FullName).OrderBy(Function(N) N, StringComparer.Ordinal).ToArray()
        End Using
    End Function

    Private Function Extract(ByVal ZipFile As String, ByVal Entry As String) As String
        ' The entry is extracted into Dir, overwriting any earlier file of the same name.
        Dim Target As String = Path.Combine(Dir, Entry)
        Using Z = IO.Compression.ZipFile.OpenRead(ZipFile)
            IO.Compression.ZipFileExtensions.ExtractToFile(Z.GetEntry(Entry), Target, True)
        End Using
        Return Target
    End Function

    ''' <summary>"title|artist|album|track" of the ID3v2 tag, a space, then the same of the ID3v1 tag.</summary>
    Private Shared Function Tags(ByVal Mp3File As String) As String
        Using F = TagLib.File.Create(Mp3File)
            ' With create True, GetTag returns an empty tag when the file has none, so missing
            ' fields read as empty text.
            Dim V2 As TagLib.Id3v2.Tag = F.GetTag(TagLib.TagTypes.Id3v2, True)
            Dim V1 As TagLib.Tag = F.GetTag(TagLib.TagTypes.Id3v1, True)
            ' TRCK is read as raw text, so "05" stays "05"; the ID3v1 Track is a number, so it
            ' reads 5.
            Return V2.Title & "|" & V2.JoinedPerformers & "|" & V2.Album & "|" & V2.GetTextAsString("TRCK") & " " &
                   V1.Title & "|" & V1.JoinedPerformers & "|" & V1.Album & "|" & V1.Track
        End Using
    End Function

    Private Shared Sub WriteTags(ByVal Mp3File As String, ByVal Title As String, ByVal Artist As String, ByVal Album As String, ByVal Track As String)
        Using F = TagLib.File.Create(Mp3File)
            Dim V2 As TagLib.Id3v2.Tag = F.GetTag(TagLib.TagTypes.Id3v2, True)
            ' An empty Artist gives one empty performer, which reads back as "".
            V2.Title = Title : V2.Performers = {Artist} : V2.Album = Album
            ' TRCK is stored as the text given, so "7" or "" is kept as written.
            V2.SetTextFrame("TRCK", Track)
            Dim V1 As TagLib.Tag = F.GetTag(TagLib.TagTypes.Id3v1, True)
            ' Val("") is 0 and Val("7") is 7, which becomes the ID3v1 track.
            V1.Title = Title : V1.Performers = {Artist} : V1.Album = Album : V1.Track = CUInt(Val(Track))
            ' Save writes both tags to the file.
            F.Save()
        End Using
    End Sub

    ''' <summary>"DiscID|Artist|Title" of every row, sorted.</summary>
    Private Shared Function RowFields(ByVal Main As frmMAIN) As String()
        ' For example, "SC100-08|Abba|SOS".
        Return RowValues(Main, "DiscID", "Artist", "Title")
    End Function

    Private Shared Function RowValues(ByVal Main As frmMAIN, ByVal ParamArray Columns() As String) As String()
        Dim Rows As New List(Of String)
        For I As Integer = 0 To Main.ugTitles.Rows.Count - 1
            Dim Row = Main.ugTitles.Rows(I)
            ' Each row's cells are joined with "|" in the order the columns are given.
            Rows.Add(String.Join("|", Columns.Select(Function(C) CStr(Row.Cells(C).Value))))
        Next
        ' The ordinal sort means the order of the grid's rows does not affect the comparison.
        Return Rows.OrderBy(Function(R) R, StringComparer.Ordinal).ToArray()
    End Function

#End Region

End Class
