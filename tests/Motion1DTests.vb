''' <summary>1D motion, a locked module: opened directly, behind the demo check.</summary>
Public Class Motion1DTests

    ''' <summary>Opens the kinematics page with equation n picked by tapping its dot.</summary>
    Private Shared Function Equation(ByVal n As Integer) As frmMotion1D
        Launch()
        Dim frm = Open(Of frmMotion1D)(3)
        ' n picks the y of that equation's dot from the four values.
        Tap(frm.picMain, 17, {44, 62, 83, 101}(n - 1))
        Return frm
    End Function

    Private Shared Sub Fill(ByVal boxes As TextBox(), ByVal values As String())
        ' The values array must be at least as long as the boxes array.
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Text = values(i)
        Next
    End Sub

    <Fact>
    Public Sub VelocityAndAccelerationPagesHideTheSolver()
        Launch()
        Dim frm = Open(Of frmMotion1D)(1)
        Assert.False(frm.btnCalc.Visible)
        ' Toolbar button 4 opens the kinematics page, where the solver shows.
        Press(frm.ToolBar1, 4)
        Assert.True(frm.btnCalc.Visible)
        frm.mnuAcc.PerformClick()
        Assert.False(frm.btnCalc.Visible)
        Assert.NotNull(frm.picMain.Image)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Equation1SolvesFinalVelocity()
        Dim frm = Equation(1)
        ' v = v0 + a·t = 2 + 4·2 = 10.
        Fill({frm.txtVstart, frm.txtTime, frm.txtAcc, frm.txtVend}, {"2", "2", "4", ""})

        frm.btnCalc.PerformClick()

        Assert.Equal("10", frm.txtVend.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Equation2SolvesPositionWithoutAcceleration()
        Dim frm = Equation(2)
        Assert.False(frm.txtAcc.Enabled)
        ' Acceleration is not used here: x = x0 + (v0 + v)/2·t = 1 + 6·3 = 19.
        Fill({frm.txtVend, frm.txtVstart, frm.txtTime, frm.txtXstart, frm.txtXend}, {"10", "2", "3", "1", ""})

        frm.btnCalc.PerformClick()

        Assert.Equal("19", frm.txtXend.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Equation3ForTimeGivesBothRootsAndEntersTheGreater()
        Dim frm = Equation(3)
        Assert.False(frm.txtVend.Enabled)
        ' x − x0 = v0·t + a·t²/2 gives 4 = t², so t = ±2; the greater root is entered and both are
        ' listed.
        Fill({frm.txtVstart, frm.txtAcc, frm.txtXstart, frm.txtXend, frm.txtTime}, {"0", "2", "0", "4", ""})

        Dim shown = Answering(Sub() frm.btnCalc.PerformClick())

        Assert.Equal("2", frm.txtTime.Text)
        Assert.Single(shown)
        Assert.StartsWith("Quadratic Result|Since the solution to this calculation involves solving a quadratic", shown(0))
        Assert.EndsWith("#1 2" & vbLf & vbLf & "#2 -2", shown(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Equation4SolvesAcceleration()
        Dim frm = Equation(4)
        Assert.False(frm.txtTime.Enabled)
        ' v² = v0² + 2a(x − x0) gives 100 = 4 + 24a, so a = 4.
        Fill({frm.txtVend, frm.txtVstart, frm.txtXstart, frm.txtXend, frm.txtAcc}, {"10", "2", "1", "13", ""})

        frm.btnCalc.PerformClick()

        Assert.Equal("4", frm.txtAcc.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SolverNeedsOneBlankBoxAndNumbers()
        Dim frm = Equation(1)
        Fill({frm.txtVstart, frm.txtTime, frm.txtAcc, frm.txtVend}, {"2", "2", "4", "10"})
        ' All four boxes are filled, so there is no blank to solve for.
        Assert.Equal({Blank}, Answering(Sub() frm.btnCalc.PerformClick()))

        frm.txtAcc.Text = "four"
        frm.txtVend.Text = ""
        ' The blank is back, but "four" is not numeric; the message shows and nothing is entered.
        Assert.Equal({NotNumeric}, Answering(Sub() frm.btnCalc.PerformClick()))
        Assert.Equal("", frm.txtVend.Text)
        frm.Close()
    End Sub

End Class
