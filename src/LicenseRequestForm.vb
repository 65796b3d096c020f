''' <summary>
''' Shows the machine's locking codes for a license request and lets the user copy one to the
''' clipboard. On load it sets up the module paths and loads the two native RMS libraries from the
''' executable directory. It then asks LockingInfo for three codes with different selectors and
''' fills one text box and radio button for each code. A code that cannot be obtained disables its
''' controls, and the OK button frees the library handles stored by LoadDLL before closing.
''' </summary>
Friend Class LicenseRequestForm
    Private Sub LicenseRequestForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s3010 As String = ""
        Dim s2008 As String = ""
        Dim sUSB As String = ""

        ' Must run before LoadDLL so that the libraries are looked up in the executable's
        ' directory.
        Initialize()

        ' A missing library ends the application at once; unless told to be silent, LoadDLL has
        ' already named the file that was not found.
        If Not LoadDLL("lsapiw32.dll", hlSafeNetdll) Then
            FreeLibrary(hlSafeNetdll)
            End
        End If

        If Not LoadDLL("SentinelRMSCore.dll", hlRMSdll) Then
            FreeLibrary(hlRMSdll)
            End
        End If

        Try
            CenterForm(Me)
            ' Every code box and radio button starts cleared, and a box is enabled only when its
            ' code is chosen in rbCode_Click.
            txt3010.Enabled = False
            txt2008.Enabled = False
            txtUSB.Enabled = False
            rb3010.Checked = False
            rb2008.Checked = False
            rbUSB.Checked = False
            lblErr1.Visible = False
            lblerr2.Visible = False

            ' Selector 12304 (UUID, CPU info and Ethernet) gives the 3010 code and 8200 (UUID and
            ' hostname) gives the 2008 code; an empty string means LockingInfo failed.
            s3010 = LockingInfo(VLS_LOCK_UUID Or VLS_LOCK_CPU_INFO Or VLS_LOCK_ETHERNET)
            s2008 = LockingInfo(VLS_LOCK_UUID Or VLS_LOCK_HOSTNAME)

            If s3010 = "" Then
                txt3010.Enabled = False
                txt3010.Text = "Error - Locking Code not found."
                rb3010.Enabled = False
                lblErr1.Visible = False
                lblerr2.Visible = False
            Else
                txt3010.Text = "3010-" & s3010
            End If
            If s2008 = "" Then
                txt2008.Enabled = False
                txt2008.Text = "Error - Locking Code not found."
                rb2008.Enabled = False
            Else
                txt2008.Text = "2008-" & s2008  'locking info
            End If

            ' When both codes are missing, both error labels are shown; otherwise lblErr1 is
            ' reused for the copy instruction.
            If s2008 = "" And s3010 = "" Then
                lblErr1.Visible = True
                lblerr2.Visible = True
            Else
                lblErr1.Visible = True
                lblErr1.Text = "Click on one of the above to copy locking code."
            End If

            ' LockingInfo does not show errors for this selector, so an absent key simply gives an
            ' empty string here.
            sUSB = LockingInfo(VLS_LOCK_PORTABLE_SERV)

            If sUSB = "" Then
                txtUSB.Enabled = False
                txtUSB.Text = "Key not attached or Key Driver not installed."
                rbUSB.Enabled = False
            Else
                txtUSB.Text = "80-" & sUSB
            End If

        Catch ex As Exception
            ' Any unexpected failure while filling the form is reported and then ends the
            ' application.
            MessageBox.Show(ex.Message, "License Request Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Releases the handles obtained in LicenseRequestForm_Load.
        FreeLibrary(hlSafeNetdll)
        FreeLibrary(hlRMSdll)
        Close()
    End Sub

    ''' <summary>
    ''' Shared by all three radio buttons; only the checked button's box is enabled, and its whole
    ''' text, prefix included, is copied to the clipboard.
    ''' </summary>
    Private Sub rbCode_Click(sender As Object, e As EventArgs) Handles rbUSB.Click, rb2008.Click, rb3010.Click
        If rb3010.Checked Then
            txt3010.Enabled = True
            txt2008.Enabled = False
            txtUSB.Enabled = False
            txt3010.SelectAll()
            Clipboard.SetText(txt3010.SelectedText)
        ElseIf rb2008.Checked Then
            txt3010.Enabled = False
            txt2008.Enabled = True
            txtUSB.Enabled = False
            txt2008.SelectAll()
            Clipboard.SetText(txt2008.SelectedText)
        ElseIf rbUSB.Checked Then
            txt3010.Enabled = False
            txt2008.Enabled = False
            txtUSB.SelectAll()
            txtUSB.Enabled = True
            Clipboard.SetText(txtUSB.SelectedText)
        End If

    End Sub
End Class
