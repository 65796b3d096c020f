''' <summary>
''' One test a job of LicenseRequest, through its own form and module as its start joins them: the
''' form shown, its buttons clicked.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Shows a fresh form, so each test starts from the state the form sets up on load; the caller
    ''' disposes it.
    ''' </summary>
    Private Shared Function ShowForm() As LicenseRequestForm
        Dim form As New LicenseRequestForm
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub ShowsThisMachinesLockingCodesCentred()
        Using form = ShowForm()
            Assert.Matches("^3010-\w+$", form.txt3010.Text)
            Assert.Matches("^2008-\w+$", form.txt2008.Text)
            Assert.Equal("Click on one of the above to copy locking code.", form.lblErr1.Text)
            ' The 3010 code combines the UUID, CPU and Ethernet criteria, so it must equal
            ' LockingInfo for that selector with the prefix added.
            Assert.Equal(form.txt3010.Text, "3010-" & LockingInfo(VLS_LOCK_UUID Or VLS_LOCK_CPU_INFO Or VLS_LOCK_ETHERNET))
            ' Integer division halves the spare width, and the one-pixel range allows for rounding
            ' when that width is odd.
            Dim centredLeft As Integer = (Screen.PrimaryScreen.WorkingArea.Width - form.Width) \ 2
            Assert.InRange(form.Left, centredLeft - 1, centredLeft + 1)
        End Using
    End Sub

    <Fact>
    Public Sub RadioButtonCopiesItsWholeCode()
        Using form = ShowForm()
            ' Clicking a radio button enables only its own box and copies that box's whole text to
            ' the clipboard.
            form.rb2008.PerformClick()
            Assert.True(form.txt2008.Enabled)
            Assert.False(form.txt3010.Enabled)
            Assert.False(form.txtUSB.Enabled)
            Assert.Equal(form.txt2008.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub UsbKeyCodeOnlyWithAKeyAttached()
        Using form = ShowForm()
            ' With LICENSEREQUEST_USB_KEY unset, reading the key criterion throws, so the form
            ' shows this message and disables the USB option.
            Assert.Equal("Key not attached or Key Driver not installed.", form.txtUSB.Text)
            Assert.False(form.rbUSB.Enabled)
        End Using
        Environment.SetEnvironmentVariable("LICENSEREQUEST_USB_KEY", "KEY-1")
        Try
            Using form = ShowForm()
                form.rbUSB.PerformClick()
                Assert.Matches("^80-\w+$", form.txtUSB.Text)
                Assert.Equal(form.txtUSB.Text, Clipboard.GetText())
            End Using
        Finally
            ' Clearing the variable in Finally keeps later tests from seeing an attached key, even
            ' when an assertion fails.
            Environment.SetEnvironmentVariable("LICENSEREQUEST_USB_KEY", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub OkClosesTheWindow()
        Dim form = ShowForm()
        form.cmdOK.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub MissingLibraryIsNotLoaded()
        Dim hDLL As Integer = -1
        Initialize()
        Assert.EndsWith("\", ExecutableFilePath)
        ' A library that cannot be loaded returns False and sets the handle to zero, replacing the
        ' -1 set above.
        Assert.False(LoadDLL("missing.dll", hDLL, True))
        Assert.Equal(0, hDLL)
    End Sub

    <Fact>
    Public Sub LockCodeThatCannotBeHadIsEmpty()
        ' Selector 0 names no criterion, so no lock code can be made and an empty string is
        ' expected.
        Assert.Equal("", LockingInfo(0))
    End Sub
End Class
