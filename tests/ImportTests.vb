' These tests drive the main window's Open Folder import from start to finish. Each test builds a
' folder of song files and zips, opens the main form, and queues answers for every dialog the
' import will show. It then clicks the menu and checks the table rows, grid labels, files on disk,
' zip entries and the bad-files list. Queued answers are used in order as dialogs open, the import
' dialog's own answer first. Later is for answers that must wait until a form has loaded, so the
' dialogs that form opens get the answers queued after it. The tests share modMain.dtFiles,
' modMain.colBadFiles and TestSupport.Shown, and each test starts from a fresh program state.
Imports System.Windows.Forms
Imports System.IO.Compression

Public Class ImportTests

    ''' <summary>The import dialog's answer: these choices, then Import.</summary>
    Private Shared Function Choosing(ByVal Format As TitleFormats, ByVal SafeName As Boolean, ByVal TestZips As Boolean, ByVal AutoCaps As Boolean) As Action(Of Form)
        ' The answer casts its form to frmImportTitles, so it must be queued for the import dialog
        ' and not for a message box.
        Return Sub(F)
                   Dim D As frmImportTitles = DirectCast(F, frmImportTitles)
                   ' The enum value is used directly as the list index, so TitleFormats must list
                   ' its members in the dropdown's order.
                   D.ddlTitleFormat.SelectedIndex = Format
                   ' Subfolders are always walked, which is why files under "Sub/..." become rows.
                   D.cbSubFolders.Checked = True
                   D.cbSafeName.Checked = SafeName
                   D.cbTestZips.Checked = TestZips
                   D.cbAutoCapitalize.Checked = AutoCaps
                   Click(D, "Import")
               End Sub
    End Function

    ''' <summary>Opens Folder with the toolbar's Open Folder button; After answers the dialogs that follow.</summary>
    Private Shared Sub Import(ByVal Main As frmMAIN, ByVal Folder As String, ByVal Format As TitleFormats, Optional ByVal SafeName As Boolean = True, Optional ByVal TestZips As Boolean = False, Optional ByVal AutoCaps As Boolean = True, Optional ByVal After() As Action(Of Form) = Nothing)
        ' The folder reaches the dialog only through the saved ImportPath setting; nothing else
        ' passes Folder in.
        GARRONO.My.MySettings.Default.ImportPath = Folder
        ' The dialog answer goes first and any After answers follow in order; with After as
        ' Nothing the list holds just the dialog answer, and After:={Pressing("No")} makes two
        ' answers.
        TestSupport.Answer({Choosing(Format, SafeName, TestZips, AutoCaps)}.Concat(If(After, {})).ToArray())
        ' The assertions after each Import call rely on this click returning only after the import
        ' and its queued dialogs are done.
        Main.menuOpenFolder.PerformClick()
    End Sub

    ''' <summary>Each listed row as "FileName | DiscID | Artist | Title | FileType | CP", sorted.</summary>
    Private Shared Function Rows() As List(Of String)
        ' Ordinal sorting puts upper-case names before lower-case ones, for example "SC05 - ..."
        ' before "sc01_...". An empty DiscID shows as nothing between two separators ("|  |").
        Return modMain.dtFiles.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" | ", R("FileName"), R("DiscID"), R("Artist"), R("Title"), R("FileType"), R("CP"))).OrderBy(Function(S) S, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>
    ''' Each file's content is its own relative name. Parents come from "/" in the name, and with no
    ''' files only the empty folder is made.
    ''' </summary>
    Private Shared Function MakeFolder(ByVal Dir As String, ByVal Name As String, ByVal ParamArray Files() As String) As String
        Dim Folder As String = Path.Combine(Dir, Name)
        Directory.CreateDirectory(Folder)
        For Each F In Files
            ' The parent of each file is created first, so names like "Sub/Deeper/cover.jpg" can
            ' be written.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Folder, F)))
            File.WriteAllText(Path.Combine(Folder, F), F)
        Next
        Return Folder
    End Function

    ''' <summary>
    ''' Every entry gets the same LastWriteTime and holds its own name as text. This lets tests see
    ''' whether the import rewrote the entries, for example 1982 stamps coming back with the current
    ''' year.
    ''' </summary>
    Private Shared Sub MakeZip(ByVal ZipPath As String, ByVal Stamp As Date, ByVal ParamArray Entries() As String)
        Using Z = ZipFile.Open(ZipPath, ZipArchiveMode.Create)
            For Each E In Entries
                Dim Entry = Z.CreateEntry(E)
                ' ZipArchiveEntry rejects stamps before 1980 or after 2107, so Stamp must lie in
                ' that range; 1982 does.
                Entry.LastWriteTime = Stamp
                ' Disposing the writer closes the entry stream before the next CreateEntry,
                ' because a Create-mode archive allows only one open entry at a time.
                Using W As New StreamWriter(Entry.Open())
                    W.Write(E)
                End Using
            Next
        End Using
    End Sub

    ''' <summary>Each entry of a zip as "name year".</summary>
    Private Shared Function Entries(ByVal ZipPath As String) As List(Of String)
        Using Z = ZipFile.OpenRead(ZipPath)
            ' ToList runs before the Using disposes the archive. Only the year is compared, since
            ' zip times are coarse and seconds pass between writing and checking.
            Return Z.Entries.Select(Function(E) E.FullName & " " & E.LastWriteTime.Year).OrderBy(Function(S) S, StringComparer.Ordinal).ToList()
        End Using
    End Function

    Private Shared Function FilesIn(ByVal Folder As String) As List(Of String)
        ' Cutting Folder's length plus one separator gives relative paths such as "Sub/SC04 -
        ' ...". Ordinal order puts "SC..." before "Sub/..." before "sc...".
        Return Directory.GetFiles(Folder, "*", SearchOption.AllDirectories).Select(Function(F) F.Substring(Folder.Length + 1)).OrderBy(Function(S) S, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>
    ''' An answer given from a timer of its own once the form's Load (frmBadFiles' pumps messages) is
    ''' over, so that the dialogs it opens are answered in turn.
    ''' </summary>
    Private Shared Function Later(ByVal Act As Action(Of Form)) As Action(Of Form)
        ' Each answer starts its own 100 ms timer, so it runs from the message loop of whatever
        ' form is open, not from inside that form's Load.
        Return Sub(F)
                   Dim T As New Timer With {.Interval = 100}
                   AddHandler T.Tick, Sub()
                                          ' A wait cursor means the form is still busy, so the
                                          ' check repeats each tick until the cursor changes.
                                          If F.Cursor Is Cursors.WaitCursor Then Return
                                          ' The timer stops before Act runs: Act may open modal
                                          ' dialogs whose message loop would keep ticking and
                                          ' repeat Act.
                                          T.Stop()
                                          Act(F)
                                      End Sub
                   T.Start()
               End Sub
    End Function

    <Fact>
    Public Sub OpenFolder_ListsTheSongFilesOfTheFolderAndItsSubfolders_WithTheirTotals()
        Dim Dir As String = TestSupport.NewProgramState()
        ' The .mp3/.cdg pair should make one MP3+G row. notes.txt and cover.jpg are not songs and
        ' make no row, and songs sit two subfolder levels deep.
        Dim Folder As String = MakeFolder(Dir, "Songs", "SC01 - Abba - Waterloo.mp3", "SC01 - Abba - Waterloo.cdg", "SC02 - Queen - Bohemian Rhapsody.mp3",
                                          "notes.txt", "Sub/SC04 - Cher - Believe.avi", "Sub/Deeper/SC05 - Sting - Desert Rose.wma", "Sub/Deeper/cover.jpg")
        ' A zip holding an mp3 and a cdg is listed as a single MP3+G Zip row.
        MakeZip(Path.Combine(Folder, "SC03 - Toto - Africa.zip"), Now, "SC03 - Toto - Africa.mp3", "SC03 - Toto - Africa.cdg")
        ' A folder whose listing can't be read: a backslash in its name, which MONO_IOMAP takes for a separator.
        Diagnostics.Process.Start("mkdir", """" & Folder & "/Sub/Live\Takes""").WaitForExit()
        Dim Main As frmMAIN = TestSupport.OpenMain()

        ' No declines the offer to see the bad-files list, the same question the bad-files test
        ' answers with Yes.
        Import(Main, Folder, TitleFormats.MP3G_Standard, After:={Pressing("No")})

        ' Eight song files and one zip give five rows. CP is False throughout because every name
        ' already equals its parsed form.
        Assert.Equal({"SC01 - Abba - Waterloo | SC01 | Abba | Waterloo | MP3+G | False",
                      "SC02 - Queen - Bohemian Rhapsody | SC02 | Queen | Bohemian Rhapsody | MP3 Audio | False",
                      "SC03 - Toto - Africa | SC03 | Toto | Africa | MP3+G Zip | False",
                      "SC04 - Cher - Believe | SC04 | Cher | Believe | AVI Video | False",
                      "SC05 - Sting - Desert Rose | SC05 | Sting | Desert Rose | WMA Audio | False"}, Rows())
        Assert.Equal(5, Main.ugTitles.Rows.Count)
        Assert.Equal("Total: 5", Main.lblTotal.Text)
        Assert.Equal("Visible: 5", Main.lblVisible.Text)
        ' CP stays hidden when no row is marked, unlike the safe-name import at 162.
        Assert.True(Main.ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden)
        ' Only the unreadable folder is reported; the .txt and .jpg files are skipped silently,
        ' not counted as bad.
        Assert.Equal("Error reading folder: " & Folder & "/Sub/Live\Takes", String.Join(", ", modMain.colBadFiles.Cast(Of modMain.BadFile).Select(Function(B) B.ErrorMessage & ": " & B.Path)))
        ' Shown records the text of each form and message shown; the last one is the closing
        ' summary.
        Assert.Contains("1 files failed processing and were not imported.", TestSupport.Shown.Last())
        ' The dialog closed without leaving the main window disabled.
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub EachTitleFormat_SplitsNamesAtEachKindOfSeparator_AndAutoCapitalizes()
        Dim Dir As String = TestSupport.NewProgramState()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        ' Per format: names with " - ", " -- ", "-", underscores and extra spaces; the nth name
        ' holds the nth song and its disc (none in the A - T and T - A formats).
        Dim Names As New Dictionary(Of TitleFormats, String()) From {
            {TitleFormats.MP3G_Standard, {"SC01 - Abba - Waterloo", "SC02 -- Queen -- Bohemian Rhapsody", "SC-03-Toto-Africa", "sc04_-_cher_-_believe", "SC05  -  Sting -   Desert Rose", "SC06 Blur - Song 2", "SC07 Blur-Song 2"}},
            {TitleFormats.MP3G_Baltimore, {"Waterloo - Abba SC01", "Bohemian Rhapsody -- Queen SC02", "Africa-Toto SC03", "believe_-_cher_sc04", "Desert Rose  -   Sting SC05"}},
            {TitleFormats.MP3G_ATD, {"Abba - Waterloo - SC01", "Queen -- Bohemian Rhapsody -- SC02", "Toto-Africa-SC03", "cher_-_believe_-_sc04", "Sting  - Desert   Rose - SC05"}},
            {TitleFormats.MP3G_DTA, {"SC01 - Waterloo - Abba", "SC02 -- Bohemian Rhapsody -- Queen", "SC03-Africa-Toto", "sc04_-_believe_-_cher", "SC05 -  Desert Rose  -  Sting"}},
            {TitleFormats.MP3_AT, {"Abba - Waterloo", "Queen -- Bohemian Rhapsody", "Toto-Africa", "cher_-_believe", "Sting   -  Desert  Rose"}},
            {TitleFormats.MP3_TA, {"Waterloo - Abba", "Bohemian Rhapsody -- Queen", "Africa-Toto", "believe_-_cher", "Desert  Rose -  Sting"}},
            {TitleFormats.MP3G_D_AT, {"SC01 Abba - Waterloo", "SC02 Queen -- Bohemian Rhapsody", "SC03 Toto-Africa", "sc04_cher_-_believe", "SC05  Sting  -  Desert Rose"}},
            {TitleFormats.MP3G_TAD, {"Waterloo - Abba - SC01", "Bohemian Rhapsody -- Queen -- SC02", "Africa-Toto-SC03", "believe_-_cher_-_sc04", "Desert Rose   -  Sting - SC05"}}}
        ' The nth entry is the expected artist and title for the nth name. Only MP3G_Standard has
        ' a sixth and seventh name, so other formats check five.
        Dim Songs As String() = {"Abba | Waterloo", "Queen | Bohemian Rhapsody", "Toto | Africa", "Cher | Believe", "Sting | Desert Rose", "Blur | Song 2", "Blur | Song 2"}
        For Each Fmt In Names.Keys
            ' Each format gets a folder named after it; the MP3_AT folder is imported again at the
            ' end.
            Dim Folder As String = MakeFolder(Dir, Fmt.ToString, Names(Fmt).Select(Function(N) N & ".mp3").ToArray())

            ' SafeName defaults to True, so no file is renamed and the MP3_AT folder still holds
            ' its original names for the last import.
            Import(Main, Folder, Fmt)

            For I As Integer = 0 To Names(Fmt).Length - 1
                ' Single fails if a name is missing or listed twice; no name holds a single quote,
                ' which would break the filter expression.
                Dim Row As DataRow = modMain.dtFiles.Select("FileName = '" & Names(Fmt)(I) & "'").Single()
                ' The expected disc comes from the name itself. "sc04_-_cher_-_believe" gives
                ' "SC04", "SC-03-Toto-Africa" gives "SC-03", and a name with no disc, as in
                ' MP3_AT, gives "".
                Dim Disc As String = Text.RegularExpressions.Regex.Match(Names(Fmt)(I), "sc-?0\d", Text.RegularExpressions.RegexOptions.IgnoreCase).Value.ToUpper
                ' The format name is added to both sides so a failure shows which format went
                ' wrong.
                Assert.Equal(Fmt.ToString & ": " & Disc & " | " & Songs(I), Fmt.ToString & ": " & Row("DiscID") & " | " & Row("Artist") & " | " & Row("Title"))
            Next
        Next

        ' Without Auto-Capitalize the parts keep their letters.
        Import(Main, Path.Combine(Dir, "MP3_AT"), TitleFormats.MP3_AT, AutoCaps:=False)
        ' The parts keep lower case and the disc is empty for this format. CP is True because the
        ' underscored name differs from the parsed one.
        Assert.Contains("cher_-_believe |  | cher | believe | MP3 Audio | True", Rows())
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub SafeNameOn_MarksChangedNames_AndOff_RenamesTheFilesToTheParsedName()
        Dim Dir As String = TestSupport.NewProgramState()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Dim Folders As New List(Of String)
        For Each Name In {"On", "Off"}
            ' Both folders get identical files, so the On and Off results can be compared. They
            ' include a cdg pair, a lone .wav and an upper-case .MP3 in a subfolder.
            Dim Folder As String = MakeFolder(Dir, Name, "sc01_-_abba_-_waterloo.mp3", "sc01_-_abba_-_waterloo.cdg", "SC02 - Queen - Bohemian Rhapsody.wav", "Sub/sc04 - cher - believe.MP3")
            ' The zip's name has a doubled space and lower case, and its entries are named unlike
            ' the zip.
            MakeZip(Path.Combine(Folder, "sc03 - toto -  africa.zip"), Now, "a.mp3", "a.cdg")
            ' This zip's name is already right but its entries' names are not.
            MakeZip(Path.Combine(Folder, "SC05 - Abba - Mamma Mia.zip"), Now, "b.mp3", "b.cdg")
            Folders.Add(Folder)
        Next

        ' On: the files stay as they are; rows whose parsed name differs are marked CP.
        Import(Main, Folders(0), TitleFormats.MP3G_Standard, SafeName:=True)
        ' The three lower-case or oddly spaced names are marked CP, and the correct names are not.
        Assert.Equal({"SC02 - Queen - Bohemian Rhapsody | SC02 | Queen | Bohemian Rhapsody | WAV Audio | False",
                      "SC05 - Abba - Mamma Mia | SC05 | Abba | Mamma Mia | MP3+G Zip | False",
                      "sc01_-_abba_-_waterloo | SC01 | Abba | Waterloo | MP3+G | True",
                      "sc03 - toto -  africa | SC03 | Toto | Africa | MP3+G Zip | True",
                      "sc04 - cher - believe | SC04 | Cher | Believe | MP3 Audio | True"}, Rows())
        Assert.False(Main.ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden)
        ' With safe names on, nothing on disk changes, including the zip's entry names and stamps
        ' checked next.
        Assert.Equal({"SC02 - Queen - Bohemian Rhapsody.wav", "SC05 - Abba - Mamma Mia.zip", "Sub/sc04 - cher - believe.MP3", "sc01_-_abba_-_waterloo.cdg", "sc01_-_abba_-_waterloo.mp3", "sc03 - toto -  africa.zip"}, FilesIn(Folders(0)))
        Assert.Equal({"a.cdg " & Now.Year, "a.mp3 " & Now.Year}, Entries(Path.Combine(Folders(0), "sc03 - toto -  africa.zip")))

        ' Off: both halves of the MP3+G pair, the zip and its entries get the parsed name; a name
        ' that is already right stays.
        Import(Main, Folders(1), TitleFormats.MP3G_Standard, SafeName:=False)
        Assert.Equal({"SC01 - Abba - Waterloo | SC01 | Abba | Waterloo | MP3+G | False",
                      "SC02 - Queen - Bohemian Rhapsody | SC02 | Queen | Bohemian Rhapsody | WAV Audio | False",
                      "SC03 - Toto - Africa | SC03 | Toto | Africa | MP3+G Zip | False",
                      "SC04 - Cher - Believe | SC04 | Cher | Believe | MP3 Audio | False",
                      "SC05 - Abba - Mamma Mia | SC05 | Abba | Mamma Mia | MP3+G Zip | False"}, Rows())
        Assert.True(Main.ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden)
        ' Renaming also lowers the ".MP3" extension to ".mp3", and the file stays in its
        ' subfolder.
        Assert.Equal({"SC01 - Abba - Waterloo.cdg", "SC01 - Abba - Waterloo.mp3", "SC02 - Queen - Bohemian Rhapsody.wav", "SC03 - Toto - Africa.zip", "SC05 - Abba - Mamma Mia.zip", "Sub/SC04 - Cher - Believe.mp3"}, FilesIn(Folders(1)))
        Assert.Equal({"SC03 - Toto - Africa.cdg " & Now.Year, "SC03 - Toto - Africa.mp3 " & Now.Year}, Entries(Path.Combine(Folders(1), "SC03 - Toto - Africa.zip")))
        ' This zip keeps its name, but its entries take that name.
        Assert.Equal({"SC05 - Abba - Mamma Mia.cdg " & Now.Year, "SC05 - Abba - Mamma Mia.mp3 " & Now.Year}, Entries(Path.Combine(Folders(1), "SC05 - Abba - Mamma Mia.zip")))
        ' Every row's FullPath points at the file under its new name.
        Assert.True(modMain.dtFiles.Rows.Cast(Of DataRow).All(Function(R) File.Exists(R("FullPath"))))
        ' Two entries in all: with no bad files, neither import raised the bad-files question.
        Assert.Equal(2, TestSupport.Shown.Count)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub TestZips_LeavesOutAndReportsBadZips_RenamesTheEntriesOfGoodOnes_AndRepairsOldStamps()
        Dim Dir As String = TestSupport.NewProgramState()
        Dim Folder As String = MakeFolder(Dir, "Zips")
        ' The entries' names differ from the zip's, and one has an upper-case extension.
        MakeZip(Path.Combine(Folder, "SC01 - Abba - Waterloo.zip"), Now, "track01.MP3", "track01.cdg")
        ' The 1982 stamp is one the import is expected to replace with the current year (checked
        ' at 201).
        MakeZip(Path.Combine(Folder, "SC02 - Queen - Bohemian Rhapsody.zip"), New Date(1982, 5, 1), "x.mp3", "x.cdg")
        ' A zip with only a cdg and no mp3 is still accepted, as the rows at 197 show.
        MakeZip(Path.Combine(Folder, "SC03 - Toto - Africa.zip"), New Date(1982, 5, 1), "x.cdg")
        ' Four bad zips follow: no cdg, two mp3s differing only in extension case, and an mp3
        ' inside a subdirectory.
        MakeZip(Path.Combine(Folder, "SC04 - No - Cdg.zip"), Now, "a.mp3")
        MakeZip(Path.Combine(Folder, "SC05 - Two - Mp3s.zip"), Now, "a.mp3", "b.MP3", "a.cdg")
        MakeZip(Path.Combine(Folder, "SC06 - Sub - Folder.zip"), Now, "in/a.mp3", "a.cdg")
        Dim Main As frmMAIN = TestSupport.OpenMain()

        Import(Main, Folder, TitleFormats.MP3G_Standard, TestZips:=True, After:={Pressing("No")})

        ' Only the three zips that passed the test are listed.
        Assert.Equal({"SC01 - Abba - Waterloo | SC01 | Abba | Waterloo | MP3+G Zip | False",
                      "SC02 - Queen - Bohemian Rhapsody | SC02 | Queen | Bohemian Rhapsody | MP3+G Zip | False",
                      "SC03 - Toto - Africa | SC03 | Toto | Africa | MP3+G Zip | False"}, Rows())
        ' Good zips get their entries renamed to the zip's name, with lower-case extensions.
        Assert.Equal({"SC01 - Abba - Waterloo.cdg " & Now.Year, "SC01 - Abba - Waterloo.mp3 " & Now.Year}, Entries(Path.Combine(Folder, "SC01 - Abba - Waterloo.zip")))
        Assert.Equal({"SC02 - Queen - Bohemian Rhapsody.cdg " & Now.Year, "SC02 - Queen - Bohemian Rhapsody.mp3 " & Now.Year}, Entries(Path.Combine(Folder, "SC02 - Queen - Bohemian Rhapsody.zip")))
        Assert.Equal({"SC03 - Toto - Africa.cdg " & Now.Year}, Entries(Path.Combine(Folder, "SC03 - Toto - Africa.zip")))
        ' A rejected zip is left as it was.
        Assert.Equal({"a.mp3 " & Now.Year}, Entries(Path.Combine(Folder, "SC04 - No - Cdg.zip")))
        ' Ordering by Name gives SC04, SC05, SC06. Trim removes the line break each zip message
        ' ends with, which is visible in the list at 320.
        Assert.Equal({"Error #1 - Zip does not contain a CDG file.", "Error #1 - Zip contains 2 or more files with the same extension.", "Error #1 - Zip contains subdirectory."},
                     modMain.colBadFiles.Cast(Of modMain.BadFile).OrderBy(Function(B) B.Name).Select(Function(B) B.ErrorMessage.Trim()))
        Assert.Contains("3 files failed processing and were not imported.", TestSupport.Shown.Last())
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Unlicensed_TheWalkStopsAtTenRows_WithTheTrialMessage()
        Dim Dir As String = TestSupport.NewProgramState()
        ' Twelve names, SC01 to SC12, two more than the trial allows.
        Dim Folder As String = MakeFolder(Dir, "Many", Enumerable.Range(1, 12).Select(Function(I) "SC" & I.ToString("00") & " - Abba - Song " & I & ".mp3").ToArray())
        Dim Main As frmMAIN = TestSupport.OpenMain()

        ' OK dismisses the trial-limit message.
        Import(Main, Folder, TitleFormats.MP3G_Standard, After:={Pressing("OK")})

        ' Only the count is checked, not which ten files were taken.
        Assert.Equal(10, modMain.dtFiles.Rows.Count)
        Assert.Equal("Total: 10", Main.lblTotal.Text)
        Assert.StartsWith("Trial Mode Limitation: 10 file trial mode limit.", TestSupport.Shown.Last())
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub TheDialog_RefusesNoFolder_ADriveRoot_AndAFolderThatDoesNotExist()
        Dim Dir As String = TestSupport.NewProgramState()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        ' Refused is read after the dialog has closed, from what the answer recorded.
        Dim Refused As Boolean
        ' Each refused Import shows a message box from inside the dialog. Running after Load lets
        ' the three queued OK answers take those boxes in turn.
        TestSupport.Answer(Later(Sub(F)
                               Dim D As frmImportTitles = DirectCast(F, frmImportTitles)
                               ' The three cases are no folder, a drive root, and a folder that
                               ' was never created; each refusal shows one message.
                               For Each Folder In {"", "C:\", Path.Combine(Dir, "Missing")}
                                   D.lblPath.Text = Folder
                                   Click(D, "Import")
                               Next
                               ' Still visible after three Import clicks means none of them closed
                               ' the dialog.
                               Refused = D.Visible
                               ' Cancel ends the dialog, which sets modMain.Cancelled and leaves
                               ' ImportPath unset.
                               Click(D, "Cancel")
                           End Sub), Pressing("OK"), Pressing("OK"), Pressing("OK"))

        Main.menuOpenFolder.PerformClick()

        Assert.True(Refused)
        Assert.Equal({"Open Folder / Auto-Correct", "Error: You must first select a folder.",
                      "File System Limitation Error: You can not choose the root of a drive as your starting point.  If you have multiple music folders in the root, move them into a single folder and choose that as your starting point.",
                      "Error: Folder Doesn't Exist"}, TestSupport.Shown)
        Assert.True(modMain.Cancelled)
        Assert.Equal("", GARRONO.My.MySettings.Default.ImportPath)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub WithoutAppend_TheListIsReplaced_AndAppend_IsLicensedOnly_AndRefusesAnOverlappingFolder()
        Dim Dir As String = TestSupport.NewProgramState()
        Dim FolderA As String = MakeFolder(Dir, "A", "SC01 - Abba - Waterloo.mp3")
        Dim FolderB As String = MakeFolder(Dir, "B", "SC02 - Queen - Bohemian Rhapsody.mp3", "Sub/SC03 - Toto - Africa.mp3")
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Dim AppendEnabled As New List(Of Boolean)
        ' Records whether Append was enabled on each opening, and ticks it only when it was.
        Dim Appending = Sub(F As Form)
                            Dim D As frmImportTitles = DirectCast(F, frmImportTitles)
                            AppendEnabled.Add(D.cbAppend.Enabled)
                            D.cbSubFolders.Checked = True
                            If D.cbAppend.Enabled Then D.cbAppend.Checked = True
                            Click(D, "Import")
                        End Sub
        ' Finally puts Licensed back so later tests start unlicensed.
        Try
            GARRONO.My.MySettings.Default.ImportPath = FolderA
            TestSupport.Answer(Appending)
            Main.menuOpenFolder.PerformClick()
            GARRONO.My.MySettings.Default.ImportPath = FolderB
            TestSupport.Answer(Appending)
            Main.menuOpenFolder.PerformClick()
            ' Unlicensed the box can't be ticked, so the second folder replaced the first.
            Assert.Equal({False, False}, AppendEnabled)
            ' Only B's two files remain, because the unticked Append let B's import replace A's
            ' row.
            Assert.Equal({"SC02 - Queen - Bohemian Rhapsody", "SC03 - Toto - Africa"}, modMain.dtFiles.Rows.Cast(Of DataRow).Select(Function(R) R("FileName").ToString).OrderBy(Function(S) S))

            ' Licensed enables the Append box.
            modWebServices.Licensed = True
            ' The first path lies inside B, whose files are listed, so it is refused with a
            ' message answered by OK. FolderA does not overlap and is appended.
            TestSupport.Answer(Later(Sub(F)
                                   Dim D As frmImportTitles = DirectCast(F, frmImportTitles)
                                   AppendEnabled.Add(D.cbAppend.Enabled)
                                   D.cbAppend.Checked = True
                                   D.lblPath.Text = Path.Combine(FolderB, "Sub")
                                   Click(D, "Import")
                                   D.lblPath.Text = FolderA
                                   Click(D, "Import")
                               End Sub), Pressing("OK"))
            Main.menuOpenFolder.PerformClick()

            Assert.True(AppendEnabled.Last())
            ' The overlap error is the last thing shown, so appending A raised no further message.
            Assert.Equal("Error: Can not append.  There are overlaps between the currently listed files and the chosen directory", TestSupport.Shown(TestSupport.Shown.Count - 1))
            Assert.Equal({"SC01 - Abba - Waterloo", "SC02 - Queen - Bohemian Rhapsody", "SC03 - Toto - Africa"}, modMain.dtFiles.Rows.Cast(Of DataRow).Select(Function(R) R("FileName").ToString).OrderBy(Function(S) S))
            Assert.Equal("Total: 3", Main.lblTotal.Text)
            ' The main window is enabled again after the refused and then accepted append.
            Assert.True(Main.Enabled)
        Finally
            modWebServices.Licensed = False
            TestSupport.CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub TheBadFilesList_IsShownOnRequest_SavedToATextFile_AndItsFilesMovedToAChosenFolder()
        Dim Dir As String = TestSupport.NewProgramState()
        ' One good cdg pair and two zips that fail the zip test.
        Dim Folder As String = MakeFolder(Dir, "Songs", "SC01 - Abba - Waterloo.mp3", "SC01 - Abba - Waterloo.cdg")
        MakeZip(Path.Combine(Folder, "SC02 - No - Cdg.zip"), Now, "a.mp3")
        MakeZip(Path.Combine(Folder, "SC03 - Sub - Folder.zip"), Now, "in/a.mp3", "a.cdg")
        ' The moved bad files go here; the folder is made first because Move Files only picks an
        ' existing one.
        Dim Moved As String = Path.Combine(Dir, "Moved")
        Directory.CreateDirectory(Moved)
        ' Listed starts empty, so if the bad-files form is never answered the first assertion
        ' fails.
        Dim Listed As String() = {}
        Dim Main As frmMAIN = TestSupport.OpenMain()

        ' Yes opens frmBadFiles and Later works inside it. Save answers the save dialog, the first
        ' OK the folder browser and the second OK the moving summary.
        Import(Main, Folder, TitleFormats.MP3G_Standard, TestZips:=True, After:={Pressing("Yes"),
            Later(Sub(F)
                           Dim BF As frmBadFiles = DirectCast(F, frmBadFiles)
                           Listed = BF.txtFiles.Lines
                           ' The file name is preset so pressing Save in the dialog writes to a
                           ' known place.
                           BF.SaveFileDialog1.FileName = Path.Combine(Dir, "Bad Files List.txt")
                           Click(BF, "Save List")
                           BF.FolderBrowserDialog1.SelectedPath = Moved
                           Click(BF, "Move Files")
                       End Sub), Pressing("Save"), Pressing("OK"), Pressing("OK")})

        ' A zip's report ends its line, so the path follows on the next one.
        Assert.Equal({"SC02 - No - Cdg.zip   ERROR(Error #1 - Zip does not contain a CDG file.", ")   FULLPATH(" & Path.Combine(Folder, "SC02 - No - Cdg.zip") & ")",
                      "SC03 - Sub - Folder.zip   ERROR(Error #1 - Zip contains subdirectory.", ")   FULLPATH(" & Path.Combine(Folder, "SC03 - Sub - Folder.zip") & ")", ""}.OrderBy(Function(L) L, StringComparer.Ordinal),
                     Listed.OrderBy(Function(L) L, StringComparer.Ordinal))
        ' The saved file holds exactly the lines shown in the form.
        Assert.Equal(Listed, File.ReadAllLines(Path.Combine(Dir, "Bad Files List.txt")))
        ' Moving takes the zips out of the song folder, so only the good pair stays behind.
        Assert.Equal({"SC02 - No - Cdg.zip", "SC03 - Sub - Folder.zip"}, FilesIn(Moved))
        Assert.Equal({"SC01 - Abba - Waterloo.cdg", "SC01 - Abba - Waterloo.mp3"}, FilesIn(Folder))
        ' Entries beginning with the program's own namespace name are left out of the comparison.
        Assert.Equal({"Open Folder / Auto-Correct", "Bad Files List", "Save As", "Browse For Folder", "Finished Moving: 2 files moved"}, TestSupport.Shown.Where(Function(S) Not S.StartsWith("GARRONO")))
        ' Only the good pair is listed; the moved bad files have no rows.
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        Assert.Equal("Total: 1", Main.lblTotal.Text)
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()
    End Sub

End Class
