''' <summary>
''' Checks the collision pages of frmMomentum. Collision opens a page and sets both masses and
''' speeds in its up-down boxes. Taps along the strip at y 248 act as Start at x 160, Pause at x 190
''' and Reset at x 220. RunUntilTheyMeet ticks the timer by hand until the form's bolCollision flag
''' is set. The speeds and centres that follow are then read through reflection.
''' </summary>
Public Class MomentumTests

    Private Shared Function Collision(ByVal page As Integer, ByVal m1 As Integer, ByVal m2 As Integer, ByVal v1 As Integer, ByVal v2 As Integer) As frmMomentum
        Launch()
        Dim frm = Open(Of frmMomentum)(page)
        frm.txtM1.Value = m1
        frm.txtM2.Value = m2
        frm.txtV1.Value = v1
        frm.txtV2.Value = v2
        Return frm
    End Function

    Private Shared Sub Start(ByVal frm As frmMomentum)
        Tap(frm.picMain, 160, 248)
    End Sub

    ''' <summary>Taps Start, or the area at x (Pause also starts a stopped run), and ticks until they meet.</summary>
    Private Shared Sub RunUntilTheyMeet(ByVal frm As frmMomentum, Optional ByVal x As Integer = 160)
        Tap(frm.picMain, x, 248)
        Assert.True(frm.Timer1.Enabled)
        ' The run is capped at 40 ticks, so a run that never collides fails the assert instead of
        ' looping.
        For i As Integer = 1 To 40
            If CBool(Member(frm, "bolCollision")) Then Exit For
            Tick(frm.Timer1)
        Next
        Assert.True(CBool(Member(frm, "bolCollision")))
    End Sub

    <Fact>
    Public Sub InelasticCollisionMovesOnTogether()
        Dim frm = Collision(3, 5, 20, 30, 20)

        RunUntilTheyMeet(frm)

        ' Blue moves the other way, so the shared speed is (5·30 − 20·20) / 25 = −10.
        Assert.Equal(-10.0, Member(frm, "dblRedVelocity"))
        Assert.Equal(-10.0, Member(frm, "dblBlueVelocity"))

        ' Reset stops the run, so the new red mass applies from the next start.
        Tap(frm.picMain, 220, 248)
        frm.txtM1.Value = 20
        ' Pause at x 190 restarts the stopped run: (20·30 − 20·20) / 40 = 5.
        RunUntilTheyMeet(frm, 190)
        Assert.Equal(5.0, Member(frm, "dblRedVelocity"))
        Assert.Equal(5.0, Member(frm, "dblBlueVelocity"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ElasticCollisionExchangesVelocitiesOfEqualMasses()
        Dim frm = Collision(4, 10, 10, 30, 20)

        RunUntilTheyMeet(frm)

        ' With equal masses the elastic collision swaps the speeds: red takes blue's −20 and blue
        ' takes red's 30.
        Assert.Equal(-20.0, Member(frm, "dblRedVelocity"))
        Assert.Equal(30.0, Member(frm, "dblBlueVelocity"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PauseHoldsStartAndResetPutsTheBallsBack()
        Dim frm = Collision(3, 5, 20, 30, 20)
        Start(frm)
        Tick(frm.Timer1, 3)

        Tap(frm.picMain, 190, 248)
        Assert.False(frm.Timer1.Enabled)
        ' Start does nothing while paused; only the Pause area resumes the run.
        Start(frm)
        Assert.False(frm.Timer1.Enabled)
        Tap(frm.picMain, 190, 248)
        Assert.True(frm.Timer1.Enabled)

        Tap(frm.picMain, 220, 248)
        Assert.False(frm.Timer1.Enabled)
        ' Reset puts the balls back at centres 30 and 210.
        Assert.Equal(30, Member(frm, "intRedCenter"))
        Assert.Equal(210, Member(frm, "intBlueCenter"))
        frm.Close()
    End Sub

End Class
