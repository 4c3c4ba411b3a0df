Imports System.IO

'*************** MODULE TYPE DECLARATIONS *****************
Friend Module modMain

    ''' <summary>
    ''' Set if the user cancels a lengthy operation
    ''' </summary>
    ''' <remarks></remarks>
    Friend Cancelled As Boolean

    'Carries the current file record number through references procudures like the Settings reference or the Edit/Insert File refernces
    Friend CurrentRecord As Long

    ''' <summary>
    ''' dtFiles holds the file records and dtBlankTable is a second, separate instance of the same
    ''' typed table; dvSongs is only declared here, so it stays Nothing until something assigns it.
    ''' </summary>
    Friend dvSongs As DataView
    Friend dtFiles As New dsFiles.FilesDataTable
    Friend dtBlankTable As New dsFiles.FilesDataTable

    'Used by the replace functions to allow replacement of blank values
    Friend Const Blank As String = "!"
    ''' <summary>
    ''' This is the separator between artist and title in a name like "Artist - Title". SEPA wraps
    ''' it in an array because String.Split only takes a multi-character separator in array form.
    ''' </summary>
    Friend Const SEP As String = " - "
    Friend SEPA() As String = {SEP}
    Friend Const NL As String = vbNewLine

    ''' <summary>
    ''' Pairs a file's folder and name with the text that explains why the file was flagged.
    ''' </summary>
    Friend Structure BadFile
        Dim Path As String
        Dim Name As String
        Dim ErrorMessage As String
    End Structure

    '***************  TEMP FOLDERS *****************
    Friend UnZipPath As String = Application.StartupPath & "\TempUnZip"
    ''' <summary>
    ''' All temp paths sit under the program's startup folder. ClearTempFolders empties the three
    ''' folders, and UnZipFile in modZip also empties UnZipPath before each extract.
    ''' </summary>
    Friend ZipPath As String = Application.StartupPath & "\TempZip"
    Friend PlayPath As String = Application.StartupPath & "\TempPlay"
    Friend ListXMLPath As String = Application.StartupPath & "\ListXML.xml"
    ' The old version's config file beside the program: one Name=Value line a setting.
    Friend ConfigPath As String = Application.StartupPath & "\Config.cfg"

    Friend sTRM As String = ""
    Friend S As String
    Friend S2 As String
    Friend S3 As String
    Friend SA() As String

    Friend sError As String
    Friend sSeparator As String
    Friend iSP(10) As Integer
    Friend colSP As New Collection
    Friend iSL As Integer
    Friend sField As String
    Friend sTitle As String
    Friend sArtist As String
    Friend sDiscID As String
    Friend sFileName As String
    Friend sNewFileName As String
    Friend sOldFileName As String
    Friend sFilePath As String
    Friend sEXT As String
    Friend sOFilePath As String

    Friend TitleFormat As New TitleFormats

    Friend FileType As New FileTypes

    Friend bCP As Boolean
    Friend bSearchOn As Boolean
    Friend bDupSearch As Boolean
    Friend bDDupSearch As Boolean


    Friend sSearchText As String
    Friend sSearchField As String = "Artist"

    Friend sAppendText As String
    Friend bAppendEnd As Boolean
    Friend sAppendField As String = "Artist"

    Friend bTrimFirst As Boolean 'Variable for TRIM procedure to tell whether to trim from first or last
    Friend iTrimNumCharacters As Integer
    Friend iTrimField As Integer

    Friend iReplaceField As Integer
    Friend sReplaceText As String
    Friend sReplaceWith As String

    Friend bMoveBadFiles As Boolean = False

    Friend sMoveBadFilesPath As String

    Friend LastCommand As FPTs = FPTs.AppendText
    Friend iFolderExtractFolder As Integer
    Friend sFolderExtractField As String


    Friend SplitField As Integer
    Friend SplitCharacterNum As Integer
    Friend SplitCharacter As Integer
    Friend FromTheLeftRight As Integer
    Friend CutContentsFrom As Integer
    Friend AppendInsert As Integer
    Friend DestinationField As Integer

    Friend FM_ddlMoveField As Integer
    Friend FM_ddlAppendInsert As Integer
    Friend FM_ddlDestinationField As Integer

    Friend AppendToExisting As Boolean
    Friend colBadFiles As New Collection


    ''' <summary>
    ''' VersionCheck runs before any form exists. EnableVisualStyles must be called before the main
    ''' form is created for controls to get themed drawing, and Application.Run blocks until frmMAIN
    ''' closes.
    ''' </summary>
    Friend Sub Main()
        ' -- Check to see if the program needs to be upgraded
        VersionCheck()

        Application.EnableVisualStyles()
        Application.Run(frmMAIN)
    End Sub

    ''' <summary>
    ''' My.Settings.Upgrade copies the user values saved by the program's prior version. Saving
    ''' SettingsUpgraded as True makes later starts skip the copy, so it can't overwrite newer
    ''' changes.
    ''' </summary>
    Friend Sub LoadSettings()
        ' -- First, check the setting from the last upgrade, if the value is False, perform an upgrade.
        If Not My.Settings.SettingsUpgraded Then
            My.Settings.Upgrade()
            My.Settings.SettingsUpgraded = True
            My.Settings.Save()
        End If

        ' -- Then check for an old version config file and load the values if it exists, then rename it.
        If File.Exists(ConfigPath) Then
            LoadOldConfigAndDeleteFile()
        End If
    End Sub

    ''' <summary>
    ''' Restores the grid defaults: every column visible, fixed widths, and positions 0 through 8
    ''' with no repeats, from the CP column first to FullPath last. The values are only set in
    ''' My.Settings and this method does not call Save, so they persist only if they are saved
    ''' elsewhere.
    ''' </summary>
    Friend Sub SetGridDefaults()
        ' -- Make all the headers visible
        My.Settings.cvArtist = True
        My.Settings.cvFileName = True
        My.Settings.cvDiscID = True
        My.Settings.cvFileType = True
        My.Settings.cvFullPath = True
        My.Settings.cvTitle = True
        My.Settings.cvTitleFormat = True
        My.Settings.cvSize = True

        ' -- Set the default column widths
        My.Settings.cwArtist = 200
        My.Settings.cwCP = 26
        My.Settings.cwDiscID = 90
        My.Settings.cwFileName = 350
        My.Settings.cwFileType = 70
        My.Settings.cwFullPath = 1000
        My.Settings.cwTitle = 200
        My.Settings.cwTitleFormat = 85
        My.Settings.cwSize = 50

        ' -- Set the default column position
        My.Settings.ciCP = 0
        My.Settings.ciFileName = 1
        My.Settings.ciDiscID = 2
        My.Settings.ciArtist = 3
        My.Settings.ciTitle = 4
        My.Settings.ciFileType = 5
        My.Settings.ciTitleFormat = 6
        My.Settings.ciSize = 7
        My.Settings.ciFullPath = 8

        My.Settings.FontSize = 8
    End Sub

    ''' <summary>
    ''' Empties the top level of PlayPath, ZipPath and UnZipPath in turn and leaves their subfolders
    ''' alone. Each folder must already exist, because DirectoryInfo.GetFiles throws on a missing
    ''' folder and nothing here catches that.
    ''' </summary>
    Friend Sub ClearTempFolders()
        Dim FI As FileInfo
        Dim DI As New DirectoryInfo(PlayPath)
        Dim FA As FileInfo() = DI.GetFiles("*.*", SearchOption.TopDirectoryOnly)

        For Each FI In FA
            ' Clears only the read-only bit and keeps the other attributes, because deleting a
            ' read-only file fails.
            SetAttr(FI.FullName, GetAttr(FI.FullName) And Not FileAttribute.ReadOnly)
        Next

        ' The file list is read again, and Kill runs only when files remain, because Kill with a
        ' wildcard raises an error when nothing matches; any other delete failure is ignored.
        If DI.GetFiles.GetLength(0) > 0 Then
            Try : Kill(PlayPath & "\*.*") : Catch ex As Exception : End Try
        End If

        DI = New DirectoryInfo(ZipPath)
        FA = DI.GetFiles("*.*", SearchOption.TopDirectoryOnly)

        For Each FI In FA
            SetAttr(FI.FullName, GetAttr(FI.FullName) And Not FileAttribute.ReadOnly)
        Next

        If DI.GetFiles.GetLength(0) > 0 Then
            Try : Kill(ZipPath & "\*.*") : Catch ex As Exception : End Try
        End If

        DI = New DirectoryInfo(UnZipPath)
        FA = DI.GetFiles("*.*", SearchOption.TopDirectoryOnly)

        For Each FI In FA
            SetAttr(FI.FullName, GetAttr(FI.FullName) And Not FileAttribute.ReadOnly)
        Next

        If DI.GetFiles.GetLength(0) > 0 Then
            Try : Kill(UnZipPath & "\*.*") : Catch ex As Exception : End Try
        End If
    End Sub

    ''' <summary>
    ''' Hands a file to the program the shell associates with it, as frmActivate hands its addresses
    ''' to cmd's start. The empty quotes are start's window title, so a path with spaces stays whole.
    ''' </summary>
    Friend Sub ShellOpen(ByVal FilePath As String)
        Shell("cmd /C start """" """ & FilePath & """", AppWinStyle.Hide)
    End Sub

    ''' <summary>
    ''' Reads the old version's config file into My.Settings, one Name=Value line a setting, and
    ''' renames it so that it is read only once. A line that names no setting, or whose value
    ''' doesn't fit the setting's type, is skipped.
    ''' </summary>
    Friend Sub LoadOldConfigAndDeleteFile()
        For Each sLine As String In File.ReadAllLines(ConfigPath)
            Dim iEq As Integer = InStr(sLine, "=")
            Try
                Dim sName As String = Trim(Mid(sLine, 1, iEq - 1))
                My.Settings(sName) = Convert.ChangeType(Trim(Mid(sLine, iEq + 1)), My.Settings.Properties(sName).PropertyType)
            Catch ex As Exception
            End Try
        Next
        My.Settings.Save()

        File.Delete(ConfigPath & ".old")
        Rename(ConfigPath, ConfigPath & ".old")
    End Sub

End Module
