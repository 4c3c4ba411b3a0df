''' <summary>
''' A title format is stored as its index in the title-format lists of frmImportTitles and
''' frmExport, so the values follow that order.
''' </summary>
Friend Enum TitleFormats
    MP3G_Standard = 0
    MP3G_Baltimore = 1
    MP3G_ATD = 2
    MP3G_DTA = 3
    MP3_AT = 4
    MP3_TA = 5
    MP3G_D_AT = 6
    MP3G_TAD = 7
End Enum

''' <summary>
''' frmExport's file-type index (0 Unzipped, 1 Zipped) is compared with and cast to this type, so
''' MP3G and MP3GZIP come first.
''' </summary>
Friend Enum FileTypes
    MP3G = 0
    MP3GZIP = 1
    MP3
    AVI
    BIN
    DAT
    DIVX
    FLAC
    FLV
    GVI
    KAR
    KFN
    KMF
    KOK
    MID
    MP4
    MP4A
    MPEG
    OTS
    RA
    VOB
    WAV
    WMA
    WMV
End Enum

''' <summary>
''' The file processing commands that ProcessFiles runs and RepeatCommand repeats.
''' </summary>
Friend Enum FPTs
    None = 0
    AppendText
    ChangeArtist
    ChangeDiscID_1Dash
    ChangeDiscID_2Dash
    ChangeDiscID_Entire
    ChangeTitle
    CommaAAddToArtist
    CommaAAddToTitle
    CommaADeleteFromArtist
    CommaADeleteFromTitle
    CommaFlipArtistReverse
    CommaFlipArtistStraight
    CommaTheAddToArtist
    CommaTheAddToTitle
    CommaTheDeleteFromArtist
    CommaTheDeleteFromTitle
    CommitCPChanges
    Convert
    Copy
    CorrectSingleDigitTracks
    Delete
    Edit
    Export
    FolderNameExtract
    ForceALLCAPSArtist
    ForceALLCAPSTitle
    ForceCapsArtist
    ForceCapsBoth
    ForceCapsTitle
    ForceLowerCaseArtist
    ForceLowerCaseTitle
    MP3IDTagsRead
    MP3IDTagsWrite
    Move
    MoveField
    Play
    Replace
    ShiftLeft
    ShiftRight
    SplitField
    SwapAD
    SwapAT
    SwapTD
    Trim
End Enum
