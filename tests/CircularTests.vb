''' <summary>Circular motion, a locked module: opened directly, behind the demo check.</summary>
Public Class CircularTests

    Private Shared Function Page(ByVal n As Integer) As frmCircular
        ' Launch disposes any forms left open and shows a fresh launcher in demo mode, so every
        ' page opens from the same start.
        Launch()
        Return Open(Of frmCircular)(n)
    End Function

    <Fact>
    Public Sub AccelerationSolverFindsAccelerationAndSpeed()
        ' Page 1 is the acceleration solver, so the mass box stays hidden.
        Dim frm = Page(1)
        Assert.False(frm.txtMass.Visible)
        frm.txtVel.Text = "10"
        frm.txtRadius.Text = "5"
        ' Centripetal acceleration v²/r with v = 10 and r = 5 gives 100 / 5 = 20.
        frm.btnCalc.PerformClick()
        Assert.Equal("20", frm.txtAcc.Text)

        ' With velocity cleared it becomes the blank box, and √(a·r) = √(20·5) = 10 is entered
        ' back.
        frm.txtVel.Text = ""
        frm.btnCalc.PerformClick()
        Assert.Equal("10", frm.txtVel.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ForceSolverFindsForceAndMass()
        Dim frm = Page(2)
        frm.txtMass.Text = "2"
        frm.txtVel.Text = "3"
        frm.txtRadius.Text = "1.5"
        frm.btnCalc.PerformClick()
        ' Force m·v²/r with m = 2, v = 3 and r = 1.5 gives 2·9 / 1.5 = 12.
        Assert.Equal("12", frm.txtAcc.Text)

        ' Mass is then solved as F·r / v² = 12·1.5 / 9 = 2.
        frm.txtMass.Text = ""
        frm.btnCalc.PerformClick()
        Assert.Equal("2", frm.txtMass.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SolversNeedOneBlankBoxAndNumbers()
        Dim frm = Page(2)
        frm.txtVel.Text = "3"
        ' Only velocity is filled, so more than one box is blank and the solver shows the Blank
        ' message.
        Assert.Equal({Blank}, Answering(Sub() frm.btnCalc.PerformClick()))

        frm.txtMass.Text = "2kg"
        frm.txtRadius.Text = "1.5"
        ' Exactly one box is blank, but "2kg" is not a number, so the NotNumeric message is shown
        ' and no force is entered.
        Assert.Equal({NotNumeric}, Answering(Sub() frm.btnCalc.PerformClick()))
        Assert.Equal("", frm.txtAcc.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DemoCirclesTogglesArrowsPausesAndReleasesTheBall()
        Dim frm = Page(3)
        Assert.True(frm.Timer1.Enabled)
        Tick(frm.Timer1, 2)
        ' Two Timer1 ticks leave the form's point counter at 3.
        Assert.Equal(3, Member(frm, "CirclePointNumber"))
        ' Each tick must dispose both frame Graphics, which GDI+ then refuses.
        Assert.True(Released(frm.objScreenBack) And Released(frm.objDisplay))

        ' The next asserts tie this tap to hiding the velocity arrow and the following tap to
        ' hiding the force arrow.
        Tap(frm.picMain, 140, 120)
        Assert.False(CBool(Member(frm, "bolVelocity")))
        Tap(frm.picMain, 140, 138)
        Assert.False(CBool(Member(frm, "bolForce")))

        ' A tap at x 185 stops the circling, and a tap at x 215 while stopped does not start
        ' Timer2.
        Tap(frm.picMain, 185, 170)
        Assert.False(frm.Timer1.Enabled)
        Tap(frm.picMain, 215, 170)
        Assert.False(frm.Timer2.Enabled)

        ' A tap at x 147 resumes circling, and a tap at x 215 while running swaps Timer1 for
        ' Timer2.
        Tap(frm.picMain, 147, 170)
        Assert.True(frm.Timer1.Enabled)
        Tap(frm.picMain, 215, 170)
        Assert.False(frm.Timer1.Enabled)
        Assert.True(frm.Timer2.Enabled)
        Dim x = CInt(Member(frm, "intPosX"))
        Tick(frm.Timer2)
        ' Each Timer2 tick moves intPosX by intVelX.
        Assert.Equal(x + CInt(Member(frm, "intVelX")), Member(frm, "intPosX"))

        ' Choosing the force page from the menu goes back to circling: Timer1 runs and Timer2
        ' stops.
        frm.mnuForce.PerformClick()
        Assert.True(frm.Timer1.Enabled)
        Assert.False(frm.Timer2.Enabled)
        frm.Close()
    End Sub

End Class
