Imports System.IO

''' <summary>
''' Handles licence activation and release. Load calls CheckLicenseStatus, which sets up the
''' controls from the shared Licensed, LicensedTo and LicenseKey values. The Activate and Remove
''' License buttons disable the form and call DoActivation or DoDeActivation. Each of these logs
''' every step to txtProgress and returns False at the first step that fails. On success the form is
''' disposed; on failure it is enabled again so the user can read and copy the log.
''' </summary>
Friend Class frmActivate

    Private Sub frmActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CheckLicenseStatus()
    End Sub
    ''' <summary>
    ''' This runs every time the form gains focus, so focus always returns to the name box with
    ''' nothing selected.
    ''' </summary>
    Private Sub frmActivate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtName.Focus()
        txtName.DeselectAll()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing before disposing raises FormClosed, on which Mono enables the main window again.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the start command in a hidden command shell, which passes the address to the system's
    ''' default handler.
    ''' </summary>
    Private Sub llWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWebSite.LinkClicked
        Shell("cmd /C start http://www.Calletix.com/ProductRegistration.aspx?productid=GARRONO3", AppWinStyle.Hide)
    End Sub
    Private Sub llSLA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSLA.LinkClicked
        Shell("cmd /C start http://www.Calletix.com/SoftwareLicenseAgreement.aspx", AppWinStyle.Hide)
    End Sub
    ''' <summary>
    ''' Trim strips spaces from both fields. Val reads only the key's leading digits, so "123x4"
    ''' gives 123 and an empty box gives 0. Only a name and key pair accepted by ValidateKey reaches
    ''' the online service.
    ''' </summary>
    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Dim Name As String, Key As Integer
        Name = Trim(txtName.Text)
        Key = Val(Trim(txtKey.Text))
        If modWebServices.ValidateKey(Name, Key) = True Then
            ' Disabling the whole form blocks a second click while DoActivation makes its blocking
            ' web calls.
            Me.Enabled = False
            If Me.DoActivation(Name, Key) = True Then
                MsgBox("Activation Complete", MsgBoxStyle.Information, "Success")
                Me.Close()
                Me.Dispose()
            Else
                MsgBox("Activation failed" & vbCrLf & vbCrLf & "Click OK for details.  You may want to copy the contents of the details and send them to Calletix for review to help resolve the problem.", MsgBoxStyle.Critical, "Error")
                ' The form stays open with the progress log visible, so the details can be read or
                ' copied.
                Me.Enabled = True
            End If
        Else
            MsgBox("Activation Failed" & vbLf & vbLf & "Invalid registration information entered.  Make sure the registration information is entered exactly as it was sent to you.  It is case sensitive.", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Nothing is checked locally here. When licensed, CheckLicenseStatus has already filled both
    ''' boxes read-only with the stored name and key.
    ''' </summary>
    Private Sub cmdRemoveLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLicense.Click
        Dim Name As String
        Dim Key As Integer

        If MsgBox("Are you sure you want to remove the software license?" & vbCrLf & vbCrLf & "Removing the license will free up one license for use on another computer, but return this copy of the software back to trial mode.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
            Name = Trim(txtName.Text)
            Key = Val(Trim(txtKey.Text))

            Me.Enabled = False
            If DoDeActivation(Name, Key) Then
                MsgBox("DeActivation Complete" & vbCrLf & vbCrLf & "License is now available for activation on another machine.", MsgBoxStyle.Information, "Success")
                Me.Close()
                Me.Dispose()
            Else
                MsgBox("DeActivation failed" & vbCrLf & vbCrLf & "Click OK for details.  You may want to copy the contents of the details and send them to Calletix for review to help resolve the problem.", MsgBoxStyle.Critical, "Error")
                Me.Enabled = True
                ' Resets the controls from the shared licence state, because the steps before the
                ' failure may already have deleted the key file.
                CheckLicenseStatus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each entry is wrapped in line breaks, so messages are separated by a blank line, and
    ''' AppendText keeps the newest entry in view.
    ''' </summary>
    Private Sub AddMessage(ByVal Text As String)
        txtProgress.AppendText(vbCrLf & Text & vbCrLf)
    End Sub

    ''' <summary>
    ''' When licensed, shows the stored name and key read-only, hides the purchase link and allows
    ''' only removal. Otherwise it clears both boxes and allows only activation. Both branches set
    ''' every control, so calling it again after a failure always leaves a consistent layout.
    ''' </summary>
    Private Sub CheckLicenseStatus()
        If Licensed = True Then
            txtName.Text = LicensedTo
            txtName.ReadOnly = True
            txtKey.Text = LicenseKey
            txtKey.ReadOnly = True
            lblNotLicensed.Visible = False
            llWebSite.Visible = False
            lblAlreadyActivated.Visible = True
            cmdActivate.Enabled = False
            cmdRemoveLicense.Enabled = True
        Else
            txtName.Text = ""
            txtName.ReadOnly = False
            txtKey.Text = ""
            txtKey.ReadOnly = False
            lblNotLicensed.Visible = True
            llWebSite.Visible = True
            lblAlreadyActivated.Visible = False
            cmdActivate.Enabled = True
            cmdRemoveLicense.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: connection test, server activation, writing the local key
    ''' file with the expiry the server returned, reading the file back, then confirming to the
    ''' server. The shared licence fields are set as soon as the file is written, before it is
    ''' checked, so they stay set even if a later step returns False.
    ''' </summary>
    Private Function DoActivation(ByVal Name As String, ByVal Key As Integer) As Boolean
        txtProgress.Text = ""
        txtProgress.Visible = True
        ' Refresh and DoEvents paint the cleared log before the web calls start, because the UI
        ' thread is blocked until this function returns.
        txtProgress.Refresh()
        Application.DoEvents()

        Dim objOAL As com.calletix.objActivateLicenseV3
        objOAL = GetOAL()
        objOAL.KeyName = Name

        Dim RTN As New com.calletix.ReturnMessageV3

        Dim objWebService As New com.calletix.WebServices
        ' The timeout is in milliseconds and applies to each call separately, so three calls in a
        ' row can block for up to about a minute.
        objWebService.Timeout = 20000  '20 seconds

        Try 'test connection
            AddMessage("Testing Connection to web service...")
            RTN = objWebService.ConnectionTestV3
            AddMessage(RTN.Message)
            If Not RTN.Succeeded Then Return False

        Catch ex As System.Exception
            AddMessage(ex.Message)
            Return False
        End Try

        Try 'activate license
            AddMessage("Activating via web service...")
            RTN = objWebService.ActivateLicenseV3(objOAL)
            AddMessage(RTN.Message)

            If Not RTN.Succeeded Then Return False

        Catch ex As System.Exception
            AddMessage(ex.Message)
            Return False
        End Try

        'Got this far, activation succeeded.
        'write the key to a file
        AddMessage("Creating License Key file...")

        ' At this point RTN still holds the reply from ActivateLicenseV3, so ExpDateBin comes from
        ' the activation call and not from the connection test.
        If CreateKey(Name, Key, RTN.ExpDateBin) Then
            'Key created
            AddMessage("License key created")
            Licensed = True
            LicensedTo = Name
            LicenseKey = Key
        Else
            'Key failed
            AddMessage("License key creation failure - Close the program and try turning off UAC (User Account Control) from the User Accounts section of Windows Control Panel.")
            Return False
        End If

        AddMessage("Confirming license key..")
        If IsKeyFileValid() Then
            'Key passed, Now inform the activation server of the activation confirmation.

            AddMessage("Local key is valid")

            Try  'confirm the key

                AddMessage("Informing activation server of confirmation...")

                ' The same product code, the name and the ComputerName from GetOAL are sent here
                ' and again in DeActivateLicenseV3.
                RTN = objWebService.ActivateLicenseConfirmV3("GARRONO3", Name, objOAL.ComputerName)
                AddMessage(RTN.Message)

                If Not RTN.Succeeded Then
                    Return False
                End If

            Catch ex As System.Exception
                AddMessage(ex.Message)
                Return False
            End Try

            Return True 'Activation appears to be one hundred percent successful
        Else 'key invalid somehow.

            'Deactivate
            AddMessage("Error reading key file")
            ' The server has already recorded this activation, so it is released again. The reply
            ' is only logged, and the function returns False whatever the server says.
            AddMessage("Deactivating from license server...")
            Try
                RTN = objWebService.DeActivateLicenseV3("GARRONO3", Name, objOAL.ComputerName)
                AddMessage(RTN.Message)

            Catch ex As System.Exception
                AddMessage(ex.Message)
            End Try

            Return False
        End If

    End Function

    ''' <summary>
    ''' The order is: connection test, delete the local key file, check that it no longer validates,
    ''' then release on the server. If the file still validates, the function returns before the
    ''' server is contacted, so the server activation stays in place.
    ''' </summary>
    Private Function DoDeActivation(ByVal Name As String, ByVal Key As Integer) As Boolean
        txtProgress.Text = ""
        txtProgress.Visible = True
        txtProgress.Refresh()
        Application.DoEvents()

        Dim objOAL As com.calletix.objActivateLicenseV3
        objOAL = GetOAL()
        objOAL.KeyName = Name

        Dim RTN As New com.calletix.ReturnMessageV3
        Dim objWebService As New com.calletix.WebServices
        objWebService.Timeout = 20000  '20 seconds

        Try 'test connection
            AddMessage("Testing Connection to web service...")
            RTN = objWebService.ConnectionTestV3

            AddMessage(RTN.Message)
            If Not RTN.Succeeded Then Return False

        Catch ex As System.Exception
            AddMessage(ex.Message)
            Return False
        End Try

        AddMessage("Deleting license key file...")
        ' File.Delete does not throw when the file is already gone, so a retry after a partial
        ' failure gets past this step.
        File.Delete(KeyFilePath)

        If Not IsKeyFileValid() Then
            AddMessage("Key file deleted")
        Else
            AddMessage("Key file failed to delete")
            Return False
        End If

        AddMessage("Deactivating from license server...")
        Try
            RTN = objWebService.DeActivateLicenseV3("GARRONO3", Name, objOAL.ComputerName)

            AddMessage(RTN.Message)
            ' If the server refuses, the local key file has already been deleted by the time False
            ' is returned.
            Return RTN.Succeeded
        Catch ex As System.Exception
            AddMessage(ex.Message)
            Return False
        End Try

    End Function

End Class
