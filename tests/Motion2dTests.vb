''' <summary>
''' Drives frmMotion2d's kinematics and projectile solvers and its projectile demo. Page opens a
''' given page. PickRow and Fill pick a row and fill the shared boxes txt1, txt2, txtTime and
''' txtAcc, whose meaning changes with the page and row. Each solver writes its answer into the one
''' box left blank. Play, PauseOrStep and Reset tap the demo's control strip at y 250, and the
''' demo's counters are read through reflection.
''' </summary>
Public Class Motion2dTests

    Private Shared Function Page(ByVal n As Integer) As frmMotion2d
        Launch()
        Return Open(Of frmMotion2d)(n)
    End Function

    ''' <summary>Taps the dot of row n (1 to 4) on the kinematics or projectile page.</summary>
    Private Shared Sub PickRow(ByVal frm As frmMotion2d, ByVal n As Integer)
        ' n picks the y of that row's dot from the four values.
        Tap(frm.picMain, 12, {71, 90, 107, 124}(n - 1))
    End Sub

    Private Shared Sub Fill(ByVal frm As frmMotion2d, ByVal first As String, ByVal second As String, ByVal time As String, ByVal acc As String)
        frm.txt1.Text = first
        frm.txt2.Text = second
        frm.txtTime.Text = time
        frm.txtAcc.Text = acc
    End Sub

    <Fact>
    Public Sub KinematicsFirstRowSolvesFinalVelocity()
        Dim frm = Page(3)
        ' The first row is selected by default: v = v0 + a·t = 2 + 4·2 = 10 goes into txt1.
        Fill(frm, "", "2", "2", "4")

        frm.btnCalc.PerformClick()

        Assert.Equal("10", frm.txt1.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub KinematicsSecondRowForTimeGivesBothRoots()
        Dim frm = Page(3)
        PickRow(frm, 3)
        ' Row 3 solves 28 = 3t + t²; t² + 3t − 28 = 0 has roots −7 and 4, and 4 is entered.
        Fill(frm, "28", "3", "", "2")

        Dim shown = Answering(Sub() frm.btnCalc.PerformClick())

        Assert.Equal("4", frm.txtTime.Text)
        Assert.Single(shown)
        Assert.EndsWith("#1 -7" & vbLf & vbLf & "#2 4", shown(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub KinematicsSecondRowSolvesDisplacement()
        Dim frm = Page(3)
        PickRow(frm, 4)
        ' Row 4 gives x = 3·4 + 2·4²/2 = 12 + 16 = 28.
        Fill(frm, "", "3", "4", "2")

        frm.btnCalc.PerformClick()

        Assert.Equal("28", frm.txt1.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProjectileMode1SolvesHorizontalDistance()
        Dim frm = Page(4)
        Assert.False(frm.txtGrav.Enabled)
        ' In mode 1 the gravity box is disabled; speed 10 at 60° for 2 s covers 10·cos 60°·2 = 10.
        Fill(frm, "", "10", "2", "60")

        frm.btnCalc.PerformClick()

        Assert.Equal(10, CDbl(frm.txt1.Text), 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProjectileMode2SolvesGravityFromTheGravityBox()
        Dim frm = Page(4)
        PickRow(frm, 2)
        Assert.True(frm.txtGrav.Enabled)
        ' txt1 here is the vertical speed: 0.4 = 20·sin 90° − g·2, so g = 9.8 is written into the
        ' cleared gravity box.
        Fill(frm, "0.4", "20", "2", "90")
        frm.txtGrav.Text = ""

        frm.btnCalc.PerformClick()

        Assert.Equal(9.8, CDbl(frm.txtGrav.Text), 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProjectileMode3SolvesWithoutTime()
        Dim frm = Page(4)
        PickRow(frm, 3)
        Assert.False(frm.txtTime.Enabled)
        ' Time is disabled; the horizontal speed is 10·cos 60° = 5.
        Fill(frm, "", "10", "", "60")

        frm.btnCalc.PerformClick()

        Assert.Equal(5, CDbl(frm.txt1.Text), 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ProjectileMode4SolvesVerticalVelocity()
        Dim frm = Page(4)
        PickRow(frm, 4)
        ' 20·sin 30° − 9.8·1 = 10 − 9.8 = 0.2.
        Fill(frm, "", "20", "1", "30")
        frm.txtGrav.Text = "9.8"

        frm.btnCalc.PerformClick()

        Assert.Equal(0.2, CDbl(frm.txt1.Text), 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SolverNeedsOneBlankBoxAndNumbers()
        Dim frm = Page(4)
        Fill(frm, "1", "10", "2", "60")
        ' All four boxes are filled, so the Blank message shows.
        Assert.Equal({Blank}, Answering(Sub() frm.btnCalc.PerformClick()))

        Fill(frm, "", "ten", "2", "60")
        ' "ten" makes the entry non-numeric, and txt1 stays empty.
        Assert.Equal({NotNumeric}, Answering(Sub() frm.btnCalc.PerformClick()))
        Assert.Equal("", frm.txt1.Text)
        frm.Close()
    End Sub

    Private Shared Sub Play(ByVal frm As frmMotion2d)
        Tap(frm.picMain, 139, 250)
    End Sub

    Private Shared Sub PauseOrStep(ByVal frm As frmMotion2d)
        Tap(frm.picMain, 171, 250)
    End Sub

    Private Shared Sub Reset(ByVal frm As frmMotion2d)
        Tap(frm.picMain, 207, 250)
    End Sub

    <Fact>
    Public Sub DemoPlaysPausesStepsAndResets()
        Dim frm = Page(5)
        frm.txttheta.Text = "45"
        frm.txtvo.Text = "50"

        Play(frm)
        Assert.True(frm.Timer1.Enabled)
        ' After Play at 45° and 50, PlotMax is 38.
        Assert.Equal(38, Member(frm, "PlotMax"))
        Tick(frm.Timer1, 3)
        PauseOrStep(frm)
        Assert.False(frm.Timer1.Enabled)
        PauseOrStep(frm)
        ' Three ticks and then one step while paused leave PlotCounter at 4.
        Assert.Equal(4, Member(frm, "PlotCounter"))

        ' Reset clears the counter and stops the timer.
        Reset(frm)
        Assert.Equal(0, Member(frm, "PlotCounter"))
        Assert.False(frm.Timer1.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DemoRunsToTheEndAndStops()
        Dim frm = Page(5)
        frm.txttheta.Text = "90"
        frm.txtvo.Text = "1"

        Play(frm)
        ' Ticking PlotMax times reaches the last point and stops the timer.
        Tick(frm.Timer1, CInt(Member(frm, "PlotMax")))

        Assert.False(frm.Timer1.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DemoResetBeforePlayShowsTheEmptyGraph()
        Dim frm = Page(5)

        ' Reset before any run still draws the empty graph.
        Reset(frm)

        Assert.Equal(0, Member(frm, "PlotCounter"))
        Assert.NotNull(frm.picMain.Image)
        frm.Close()
    End Sub

    ''' <summary>Types into the up-down box's own text box, as a user does, before any validation.</summary>
    Private Shared Sub Type(ByVal box As NumericUpDown, ByVal text As String)
        ' Writing the inner box skips the up-down's clamping, so out-of-range text such as 95
        ' reaches the demo's own check; Single throws if there is not exactly one inner box.
        box.Controls.OfType(Of TextBox).Single().Text = text
    End Sub

    <Fact>
    Public Sub DemoChecksAngleAndSpeed()
        Dim frm = Page(5)
        frm.txtvo.Text = "50"

        Type(frm.txttheta, "95")
        ' An angle of 95 fails the 0–90 range, and "4x" fails the numeric check; in both cases the
        ' timer stays off.
        Assert.Equal({"Calculation Error|Valid angle range is 0 - 90." & vbLf & vbLf & "Valid initial velocity range is 1 - 200."}, Answering(Sub() Play(frm)))
        Type(frm.txttheta, "4x")
        Assert.Equal({NotNumeric}, Answering(Sub() Play(frm)))
        Assert.False(frm.Timer1.Enabled)
        frm.Close()
    End Sub

End Class
