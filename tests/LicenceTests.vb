''' <summary>Licence entry and the web link.</summary>
Public Class LicenceTests
    ''' <summary>
    ''' xUnit builds a new class instance for every test, so Frm() is called again before each one.
    ''' </summary>
    Private ReadOnly f As Global.EnjoyAlbum.FrmMain = Frm()

    <Fact>
    Public Sub AWrongCodeIsRefusedAndTheProgramStaysATrial()
        Ui(Sub() f.TextBox5.Text = "wrong-code")
        Dim strMessage As String = ""
        ' The refusal comes as a modal message, so the dialog callback reads its text and closes
        ' it; only then can the click return.
        UiModal(Sub() Raise(f.Button9, "OnClick", EventArgs.Empty), Sub(dlg) strMessage = CloseMessage(dlg))
        Assert.Contains("ライセンスコードが違います。", strMessage)
        ' A refused code must leave no ParamRoot.dat beside the program, keep gstrLicense at "00"
        ' and keep the trial marker in the title.
        Assert.False(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "ParamRoot.dat")))
        Assert.Equal("00", f.gstrLicense)
        Assert.Contains("評価版", Ui(Function() f.Text))
    End Sub

    <Fact>
    Public Sub TheLinkHandsItsAddressToXdgOpen()
        ' A stand-in xdg-open, first on the PATH, writes down what it was handed.
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "xdg" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Dim strLog As String = IO.Path.Combine(strDir, "opened")
        IO.File.WriteAllText(IO.Path.Combine(strDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & strLog & vbLf)
        ' Waiting for chmod makes sure the script is executable before the click can look it up.
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(strDir, "xdg-open")).WaitForExit()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the temporary folder before the old PATH makes an xdg-open lookup find this
        ' script first.
        Environment.SetEnvironmentVariable("PATH", strDir & ":" & strPath)
        Try
            Raise(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Ui(Function() f.LinkLabel1.Links(0))))
            ' The opener runs as a separate process, so the log is polled up to 100 times at 100
            ' ms, about ten seconds in all.
            For i As Integer = 1 To 100
                If IO.File.Exists(strLog) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://www.photo-soft.example/", IO.File.ReadAllText(strLog).Trim())
        Finally
            ' Restoring PATH in Finally keeps the script off the search path for later tests, even
            ' when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try
    End Sub
End Class
