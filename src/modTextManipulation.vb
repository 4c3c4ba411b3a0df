''' <summary>
''' Text helpers for cleaning artist and title strings; all positions use the 1-based Mid and InStr
''' functions.
''' </summary>
Friend Module modTextManipulation

    ''' <summary>
    ''' Strips a leading "The " and a trailing ", The", ", The " or ", A", in that order, then
    ''' trims. For example, "Gambler, The" becomes "Gambler" and "Day in the Life, A" becomes "Day
    ''' in the Life".
    ''' </summary>
    Public Function GBCleanTitle(ByVal Title As String) As String
        'REMOVES ARTICLES AT START AND END PLUS PUNCTUATION FOR TITLES

        'REMOVE FIRST ARTICLE
        If Len(Title) > 3 Then
            If Mid(Title, 1, 4) = "The " Then
                Title = Mid(Title, 5, Len(Title) - 4)
            End If
        End If

        'REMOVE LAST ARTICLE, COMMA, AND PREV. SPACE
        'CHECK FOR LAST 5 CHARACTERS BEING ", The"
        If Len(Title) > 5 Then
            ' The length must exceed 5, so a title that is exactly ", The" is left as it is.
            If Mid(Title, Len(Title) - 4, 5) = ", The" Then
                Title = Mid(Title, 1, Len(Title) - 5)
                Title = Trim(Title)
            End If
        End If

        'REMOVES LAST ARTICLE,COMMA,PREV. SPACE, IN CASE THERE IS A SPACE AFTER THE REMAINING COMMA
        'CHECK FOR LAST 6 CHARACTERS BEING ", The "
        If Len(Title) > 6 Then
            If Mid(Title, Len(Title) - 5, 6) = ", The " Then
                Title = Mid(Title, 1, Len(Title) - 6)
                Title = Trim(Title)
            End If
        End If

        ' NOW TAKE CARE OF REMOVING A HANGING A
        If Len(Title) > 3 Then
            If Mid(Title, Len(Title) - 2, 3) = ", A" Then
                Title = Mid(Title, 1, Len(Title) - 3)
                Title = Trim(Title)
            End If
        End If

        Return Trim(Title)
    End Function

    ''' <summary>
    ''' Removes "The " at the start and ", The" at the end like GBCleanTitle, but without the ", A"
    ''' and trailing-space checks, then flips "Last, First". For example, "Cash, Johnny" becomes
    ''' "Johnny Cash".
    ''' </summary>
    Public Function GBCleanArtist(ByVal Artist As String) As String
        'REMOVES ARTICLES AT START AND END PLUS PUNCTUATION FOR ARTISTS
        'SWITCHES LAST AND FIRST NAMES AND REMOVES THE COMMA IN BETWEEN 

        'REMOVE FIRST ARTICLE
        If Len(Artist) > 3 Then
            If Mid(Artist, 1, 4) = "The " Then
                Artist = Mid(Artist, 5, Len(Artist) - 4)
            End If
        End If

        'REMOVE LAST ARTICLE, COMMA, AND PREV. SPACE
        'CHECK FOR LAST 5 CHARACTERS BEING ", The"
        If Len(Artist) > 5 Then
            If Mid(Artist, Len(Artist) - 4, 5) = ", The" Then
                Artist = Mid(Artist, 1, Len(Artist) - 5)
                Artist = Trim(Artist)
            End If
        End If
        Return CommaFlipEntireArtist(Artist)
    End Function

    ''' <summary>
    ''' Splits at the first "&amp;" only and flips each side, so "Cash, Johnny &amp; Carter, June"
    ''' becomes "Johnny Cash &amp; June Carter"; any later "&amp;" stays inside the second half.
    ''' </summary>
    Public Function CommaFlipEntireArtist(ByVal Artist As String) As String
        'COMMA FLIPS ENTIRE ARTIST
        'CHECK FOR ARTISTS WITH '&' AND HANDLE IF IT EXISTS
        If InStr(Artist, "&") > 0 Then
            Dim S As String = Trim(Mid(Artist, 1, InStr(Artist, "&") - 1))
            Dim S2 As String = Trim(Mid(Artist, InStr(Artist, "&") + 1, Len(Artist) - InStr(Artist, "&")))
            Artist = CommaFlipArtist(S) & " & " & CommaFlipArtist(S2)
        Else
            Artist = CommaFlipArtist(Artist)
        End If

        Return Trim(Artist)
    End Function

    Private Function CommaFlipArtist(ByVal Name As String) As String
        'SWITCHES LAST AND FIRST NAMES AND REMOVES THE COMMA IN BETWEEN

        If InStr(Name, ",") > 0 Then
            Dim I As Integer, J As Integer
            For I = 1 To Len(Name)
                If Mid(Name, I, 1) = "," Then J = I : Exit For
            Next I
            ' The text after the first comma moves to the front, so "Brooks, Garth" gives "Garth
            ' Brooks"; a later comma stays in the moved part.
            Dim S As String = Trim(Mid(Name, J + 1))
            Dim S2 As String = Trim(Mid(Name, 1, J - 1))
            Name = S & " " & S2
            Return Name
        Else
            Return Name
        End If
    End Function

    ''' <summary>
    ''' Moves the first word behind the second as ", word". "Johnny Cash" gives I1=7 and I2=12, so
    ''' the result is "Cash, Johnny". "Garth Brooks Band" gives I1=6 and I2=13, so the result is
    ''' "Brooks, Garth Band".
    ''' </summary>
    Public Function CommaFlipReverseFirstTwoWords(ByVal Artist As String) As String
        'REVERSES THE FIRST TWO WORDS IN AN ARTIST
        Dim I As Integer
        Dim I1 As Integer
        Dim I2 As Integer
        Dim NumSpaces As Integer

        I1 = 0
        I2 = 0

        NumSpaces = 0
        Dim S As String = ""
        'FINDS THE 1ST AND 2ND SPACE
        For I = 1 To Artist.Length
            If Mid(Artist, I, 1) = " " Then
                NumSpaces = NumSpaces + 1
                If NumSpaces = 1 Then I1 = I
                If NumSpaces = 2 Then
                    I2 = I
                    Exit For
                End If
            End If
            ' If only one space has been seen by the last character, I2 is set one past the end,
            ' so the second word runs to the end of the string.
            If I = Artist.Length Then I2 = I + 1


            ' A single word with no spaces is returned unchanged.
            If I = Artist.Length And NumSpaces = 0 Then
                CommaFlipReverseFirstTwoWords = Artist
                GoTo SkipRevFirstTwo
            End If

        Next I
        S = Mid(Artist, 1, I1 - 1)
        Artist = Mid(Artist, I1 + 1, I2 - I1 - 1) & ", " & S & Mid(Artist, I2, Artist.Length - I2 + 1)

        CommaFlipReverseFirstTwoWords = Artist

SkipRevFirstTwo:
    End Function

    'CLEANS ALL DUPLICATE SPACES
    Public Function RemoveExtraSpaces(ByVal SS As String) As String


        ' One Replace pass can leave doubles, because four spaces become two, so it repeats until
        ' none remain.
        Do Until InStr(SS, "  ") = 0
            SS = Replace(SS, "  ", " ")
        Loop
        Return SS
    End Function

    ''' <summary>
    ''' Makes text safe inside a quoted LIKE literal of a DataView filter: LIKE wildcards are
    ''' bracketed and quotes doubled, so "C:\K[1]\Bob's" becomes "C:\K[[]1[]]\Bob''s".
    ''' </summary>
    Public Function EscapeLikeText(ByVal Text As String) As String
        Dim Escaped As New System.Text.StringBuilder
        For Each ch As Char In Text
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                Escaped.Append("[").Append(ch).Append("]")
            ElseIf ch = "'"c Then
                Escaped.Append("''")
            Else
                Escaped.Append(ch)
            End If
        Next
        Return Escaped.ToString()
    End Function

    Public Function TrimTo30(ByVal S As String) As String
        If S.Length <= 30 Then Return S
        Return Mid(S, 1, 30)
    End Function

End Module
