Imports System.IO

Public Class StartTests

    ''' <summary>
    ''' The start of the unregistered notice that demo mode shows.
    ''' </summary>
    Private ReadOnly Demo As String = "This software is not registered and is running in DEMO mode!"

    <Fact>
    Public Sub StartWithoutOwnerNameRunsInDemoMode()
        ' With no owner name, two messages show: first the request for a user name, then the
        ' unregistered notice.
        Dim shown = Launch()

        Assert.Equal(2, shown.Count)
        Assert.StartsWith("Notice|You must enter a user name", shown(0))
        Assert.StartsWith("UNREGISTERED!|" & Demo, shown(1))
        Assert.False(CoolBeans)
        Assert.Equal("N/A", CoolName)
        Assert.Equal("00000", CoolVal)
        ' The locked modules' menus are disabled in demo mode, while 2D motion stays open.
        For Each locked In {StartForm.mnu1D, StartForm.mnuCirc, StartForm.mnuCons, StartForm.mnuOsc, StartForm.mnuFluid}
            Assert.False(locked.Enabled)
        Next
        Assert.True(StartForm.mnu2D.Enabled)
    End Sub

    <Fact>
    Public Sub StartWithOwnerNameAndNoRegDatCreatesItAndStaysInDemoMode()
        ' With a name but no Reg.dat, only the notice shows and Reg.dat is created with 99999 as
        ' its first line; the program stays in demo mode.
        Dim shown = Launch("Jane Doe")

        Assert.Equal(1, shown.Count)
        Assert.StartsWith("UNREGISTERED!|" & Demo, shown(0))
        Assert.Equal("99999", File.ReadAllLines(Path.Combine(GetCurrentPath(), "Reg.dat"))(0))
        Assert.False(CoolBeans)
        Assert.Equal("N/A", CoolName)
        Assert.False(StartForm.mnuOsc.Enabled)
    End Sub

    <Fact>
    Public Sub OwnerNameOfNoCountedCharactersAsksForAName()
        ' A name made only of two control characters counts as no name, so the notice shows and
        ' Reg.dat is not created.
        Dim shown = Launch(ChrW(1) & ChrW(2))

        Assert.StartsWith("Notice|", shown(0))
        Assert.False(File.Exists(Path.Combine(GetCurrentPath(), "Reg.dat")))
    End Sub

    <Fact>
    Public Sub AboutShowsTheDemoState()
        Launch()
        Dim seen As String = Nothing

        ' Answering hands the modal About form to this callback, which reads both labels and
        ' closes the form with OK.
        Answering(Sub() StartForm.mnuAbout.PerformClick(),
                  Sub(f)
                      Dim about = DirectCast(f, frmAbout)
                      seen = about.lblName.Text & ";" & about.lblCode.Text
                      about.btnOK.PerformClick()
                  End Sub)

        Assert.Equal("Registered to : N/A;Registration : 00000", seen)
    End Sub

    <Fact>
    Public Sub HelpOpensTheBrowserOnHelpHtmBesideTheProgram()
        Launch()
        Dim bin = Path.Combine(Path.GetTempPath(), "physicsref-browser")
        Dim opened = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        File.Delete(opened)
        File.WriteAllText(Path.Combine(bin, "iexplore.exe"), "#!/bin/sh" & vbLf & "cp ""$1"" " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "iexplore.exe")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            StartForm.mnuHelp.PerformClick()
            ' The browser runs as a separate process, so the copy is polled for up to 50 × 100 ms.
            For i As Integer = 1 To 50
                If File.Exists(opened) AndAlso New FileInfo(opened).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            ' PATH is restored even if Help throws.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try

        ' The file opened must be Help.htm from the program's folder.
        Assert.Equal(File.ReadAllText(Path.Combine(GetCurrentPath(), "Help.htm")), File.ReadAllText(opened))
    End Sub

End Class
