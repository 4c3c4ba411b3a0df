Imports System.IO

''' <summary>
''' The licence state and the program's calls to the licence web service. Licensed holds only after
''' KeyCheckV3 has found a valid key file and the service has confirmed it; otherwise the program
''' runs in trial mode. A key belongs to one exact, case-sensitive name (ValidateKey), and the key
''' file beside the program holds the name, the key, the computer and the expiry the service gave.
''' </summary>
Friend Module modWebServices

    Friend Licensed As Boolean
    Friend LicensedTo As String
    Friend LicenseKey As Integer
    Friend KeyFilePath As String = Application.StartupPath & "\GARRONO.key"

    ''' <summary>
    ''' The key of a name is a checksum of its characters, kept in the six-digit range, so a key of
    ''' 0 (an empty box) never passes. An empty name has no key.
    ''' </summary>
    Friend Function ValidateKey(ByVal Name As String, ByVal Key As Integer) As Boolean
        If Name = "" Then Return False
        Dim Sum As Integer = 0
        For Each c As Char In Name
            Sum = (Sum * 31 + AscW(c)) Mod 900000
        Next
        Return Key = Sum + 100000
    End Function

    ''' <summary>
    ''' The request for the service with the product and this computer filled in; the caller sets
    ''' KeyName.
    ''' </summary>
    Friend Function GetOAL() As com.calletix.objActivateLicenseV3
        Dim objOAL As New com.calletix.objActivateLicenseV3
        objOAL.ProductID = "GARRONO3"
        objOAL.ComputerName = Environment.MachineName
        Return objOAL
    End Function

    ''' <summary>
    ''' Writes the key file, one value a line: name, key, this computer and the expiry as the
    ''' service returned it (Date.ToBinary). Returns False when the file can't be written.
    ''' </summary>
    Friend Function CreateKey(ByVal Name As String, ByVal Key As Integer, ByVal ExpDateBin As Long) As Boolean
        Try
            File.WriteAllLines(KeyFilePath, New String() {Name, Key.ToString, Environment.MachineName, ExpDateBin.ToString})
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Holds only for a key file whose name and key ValidateKey accepts, written on this computer
    ''' and read before its expiry; a missing or unreadable file fails. When it holds, LicensedTo
    ''' and LicenseKey are taken from it.
    ''' </summary>
    Friend Function IsKeyFileValid() As Boolean
        Try
            Dim Lines() As String = File.ReadAllLines(KeyFilePath)
            If ValidateKey(Lines(0), CInt(Lines(1))) And Lines(2) = Environment.MachineName And Now < Date.FromBinary(CLng(Lines(3))) Then
                LicensedTo = Lines(0)
                LicenseKey = CInt(Lines(1))
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Called at form load. The program is licensed only when the key file is valid and the
    ''' service confirms the licence of that name on this computer (it answers 1); a service that
    ''' can't be reached confirms nothing, and the program stays in trial mode.
    ''' </summary>
    Friend Sub KeyCheckV3()
        Licensed = False
        If Not IsKeyFileValid() Then Return
        Dim objOAL As com.calletix.objActivateLicenseV3 = GetOAL()
        objOAL.KeyName = LicensedTo
        Try
            Dim objWebService As New com.calletix.WebServices
            objWebService.Timeout = 20000  '20 seconds
            Licensed = (objWebService.KeyCheckV3(objOAL) = 1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called in Sub Main before any form. Asks the service for the newest version and, when it is
    ''' newer than this one, offers to open the web site to download it. Says nothing when the
    ''' service can't be reached.
    ''' </summary>
    Friend Sub VersionCheck()
        Try
            Dim objWebService As New com.calletix.WebServices
            objWebService.Timeout = 20000  '20 seconds
            Dim VI As com.calletix.VersionInfo = objWebService.VersionCheck("GARRONO3")
            If New Version(VI.Version) > New Version(Application.ProductVersion) Then
                If MsgBox("Version " & VI.Version & " is available; this is version " & Application.ProductVersion & "." & vbCrLf & vbCrLf & "Open the web site to download it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "New Version") = MsgBoxResult.Yes Then
                    Shell("cmd /C start http://www.Calletix.com", AppWinStyle.Hide)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
