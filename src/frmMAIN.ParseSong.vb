Imports Infragistics.Win.UltraWinGrid
Imports System.Web
Imports System.Security.Cryptography
Imports Infragistics.Win

Partial Public Class frmMAIN

#Region "  Fields  "


#End Region

#Region "  Utility Methods  "

    ''' <summary>
    ''' Returns the name built by AssembleFileName. It also leaves the parsed parts in sDiscID,
    ''' sArtist and sTitle, and moves X.
    ''' </summary>
    Private Function ParseSong(ByVal TF As TitleFormats, ByVal FileNameMinusExt As String) As String

        Dim R As String = FileNameMinusExt

        ' FormatCheck and every later search see spaces, not underscores, so "SC01_Song" is
        ' scanned as "SC01 Song".
        R = Replace(R, "_", " ")

        Dim F As Integer = FormatCheck(R)

        If F = 0 Then
            sTitle = R
            sArtist = "!"
            sDiscID = "!"
        Else

            ' Every cut skips a separator by this length; " - " gives 3.
            iSL = sSeparator.Length

            Try

                Select Case TF

                    Case TitleFormats.MP3G_Standard

                        If F = 1 Then
                            X = InStr(R, " ", CompareMethod.Text)
                            If X = 0 Then
                                sTitle = R
                                sArtist = "!"
                                sDiscID = "!"
                            Else
                                ' When the first space begins the separator, the part before it is
                                ' the disc. For "SC01 - Song" with " - ", X is 5, so the disc is
                                ' "SC01" and the title starts at 5 + 3 = 8, giving "Song".
                                If Mid(R, X, iSL) = sSeparator Then
                                    sDiscID = Mid(R, 1, X - 1)
                                    sTitle = Mid(R, X + iSL, Len(R) - (X + iSL - 1))
                                    sArtist = "!"
                                Else
                                    sDiscID = Mid(R, 1, X - 1)
                                    R = Mid(R, X + 1, Len(R) - X)
                                    X = iSP(1) - X
                                    sArtist = Mid(R, 1, X - 1)
                                    sTitle = Mid(R, X + iSL)
                                End If
                            End If
                        ElseIf iSL > 1 Then
                            ' If iSP gives 5 and 14 for "SC01 - Artist - Song", the parts are
                            ' "SC01", Mid(8, 6) = "Artist" and Mid(17) = "Song".
                            sDiscID = Mid(R, 1, iSP(1) - 1)
                            sArtist = Mid(R, iSP(1) + iSL, (iSP(2) - (iSP(1) + iSL)))
                            sTitle = Mid(R, iSP(2) + iSL)
                        Else

                            ' Separators here are at most one character long. With F = 2 the scan
                            ' stops at the second separator: "SC-01-Song" stops at X = 6, giving
                            ' disc "SC-01" and title "Song". If there are fewer separators, X ends
                            ' past the text, the length passed to Mid goes negative, and the Catch
                            ' takes over.
                            If F = 2 Then

                                Dim SC As Integer = 0

                                For X = 1 To Len(R)
                                    If Mid(R, X, iSL) = sSeparator Then
                                        SC += 1
                                        If SC = 2 Then Exit For
                                    End If
                                Next

                                sDiscID = Mid(R, 1, X - 1)
                                R = Mid(R, X + iSL, Len(R) - (X + iSL - 1))
                                sTitle = R
                                sArtist = "!"

                            End If

                            ' The scan stops at separator F - 1, so the disc keeps the earlier
                            ' separators. With F = 3, "AB-01-Art-Song" gives disc "AB-01" and
                            ' leaves R as "Art-Song". The next scan, which starts at 2, splits
                            ' that into "Art" and "Song".
                            If F = 3 Or F = 4 Then

                                Dim SC As Integer = 0

                                For X = 1 To Len(R)
                                    If Mid(R, X, iSL) = sSeparator Then
                                        SC += 1
                                        If SC = F - 1 Then Exit For
                                    End If
                                Next

                                sDiscID = Mid(R, 1, X - 1)
                                R = Mid(R, X + iSL, Len(R) - (X + iSL - 1))

                                For X = 2 To Len(R) - iSL
                                    If Mid(R, X, iSL) = sSeparator Then Exit For
                                Next

                                sArtist = Mid(R, 1, X - 1)
                                sTitle = Mid(R, X + 1)

                            End If

                            ' As with F = 2, the disc keeps one separator. Only the next separator
                            ' splits artist from title, and any later ones stay in the title.
                            If F > 4 Then

                                Dim SC As Integer = 0

                                For X = 1 To Len(R)
                                    If Mid(R, X, iSL) = sSeparator Then
                                        SC += 1
                                        If SC = 2 Then Exit For
                                    End If
                                Next

                                sDiscID = Mid(R, 1, X - 1)
                                R = Mid(R, X + iSL, Len(R) - (X + iSL - 1))

                                For X = 2 To Len(R) - iSL
                                    If Mid(R, X, iSL) = sSeparator Then Exit For
                                Next

                                sArtist = Mid(R, 1, X - 1)
                                sTitle = Mid(R, X + 1)

                            End If

                        End If

                    Case TitleFormats.MP3G_Baltimore

                        If F = 1 Then

                            ' The disc is the text after the last space, found by scanning back
                            ' from the second-to-last character. The rest is split at iSP(1),
                            ' title first and artist second.
                            For X = R.Length - 1 To 2 Step -1
                                If Mid(R, X, 1) = " " Then Exit For
                            Next

                            sDiscID = Mid(R, X + 1, R.Length - X)
                            R = Mid(R, 1, X - 1)

                            X = iSP(1)
                            sTitle = Mid(R, 1, X - 1)
                            sArtist = Mid(R, X + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                            sDiscID = "!"

                        End If

                    Case TitleFormats.MP3G_DTA

                        If F = 2 Then
                            sDiscID = Mid(R, 1, iSP(1) - 1)
                            ' This cut ends just before position iSP(2), where the next separator
                            ' starts.
                            sTitle = Mid(R, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sArtist = Mid(R, iSP(2) + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                            sDiscID = "!"
                        End If

                    Case TitleFormats.MP3G_ATD

                        If F = 2 Then
                            sArtist = Mid(R, 1, iSP(1) - 1)
                            ' Uses the same cuts as the branch above, in the order artist, title,
                            ' disc.
                            sTitle = Mid(R, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sDiscID = Mid(R, iSP(2) + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                            sDiscID = "!"
                        End If

                    Case TitleFormats.MP3G_TAD

                        If F = 2 Then
                            sTitle = Mid(R, 1, iSP(1) - 1)
                            ' Uses the same cuts again, in the order title, artist, disc.
                            sArtist = Mid(R, iSP(1) + iSL, iSP(2) - (iSP(1) + iSL))
                            sDiscID = Mid(R, iSP(2) + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                            sDiscID = "!"
                        End If

                    Case TitleFormats.MP3_AT

                        ' These formats have no disc code, so it is left empty rather than "!".
                        sDiscID = ""

                        If F >= 1 Then
                            ' Only the first separator splits the name, so any later separators
                            ' stay in the title.
                            sArtist = Mid(R, 1, iSP(1) - 1)
                            sTitle = Mid(R, iSP(1) + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                        End If

                    Case TitleFormats.MP3_TA

                        sDiscID = ""

                        If F >= 1 Then
                            sTitle = Mid(R, 1, iSP(1) - 1)
                            sArtist = Mid(R, iSP(1) + iSL)
                        Else
                            sTitle = R
                            sArtist = "!"
                        End If

                    Case TitleFormats.MP3G_D_AT

                        If F = 1 Then
                            ' The title starts just past the separator at iSP(1). The artist part
                            ' is then split at its first space from position 2.
                            ' "SC01 Artist - Song" gives "SC01", "Artist" and "Song".
                            X = iSP(1)
                            sArtist = Mid(R, 1, X - 1)
                            sTitle = Mid(R, X + iSL)
                            For X = 2 To sArtist.Length - 1
                                If Mid(sArtist, X, 1) = " " Then Exit For
                            Next
                            sDiscID = Mid(sArtist, 1, X - 1)
                            sArtist = Mid(sArtist, X + 1)
                        Else
                            sTitle = R
                            sArtist = "!"
                            sDiscID = "!"
                        End If

                End Select

            Catch ex As Exception

                ' Some branches shorten R before they fail, so the title is whatever R held at
                ' that moment.
                sDiscID = "!"
                sArtist = "!"
                sTitle = R

            End Try

        End If

        ' The "!" markers pass through these calls unchanged.
        sDiscID = UCase(Trim(sDiscID))
        sArtist = Trim(sArtist)
        sTitle = Trim(sTitle)

        If My.Settings.AutoCaps Then
            AutoCapitalize(sArtist)
            AutoCapitalize(sTitle)
        End If

        ' The disc code is never auto-capitalized, as it is already upper case.
        ParseSong = AssembleFileName(TF, sArtist, sTitle, sDiscID)

    End Function

#End Region

End Class
