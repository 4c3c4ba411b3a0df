''' <summary>
''' The field tools of the context menu on the selected rows of an imported folder, the edit dialog,
''' and the grid's keys: each renames the files to the names their fields assemble and saves the rows.
''' </summary>
Public Class FieldToolTests
    Implements IDisposable

    ''' <summary>
    ''' The main window each test works on. Every test calls Import first, which sets it, so the
    ''' grid helpers below rely on it being there.
    ''' </summary>
    Private Main As frmMAIN
    ''' <summary>The imported folder, Music/Pop/SC100 in the test's own folder.</summary>
    Private Songs As String

    ''' <summary>
    ''' xUnit disposes each test's instance when that test ends, so the main window is closed even
    ''' when an assertion has failed part way.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestSupport.CloseMain()
    End Sub

    ''' <summary>Makes the song files (an .mp3 as a few MPEG frames, others empty) and imports them through Open Folder.</summary>
    Private Sub Import(ByVal ParamArray Names() As String)
        ' The nesting gives the songs a parent (SC100), a grandparent (Pop) and a
        ' great-grandparent (Music). The folder-name test takes its three results from these.
        Songs = Path.Combine(TestSupport.NewProgramState(), "Music", "Pop", "SC100")
        Directory.CreateDirectory(Songs)
        For Each Name As String In Names
            ' Only the .mp3 files get real MPEG frames, so they are the only ones that can carry
            ' an ID3 tag. The other files are empty.
            If Name.EndsWith(".mp3") Then TestSupport.MakeMp3(Path.Combine(Songs, Name)) Else File.WriteAllText(Path.Combine(Songs, Name), "")
        Next
        Main = TestSupport.OpenMain()
        ' The setting is written after the main window is open and before Open Folder runs. The
        ' import then reads this folder.
        GARRONO.My.MySettings.Default.ImportPath = Songs
        ' The answer is queued before the click because PerformClick does not return until the
        ' modal dialog it opens has closed.
        TestSupport.Answer(TestSupport.Pressing("Import"))
        Main.menuOpenFolder.PerformClick()
    End Sub

    ''' <summary>Selects the rows of these file names (without extension), or every row when none are named.</summary>
    Private Sub Pick(ByVal ParamArray Names() As String)
        ' Every row is set, not just the named ones, so a selection left by an earlier step never
        ' carries over. Pick() with no names selects every row, because Names.Length = 0.
        For Each R In Main.ugTitles.Rows.All
            R.Selected = Names.Length = 0 OrElse Names.Contains(CStr(R.Cells("FileName").Value))
        Next
    End Sub

    ''' <summary>Opens the context menu from the Tools button as the user does and clicks the item, the answers ready for its dialogs.</summary>
    Private Sub Run(ByVal Item As ToolStripMenuItem, ByVal ParamArray Answers() As Action(Of Form))
        ' Opening the menu from its button runs whatever it does on opening, as for a user. It is
        ' closed again so that no open popup is left when the item's dialogs appear.
        Main.menuTools.PerformClick()
        Main.cmPopUp.Close()
        ' The answers are taken in the order the dialogs appear. A tool that asks nothing gets an
        ' empty list.
        TestSupport.Answer(Answers)
        Item.PerformClick()
        ' Its dialogs closed, the main window takes input again.
        Assert.True(Main.Enabled)
    End Sub

    ''' <summary>
    ''' The song files on disk, sorted, after checking that each row's fields assemble its file name
    ''' in the Standard format and that its path ends in that name.
    ''' </summary>
    Private Function Files() As String()
        For Each R In Main.ugTitles.Rows.All
            ' Each row's FileName must equal "DiscID - Artist - Title". For example, DiscID
            ' SC1-01, Artist Abba and Title Sos give "SC1-01 - Abba - Sos".
            Assert.Equal(CStr(R.Cells("FileName").Value), R.Cells("DiscID").Value & " - " & R.Cells("Artist").Value & " - " & R.Cells("Title").Value)
            ' The path is built with a backslash, as the program writes FullPath. The trailing dot
            ' leaves the extension open.
            Assert.StartsWith(Songs & "\" & R.Cells("FileName").Value & ".", CStr(R.Cells("FullPath").Value))
        Next
        ' An ordinal sort makes the expected arrays independent of culture. Capitals sort before
        ' lower case and a leading space sorts first, so " - Abba - Gold.kar" comes before "SC1 -
        ' Abba - Sos.kar".
        Return Directory.GetFiles(Songs).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>Title|Artist|Album|Track of the file's ID3v1 tag, or "" when it has none.</summary>
    Private Function Tag(ByVal FileName As String) As String
        ' ID3v1 keeps its tag in the last 128 bytes, so the file must be at least that long.
        Dim Bytes As Byte() = File.ReadAllBytes(Path.Combine(Songs, FileName))
        ' Code page 28591 is ISO-8859-1. It maps each byte to exactly one character, so string
        ' offsets equal byte offsets in the tag.
        Dim Raw As String = System.Text.Encoding.GetEncoding(28591).GetString(Bytes, Bytes.Length - 128, 128)
        If Not Raw.StartsWith("TAG") Then Return ""
        ' The title, artist and album are 30-byte fields at offsets 3, 33 and 63, padded with NULs
        ' or spaces. Byte 126 holds the ID3v1.1 track number. For example, "Waterloo
        ' (Live)|Abba|SC100|5" means album SC100 and track 5.
        Return String.Join("|", {3, 33, 63}.Select(Function(At) Raw.Substring(At, 30).TrimEnd(ChrW(0), " "c))) & "|" & AscW(Raw(126))
    End Function

    ''' <summary>A key press: the key-down message goes to the window that has the focus, once the grid has taken it.</summary>
    Private Sub Press(ByVal Key As Keys)
        ' The focus is given first so that GetFocus returns whichever window inside the grid now
        ' holds it. That may be a child window rather than the grid itself.
        Main.ugTitles.Focus()
        ' &H100 is WM_KEYDOWN with the key code in wParam. No key-up or character message follows,
        ' so only handlers of key-down see the press.
        Post(XplatUI("GetFocus"), &H100, Key, 0)
    End Sub

    ''' <summary>A double click on the row's Title cell, as the messages of a real one; a disabled window gets none.</summary>
    Private Sub DoubleClick(ByVal FileName As String)
        ' The grid's first child is treated as the DataGridView that draws it. The row index is
        ' looked up by FileName, so it matches the visible row order only while the rows stay
        ' unsorted.
        Dim View As DataGridView = Main.ugTitles.Controls(0)
        Dim Index As Integer = Array.FindIndex(Main.ugTitles.Rows.All, Function(R) R.Cells("FileName").Value = FileName)
        ' Passing False asks for the cell's whole displayed rectangle, in the view's client
        ' coordinates, which is what mouse messages carry.
        Dim Cell As Drawing.Rectangle = View.GetCellDisplayRectangle(View.Columns("Title").Index, Index, False)
        ' The check comes before any message is posted, so a disabled view receives nothing at
        ' all, as with a real mouse.
        If Not View.Enabled Then Return
        ' Down, up, double-click, up is the sequence the display sends for a double click. wParam
        ' is 1 (left button held) except on the ups, where it is 0.
        For Each Msg As Integer In {&H201, &H202, &H203, &H202}
            ' lParam packs y in the high word and x in the low word, 5 pixels inside the cell. For
            ' a cell at X=40, Y=22 this gives 27 * &H10000 + 45.
            Post(View.Handle, Msg, If(Msg = &H202, 0, 1), (Cell.Y + 5) * &H10000 + Cell.X + 5)
        Next
    End Sub

    ''' <summary>Calls Mono's XplatUI, the layer between the windows and the display.</summary>
    Private Function XplatUI(ByVal Method As String, ByVal ParamArray Args() As Object) As Object
        ' XplatUI is internal and static in the Windows Forms assembly, so it can only be reached
        ' through reflection with NonPublic and Static.
        Dim Found = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The first method with that name and that number of parameters is invoked with Nothing as
        ' the target, since the method is static.
        Return Found.First(Function(M) M.Name = Method AndAlso M.GetParameters().Length = Args.Length).Invoke(Nothing, Args)
    End Function

    ''' <summary>Puts a message in the window's queue, as the display does, and lets the program take it.</summary>
    Private Sub Post(ByVal Window As IntPtr, ByVal Msg As Integer, ByVal WParam As Integer, ByVal LParam As Integer)
        ' Msg is an internal enum, so the integer is turned into a value of that enum type for the
        ' reflected call to accept it.
        XplatUI("PostMessage", Window, [Enum].ToObject(GetType(Control).Assembly.GetType("System.Windows.Forms.Msg"), Msg), New IntPtr(WParam), New IntPtr(LParam))
        ' DoEvents runs the queued message now, so its handler has run by the time Post returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks the button from the dialog's own message loop, as a user's click comes, so that a
    ''' message box it opens is answered in turn.
    ''' </summary>
    Private Function Clicking(ByVal Button As Button) As Action(Of Form)
        ' BeginInvoke only queues the click and returns at once. The answer therefore finishes,
        ' and the click runs inside the dialog's own loop, where a message box it raises is met by
        ' the next queued answer. Calling PerformClick directly here would run the click before
        ' the answer handler had returned.
        Return Sub(F) F.BeginInvoke(New MethodInvoker(AddressOf Button.PerformClick))
    End Function

    ''' <summary>Reads the problem-files list once it is up, then closes it.</summary>
    Private ProblemList As String
    Private Sub ReadProblemList(ByVal F As Form)
        ' The list fills itself with DoEvents while it loads, so it is read a moment later.
        Dim Later As New Timer With {.Interval = 300}
        ' The tick runs on the UI thread inside the list's modal loop, so it can read and close
        ' the window directly.
        AddHandler Later.Tick, Sub()
                                   ' The timer stops itself first, so the handler runs only once
                                   ' even if closing the window is slow.
                                   Later.Stop()
                                   ' The list's text is taken from the first RichTextBox found in
                                   ' the window.
                                   ProblemList = TestSupport.Controls(Of RichTextBox)(F).First().Text
                                   TestSupport.Click(F, "Close")
                               End Sub
        Later.Start()
    End Sub

    <Fact>
    Public Sub ChangeArtistTitleAndDiscID_AskForTheText_AndRenameTheSelectedFiles_WritingMP3TagsWhenSetTo()
        ' Two .mp3 files and one .kar file, so the tag writing can be checked on the .mp3 files
        ' while the .kar is renamed only.
        Import("SC100-01 - Abba - Waterloo.mp3", "SC100-02 - Abba - Sos.mp3", "SC100-03 - Queen - Bicycle.kar")
        ' The setting is turned on after the import, so it applies to the renames the tools below
        ' make.
        GARRONO.My.MySettings.Default.AutoWriteMP3IDTags = True

        Pick("SC100-01 - Abba - Waterloo", "SC100-03 - Queen - Bicycle")
        ' The Artist becomes "Bee Gees" on rows 01 and 03 only. Row 02 keeps "Abba".
        Run(Main.cmChangeArtist, TestSupport.Typing("Bee Gees"))
        ' An empty answer changes nothing.
        Pick()
        ' An answer of spaces alone counts as empty. The prompt is still shown, so four "Change
        ' Field" boxes are counted at the end.
        Run(Main.cmChangeTitle, TestSupport.Typing("  "))
        Pick("SC100-02 - Abba - Sos")
        ' Spaces around the answer are trimmed, giving "Mamma Mia".
        Run(Main.cmChangeTitle, TestSupport.Typing(" Mamma Mia "))
        ' The row is picked by the name it has after the Artist change.
        Pick("SC100-03 - Bee Gees - Bicycle")
        ' The entire DiscID "SC100-03" is replaced by "KJ7".
        Run(Main.cmChangeDiscIDEntire, TestSupport.Typing("KJ7"))

        Assert.Equal({"KJ7 - Bee Gees - Bicycle.kar", "SC100-01 - Bee Gees - Waterloo.mp3", "SC100-02 - Abba - Mamma Mia.mp3"}, Files())
        Assert.Equal(4, TestSupport.Shown.Where(Function(S) S = "Change Field").Count())
        ' The tag written by these tools carries the title and artist, with an empty album and
        ' track 0. Compare the edit dialog's tag checked in the edit test.
        Assert.Equal("Waterloo|Bee Gees||0", Tag("SC100-01 - Bee Gees - Waterloo.mp3"))
        Assert.Equal("Mamma Mia|Abba||0", Tag("SC100-02 - Abba - Mamma Mia.mp3"))
        ' The rows are left unselected after the tools have run.
        Assert.Equal(0, Main.ugTitles.Selected.Rows.Count)
    End Sub

    <Fact>
    Public Sub ChangeDiscID_ReplacesTheTextBeforeTheFirstOrSecondDash_AndListsDiscIDsWithoutItAndMissingFiles()
        ' Four DiscID shapes: one dash, two dashes, no dash, and a file that is about to vanish.
        Import("SC8123-05 - Abba - Waterloo.kar", "AB-12-03 - Abba - Sos.kar", "SC100 - Queen - Bicycle.kar", "SC200-07 - Queen - Innuendo.kar")
        ' The file is deleted after the import, so its row remains but points at nothing.
        File.Delete(Path.Combine(Songs, "SC200-07 - Queen - Innuendo.kar"))

        Pick()
        ' Left1 replaces the text before the first dash, so "SC8123-05" becomes "SF-05" and
        ' "AB-12-03" becomes "SF-12-03". "Yes" asks for the problem list. Shown(0) is the import
        ' box and Shown(1) is the prompt, so the error box is Shown(2).
        Run(Main.cmChangeDiscIDLeft1, TestSupport.Typing("SF"), TestSupport.Pressing("Yes"), AddressOf ReadProblemList)
        Assert.Equal({"SC100 - Queen - Bicycle.kar", "SF-05 - Abba - Waterloo.kar", "SF-12-03 - Abba - Sos.kar"}, Files())
        Assert.StartsWith("Error(s) Encountered: There were problems encountered with 2 file(s).", TestSupport.Shown(2))
        Assert.Contains("SC100 - Queen - Bicycle.kar   ERROR(DiscID doesn't contain 1 dashes.  DiscID Not Changed.)   FULLPATH(" & Songs & "\SC100 - Queen - Bicycle.kar)", ProblemList)
        Assert.Contains("SC200-07 - Queen - Innuendo.kar   ERROR(File does not exist)   FULLPATH(" & Songs & "\SC200-07 - Queen - Innuendo.kar)", ProblemList)

        ' The answer may hold a dash of its own; without the list asked for, none is shown.
        Pick()
        ' Left2 replaces the text before the second dash, so "SF-12-03" becomes "XY-99-03".
        ' "SF-05" now fails too, which makes three problems. Answering "No" skips the list.
        Run(Main.cmChangeDiscIDLeft2, TestSupport.Typing("XY-99"), TestSupport.Pressing("No"))
        Assert.Equal({"SC100 - Queen - Bicycle.kar", "SF-05 - Abba - Waterloo.kar", "XY-99-03 - Abba - Sos.kar"}, Files())
        Assert.StartsWith("Error(s) Encountered: There were problems encountered with 3 file(s).", TestSupport.Shown.Last())
        ' The count stays at one, the list from the first run.
        Assert.Equal(1, TestSupport.Shown.Where(Function(S) S = "Bad Files List").Count())
    End Sub

    <Fact>
    Public Sub TheTextTools_FlipCommasTakeAndAddArticles_AndPadSingleDigitTracks()
        Import("SC1-5 - Cash, Johnny - Ring Of Fire.kar", "SC2-10 - Beatles, The - Day In The Life, A.kar", "SC3-1 - Abba - Sos.kar",
               "SC4-02 - Garth Brooks Band - Friends.kar", "SC5-03 - Flock Of Seagulls, A - Tommy, The.kar", "SC6-04 - Queen - Innuendo.kar")

        ' On every row: those without the article or the single digit keep their names.
        For Each Item As ToolStripMenuItem In {Main.cmCorrectSingleDigitTracks, Main.cmCommaTheRemoveFromArtist, Main.cmCommaTheRemoveFromTitle, Main.cmCommaARemoveFromArtist, Main.cmCommaARemoveFromTitle}
            Pick()
            Run(Item)
        Next
        Pick("SC1-05 - Cash, Johnny - Ring Of Fire")
        ' "Cash, Johnny" becomes "Johnny Cash".
        Run(Main.cmCommaFlipArtistToStraight)
        Pick("SC4-02 - Garth Brooks Band - Friends")
        ' The first word moves after the second with a comma: "Garth Brooks Band" becomes "Brooks,
        ' Garth Band".
        Run(Main.cmCommaFlipArtistReverse)
        Pick("SC3-01 - Abba - Sos")
        ' ", The" is added to the Artist, giving "Abba, The". The next step adds it to the Title
        ' of the renamed row.
        Run(Main.cmCommaTheAddToArtist)
        Pick("SC3-01 - Abba, The - Sos")
        Run(Main.cmCommaTheAddToTitle)
        Pick("SC6-04 - Queen - Innuendo")
        ' ", A" is added in the same way to the Artist and then to the Title.
        Run(Main.cmCommaAAddToArtist)
        Pick("SC6-04 - Queen, A - Innuendo")
        Run(Main.cmCommaAAddToTitle)

        Assert.Equal({"SC1-05 - Johnny Cash - Ring Of Fire.kar", "SC2-10 - Beatles - Day In The Life.kar", "SC3-01 - Abba, The - Sos, The.kar",
                      "SC4-02 - Brooks, Garth Band - Friends.kar", "SC5-03 - Flock Of Seagulls - Tommy.kar", "SC6-04 - Queen, A - Innuendo, A.kar"}, Files())
        Assert.Equal({"Open Folder / Auto-Correct"}, TestSupport.Shown)
    End Sub

    <Fact>
    Public Sub SwapShiftAndCaseTools_MoveTheFields_ProperCasingWhatLeavesTheDiscIDAndUpperCasingTheNewDiscID()
        Import("SC1-01 - Abba - WATERLOO.kar", "KJ-07 - Queen - One Vision.kar", "KJ-08 - Queen - Innuendo.kar", "DK-1 - Eagles - Hotel California.kar",
               "DK-2 - Eagles - Take It Easy.kar", "MC-1 - McDONALD Band - OLD Macdonald.kar", "MC-2 - INNER-CITY BLUES - Marvin.kar", "MC-3 - Marvin - WHAT IS GOING ON.kar")

        ' The Artist and Title swap, giving "WATERLOO - Abba". The lower and all-caps tools then
        ' act on the swapped fields.
        Pick("SC1-01 - Abba - WATERLOO") : Run(Main.cmSwapAT)
        Pick("SC1-01 - WATERLOO - Abba") : Run(Main.cmForceLowerCaseArtist)
        Pick("SC1-01 - waterloo - Abba") : Run(Main.cmForceALLCAPSTitle)
        ' Whatever moves into the DiscID is upper-cased, and the old DiscID is proper-cased as it
        ' leaves: "KJ-07 - Queen" becomes "QUEEN - Kj-07".
        Pick("KJ-07 - Queen - One Vision") : Run(Main.cmSwapDA)
        Pick("KJ-08 - Queen - Innuendo") : Run(Main.cmSwapDT)
        ' The fields rotate left, so the Title takes the old DiscID: this gives "EAGLES - Hotel
        ' California - Dk-1". The right shift on the next line gives "TAKE IT EASY - Dk-2 -
        ' Eagles".
        Pick("DK-1 - Eagles - Hotel California") : Run(Main.cmShiftLeft)
        Pick("DK-2 - Eagles - Take It Easy") : Run(Main.cmShiftRight)
        ' Proper casing keeps a capital after "Mc" ("McDONALD" becomes "McDonald") but leaves
        ' "Macdonald" as it is.
        Pick("MC-1 - McDONALD Band - OLD Macdonald") : Run(Main.cmForceCapsBoth)
        ' A letter after a hyphen is capitalised too: "INNER-CITY BLUES" becomes "Inner-City
        ' Blues".
        Pick("MC-2 - INNER-CITY BLUES - Marvin") : Run(Main.cmForceCapsArtist)
        Pick("MC-2 - Inner-City Blues - Marvin") : Run(Main.cmForceLowerCaseTitle)
        Pick("MC-3 - Marvin - WHAT IS GOING ON") : Run(Main.cmForceCapsTitle)
        Pick("MC-3 - Marvin - What Is Going On") : Run(Main.cmForceALLCAPSArtist)

        ' The results are in ordinal order, so names starting with capitals, such as "EAGLES",
        ' come first.
        Assert.Equal({"EAGLES - Hotel California - Dk-1.kar", "INNUENDO - Queen - Kj-08.kar", "MC-1 - McDonald Band - Old Macdonald.kar", "MC-2 - Inner-City Blues - marvin.kar",
                      "MC-3 - MARVIN - What Is Going On.kar", "QUEEN - Kj-07 - One Vision.kar", "SC1-01 - waterloo - ABBA.kar", "TAKE IT EASY - Dk-2 - Eagles.kar"}, Files())
    End Sub

    ''' <summary>The Field Splitter's answer: each drop-down by its index, then OK.</summary>
    Private Function Splitting(ByVal Field As Integer, ByVal Nth As Integer, ByVal Character As Integer, ByVal LeftRight As Integer, ByVal CutFrom As Integer, ByVal Mode As Integer, Optional ByVal Destination As Integer = 0) As Action(Of Form)
        Return Sub(F)
                   With DirectCast(F, frmFieldSplitter)
                       ' The field and destination indexes are 0 Artist, 1 Title and 2 DiscID. Nth
                       ' is zero-based, so 0 means the first separator or character.
                       .ddlSplitField.SelectedIndex = Field
                       .ddlSplitCharacterNum.SelectedIndex = Nth
                       .ddlSplitCharacter.SelectedIndex = Character
                       .ddlFromTheLeftRight.SelectedIndex = LeftRight
                       .ddlCutContentsFrom.SelectedIndex = CutFrom
                       ' The mode indexes, as the splitter test shows: 0 replaces the destination,
                       ' 1 appends without a space, 2 appends with a space, 3 inserts without a
                       ' space and 4 inserts with a space. With 5, the cut part appears in no
                       ' field afterwards.
                       .ddlAppendInsert.SelectedIndex = Mode
                       .ddlDestinationField.SelectedIndex = Destination
                       ' OK is clicked directly, since no message box is expected.
                       .cmdOK.PerformClick()
                   End With
               End Sub
    End Function

    <Fact>
    Public Sub SplitField_CutsAtTheNthSpaceDashOrCharacterFromEitherEnd_AndPutsThePartWhereAsked()
        Import("SC1-01 - Abba - AB-CD-EF.kar", "SC1-02 - Abba - GH-IJ-KL.kar", "SC1-03 - Abba - ABCDEF.kar", "SC1-04 - Abba - Waterloo Live At Wembley.kar", "SC1-05 - Abba - Sos.kar")
        ' The named indexes for the drop-downs, used by the calls below.
        Const Artist = 0, Title = 1, DiscID = 2, Space = 0, Dash = 1, Character = 2, Left = 0, Right = 1

        ' The separator goes; the part is inserted (4) or appended (2) with a space.
        Pick("SC1-01 - Abba - AB-CD-EF")
        ' "AB-CD-EF" is cut at its first dash from the left. "AB" is inserted into the Artist,
        ' giving "AB Abba", and the title becomes "CD-EF".
        Run(Main.cmSplit, Splitting(Title, 0, Dash, Left, Left, 4, Artist))
        Pick("SC1-02 - Abba - GH-IJ-KL")
        ' "GH-IJ-KL" is cut at its first dash from the right. "KL" is appended to the Artist,
        ' giving "Abba KL", and the title becomes "GH-IJ".
        Run(Main.cmSplit, Splitting(Title, 0, Dash, Right, Right, 2, Artist))
        ' By count the Nth character stays in the field; a field of N characters or fewer, or
        ' with fewer separators, is left as it is.
        Pick("SC1-03 - Abba - ABCDEF", "SC1-05 - Abba - Sos")
        ' In "ABCDEF" the third character 'C' stays, so "AB" goes before the DiscID, giving
        ' "ABSC1-03". "Sos" has only three characters and is left as it is.
        Run(Main.cmSplit, Splitting(Title, 2, Character, Left, Left, 3, DiscID))
        Pick("SC1-04 - Abba - Waterloo Live At Wembley", "SC1-05 - Abba - Sos")
        ' The cut falls at the second space from the right, leaving "At Wembley" as the title.
        ' "Sos" has no space and is left as it is.
        Run(Main.cmSplit, Splitting(Title, 1, Space, Right, Left, 5))
        ' The DiscID is upper-cased.
        Pick("SC1-04 - Abba - At Wembley")
        ' "Wembley" is appended to the DiscID without a space and upper-cased, giving
        ' "SC1-04WEMBLEY".
        Run(Main.cmSplit, Splitting(Title, 0, Space, Left, Right, 1, DiscID))
        ' From the right by count too the Nth character stays; the part replaces the destination (0).
        Pick("SC1-02 - Abba KL - GH-IJ")
        ' The second character from the right of "GH-IJ" is 'I', and it stays. "J" replaces the
        ' Artist and the title becomes "GH-I".
        Run(Main.cmSplit, Splitting(Title, 1, Character, Right, Right, 0, Artist))

        Assert.Equal({"ABSC1-03 - Abba - CDEF.kar", "SC1-01 - AB Abba - CD-EF.kar", "SC1-02 - J - GH-I.kar", "SC1-04WEMBLEY - Abba - At.kar", "SC1-05 - Abba - Sos.kar"}, Files())
        Assert.Equal(6, TestSupport.Shown.Where(Function(S) S = "Field Splitter").Count())
    End Sub

    ''' <summary>The Field Mover's answer: source, destination and mode by index, then OK.</summary>
    Private Function Moving(ByVal Source As Integer, ByVal Destination As Integer, ByVal Mode As Integer) As Action(Of Form)
        Return Sub(F)
                   With DirectCast(F, frmFieldMover)
                       .ddlMoveField.SelectedIndex = Source
                       .ddlDestinationField.SelectedIndex = Destination
                       .ddlAppendInsert.SelectedIndex = Mode
                       ' Clicking is used here because OK may raise a refusal box, which must be
                       ' answered from the dialog's loop.
                       Clicking(.cmdOK)(F)
                   End With
               End Sub
    End Function

    <Fact>
    Public Sub MoveField_EmptiesTheSourceIntoTheDestination_AndRefusesOneFieldAsBoth()
        Import("SC1-01 - Beatles - Yesterday.kar", "SC1-02 - Queen - B-Side.kar")

        Pick()
        ' Artist to Artist is refused with a box answered "OK", and no row changes.
        Run(Main.cmMoveField, Moving(0, 0, 0), TestSupport.Pressing("OK"))
        Pick("SC1-01 - Beatles - Yesterday")
        ' The Title is appended to the Artist with a space, leaving the Title empty, so the file
        ' name ends " - .kar".
        Run(Main.cmMoveField, Moving(1, 0, 2))
        ' Inserted without a space, then upper-cased as the DiscID.
        Pick("SC1-02 - Queen - B-Side")
        ' "B-Side" is inserted before the DiscID without a space and upper-cased, giving
        ' "B-SIDESC1-02".
        Run(Main.cmMoveField, Moving(1, 2, 3))

        Assert.Equal({"B-SIDESC1-02 - Queen - .kar", "SC1-01 - Beatles Yesterday - .kar"}, Files())
        Assert.Contains("Human Error: Source and Destination fields must be different", TestSupport.Shown)
    End Sub

    <Fact>
    Public Sub Append_AddsTheTextAtTheEndOrTheBeginningOfTheChosenField()
        Import("SC1-01 - Abba - Waterloo.kar", "SC1-02 - Abba - Sos.kar")

        Pick()
        Run(Main.cmAppend, Sub(F)
                               With DirectCast(F, frmAppend)
                                   .txtAppend.Text = " (Live)"
                                   ' Index 1 is the Title. The text is added at the end unless
                                   ' Beginning is checked, and it is added exactly as typed,
                                   ' leading space included.
                                   .ddlField.SelectedIndex = 1
                                   .cmdOK.PerformClick()
                               End With
                           End Sub)
        Pick("SC1-02 - Abba - Sos (Live)")
        Run(Main.cmAppend, Sub(F)
                               With DirectCast(F, frmAppend)
                                   .txtAppend.Text = "KJ"
                                   ' Index 2 is the DiscID, and with Beginning checked "KJ" goes
                                   ' before it.
                                   .ddlField.SelectedIndex = 2
                                   .rbBeginning.Checked = True
                                   .cmdOK.PerformClick()
                               End With
                           End Sub)

        Assert.Equal({"KJSC1-02 - Abba - Sos (Live).kar", "SC1-01 - Abba - Waterloo (Live).kar"}, Files())
    End Sub

    <Fact>
    Public Sub Replace_ReplacesEveryCaseSensitiveMatchAndTrims_AndWantsSomethingToFind()
        Import("SC1-01 - Beatles - Love Me Do Love.kar", "SC1-02 - Beatles - Lovely.kar", "SC1-03 - Beatles - LOVE.kar")

        Pick()
        ' The first answer presses OK with the Find box empty, which raises the error box answered
        ' "OK". The third answer then fills in the box and confirms.
        Run(Main.cmReplace, Sub(F) Clicking(DirectCast(F, frmReplace).cmdOK)(F), TestSupport.Pressing("OK"),
            Sub(F)
                With DirectCast(F, frmReplace)
                    .ddlField.SelectedIndex = 1
                    .txtReplace.Text = "Love"
                    ' "Love Me Do Love" becomes " Me Do ", then is trimmed to "Me Do". "Lovely"
                    ' becomes "ly", and "LOVE" does not match because the match is case-sensitive.
                    .txtReplaceWith.Text = ""
                    .cmdOK.PerformClick()
                End With
            End Sub)

        Assert.Equal({"SC1-01 - Beatles - Me Do.kar", "SC1-02 - Beatles - ly.kar", "SC1-03 - Beatles - LOVE.kar"}, Files())
        Assert.Contains(TestSupport.Shown, Function(S) S.EndsWith(": Find Box can not be empty.  If you're searching for a space, you must type in a space."))
    End Sub

    <Fact>
    Public Sub Trim_CutsTheNumberOfCharactersFromTheStartOrTheEnd()
        Import("SC1-01 - Abba - 01 Waterloo.kar", "SC1-02 - Abba - 02 Sos.kar", "S - Abba - 01 Gold.kar")

        Pick()
        Run(Main.cmTrim, Sub(F)
                             With DirectCast(F, frmTrim)
                                 .ddlField.SelectedIndex = 1
                                 ' By default the count is cut from the start: "01 Waterloo" ends
                                 ' as "Waterloo", without the leading space.
                                 .nudNumCharacters.Value = 2
                                 .cmdOK.PerformClick()
                             End With
                         End Sub)
        ' A DiscID shorter than the count is left empty.
        Pick("SC1-02 - Abba - Sos", "S - Abba - Gold")
        Run(Main.cmTrim, Sub(F)
                             With DirectCast(F, frmTrim)
                                 .ddlField.SelectedIndex = 2
                                 .ddlFirstLast.SelectedIndex = 1
                                 ' Three characters are cut from the end of the DiscID: "SC1-02"
                                 ' becomes "SC1". "S" is shorter than three, so its DiscID is left
                                 ' empty and the file becomes " - Abba - Gold.kar".
                                 .nudNumCharacters.Value = 3
                                 .cmdOK.PerformClick()
                             End With
                         End Sub)

        Assert.Equal({" - Abba - Gold.kar", "SC1 - Abba - Sos.kar", "SC1-01 - Abba - Waterloo.kar"}, Files())
    End Sub

    <Fact>
    Public Sub FolderNameExtract_PutsTheParentGrandparentOrGreatGrandparentInTheArtistTheDiscIDOrBeforeIt()
        Import("01 - Abba - Waterloo.kar", "02 - Abba - Sos.kar", "03 - Abba - Fernando.kar")

        Dim Extracting = Function(Folder As Integer, Use As String) As Action(Of Form)
                             Return Sub(F)
                                        With DirectCast(F, frmFolderNameExtract)
                                            .cbFolder.SelectedIndex = Folder
                                            ' Find searches all child controls by name, so the
                                            ' radio button is found even when it sits inside a
                                            ' container.
                                            CType(.Controls.Find(Use, True).First(), RadioButton).Checked = True
                                            .cmdOK.PerformClick()
                                        End With
                                    End Sub
                         End Function
        Pick("01 - Abba - Waterloo")
        ' Folder index 0 is the parent folder, "SC100". It goes before the DiscID with a dash,
        ' giving "SC100-01".
        Run(Main.cmFolderNameExtract, Extracting(0, "rbAppendDiscID"))
        Pick("02 - Abba - Sos")
        ' Index 1 is the grandparent folder, "Pop", which replaces the Artist. Index 2 on the next
        ' step is the great-grandparent, "Music", which replaces the DiscID.
        Run(Main.cmFolderNameExtract, Extracting(1, "rbReplaceArtist"))
        Pick("03 - Abba - Fernando")
        Run(Main.cmFolderNameExtract, Extracting(2, "rbReplaceDiscID"))

        Assert.Equal({"02 - Pop - Sos.kar", "Music - Abba - Fernando.kar", "SC100-01 - Abba - Waterloo.kar"}, Files())
    End Sub

    <Fact>
    Public Sub CommitCPChanges_RenamesTheFilesThatASafeNameImportMarked()
        Import("sc1-01 - abba - waterloo.kar", "SC1-02  -  Abba - Sos.kar", "SC1-03 - Queen - Innuendo.kar")
        ' The import marks CP on the rows whose names it would correct, the lower-case one and the
        ' one with doubled spaces. FileName still holds their original names at this point.
        Assert.Equal({"SC1-02  -  Abba - Sos", "sc1-01 - abba - waterloo"}, Main.ugTitles.Rows.All.Where(Function(R) R.Cells("CP").Value).Select(Function(R) CStr(R.Cells("FileName").Value)).OrderBy(Function(N) N, StringComparer.Ordinal))

        Pick()
        ' The commit renames the marked files to their corrected names and clears every CP mark,
        ' asking nothing.
        Run(Main.cmCommitCP)

        Assert.Equal({"SC1-01 - Abba - Waterloo.kar", "SC1-02 - Abba - Sos.kar", "SC1-03 - Queen - Innuendo.kar"}, Files())
        Assert.DoesNotContain(Main.ugTitles.Rows.All, Function(R) R.Cells("CP").Value)
        Assert.Equal({"Open Folder / Auto-Correct"}, TestSupport.Shown)
    End Sub

    ''' <summary>The edit dialog's answer: the boxes given are filled, then OK.</summary>
    Private Function Editing(Optional ByVal Artist As String = Nothing, Optional ByVal Title As String = Nothing) As Action(Of Form)
        Return Sub(F)
                   With DirectCast(F, frmEditFile)
                       ' A box given as Nothing is left untouched. An empty string would clear it.
                       If Artist IsNot Nothing Then .txtArtist.Text = Artist
                       If Title IsNot Nothing Then .txtTitle.Text = Title
                       .cmdOK.PerformClick()
                   End With
               End Sub
    End Function

    <Fact>
    Public Sub Edit_ByDoubleClickOrEnter_RenamesTheFileAndItsCdg_WritingTheTagsOnlyWhenSetTo()
        Import("SC100-05 - Abba - Waterloo.mp3", "SC100-05 - Abba - Waterloo.cdg", "SC100-06 - Abba - Sos.mp3",
               "SC100-07 - Abba - Fernando.mp3", "SC100-07 - Abba - Fernando.cdg", "SC100-07 - Abba - Fernando (Live).cdg")
        GARRONO.My.MySettings.Default.AutoWriteMP3IDTags = True

        TestSupport.Answer(Editing(Title:="Waterloo (Live)"))
        ' The double click opens the edit dialog. The .mp3 and its .cdg are both renamed, and
        ' because tags are on, the album is "SC100" and the track is 5.
        DoubleClick("SC100-05 - Abba - Waterloo")
        ' With tags off from here, the Enter edit of "Sos" writes no tag, so its Tag is "".
        GARRONO.My.MySettings.Default.AutoWriteMP3IDTags = False
        Pick("SC100-06 - Abba - Sos")
        TestSupport.Answer(Editing(Artist:="ABBA"))
        Press(Keys.Enter)
        ' A cdg already has the new name: the pair keeps its old name, both halves.
        Pick("SC100-07 - Abba - Fernando")
        TestSupport.Answer(Editing(Title:="Fernando (Live)"), TestSupport.Pressing("OK"))
        ' A "Fernando (Live).cdg" already exists, so the rename fails with a box answered "OK".
        ' The .mp3 and its .cdg both keep their old names.
        Press(Keys.Enter)

        Assert.Equal({"SC100-05 - Abba - Waterloo (Live).cdg", "SC100-05 - Abba - Waterloo (Live).mp3", "SC100-06 - ABBA - Sos.mp3",
                      "SC100-07 - Abba - Fernando (Live).cdg", "SC100-07 - Abba - Fernando.cdg", "SC100-07 - Abba - Fernando.mp3"}, Files())
        Assert.Equal("Waterloo (Live)|Abba|SC100|5", Tag("SC100-05 - Abba - Waterloo (Live).mp3"))
        Assert.Equal("", Tag("SC100-06 - ABBA - Sos.mp3"))
        Assert.Equal(3, TestSupport.Shown.Where(Function(S) S = "Edit File").Count())
        Assert.StartsWith("File Access Problem: There was a problem renaming the file.", TestSupport.Shown.Last())
    End Sub

    <Fact>
    Public Sub TheGridKeys_SSwaps_F4RepeatsTheLastCommand_AppendAtFirst_AndDeleteDeletes()
        Import("SC1-01 - Waterloo - Abba.kar", "SC1-02 - Sos - Abba.kar", "SC1-03 - Abba - Fernando.kar")

        ' Before any command, F4 repeats the program's first LastCommand, Append.
        Pick("SC1-01 - Waterloo - Abba")
        TestSupport.Answer(TestSupport.Pressing("Cancel"))
        ' LastCommand starts as Append, so F4 opens the Append dialog. It is cancelled, which adds
        ' "Append Text" to the boxes shown but changes nothing.
        Press(Keys.F4)
        Pick("SC1-01 - Waterloo - Abba")
        ' S swaps the Artist and Title without a dialog: "Waterloo - Abba" becomes "Abba -
        ' Waterloo".
        Press(Keys.S)
        Pick("SC1-02 - Sos - Abba")
        ' F4 repeats the swap on row 02, again with no dialog.
        Press(Keys.F4)
        Pick("SC1-03 - Abba - Fernando")
        TestSupport.Answer(Editing(Title:="Chiquitita"))
        Press(Keys.Enter)
        Pick("SC1-01 - Abba - Waterloo")
        TestSupport.Answer(Editing(Title:="Mamma Mia"))
        ' The last command is now Edit, so F4 opens the edit dialog for row 01.
        Press(Keys.F4)
        TestSupport.Answer(TestSupport.Pressing("No"))
        ' "No" keeps the selected file. The second Delete, answered "Yes", removes row 01's file
        ' and its row, leaving two rows.
        Press(Keys.Delete)
        TestSupport.Answer(TestSupport.Pressing("Yes"))
        Press(Keys.Delete)

        Assert.Equal({"SC1-02 - Abba - Sos.kar", "SC1-03 - Abba - Chiquitita.kar"}, Files())
        Assert.Equal(2, Main.ugTitles.Rows.Count)
        Assert.Equal({"Open Folder / Auto-Correct", "Append Text", "Edit File", "Edit File",
                      "Confirm: Are you sure you want to DELETE the selected file(s)?", "Confirm: Are you sure you want to DELETE the selected file(s)?"}, TestSupport.Shown)
    End Sub

End Class
