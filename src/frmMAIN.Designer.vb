Partial Class frmMAIN
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ugTitles As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents menuOpenFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdActivate As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuViewGrid As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuViewFileName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewDiscID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewFileType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewTitleFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewFullPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFontSize10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuTools As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuViewCP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuGridDefaultSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSearchFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuStopSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelProgress As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cmdCancelProgress As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmSort As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmSortAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortTA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortATD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortTAD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timerSortCheck As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblVisible As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSelected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuViewSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMode As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuEditMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuKJMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmChangeArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmCommitCP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmExportSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmExportConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscIDLeft1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscIDLeft2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmChangeDiscIDEntire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmShift As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCopyFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMoveFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapDT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmShiftLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAppend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaThe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCorrectSingleDigitTracks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmFolderNameExtract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForceAutoCapitaliztionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForceALLCAPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTrim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtistToStraight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtistReverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheAddToArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheAddToTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheRemoveFromArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheRemoveFromTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaAAddToArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaAAddToTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaARemoveFromArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaARemoveFromTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceALLCAPSArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceALLCAPSTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMP3IDTagsWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMoveField As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceLowerCaseArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceLowerCaseTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMP3IDTagsRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpSearch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdDiscIDSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdArtistSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ulSearch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdTitleSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuiCroons As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmShiftRight As System.Windows.Forms.ToolStripMenuItem
End Class
