''' <summary>Oscillation, a locked module: opened directly, behind the demo check.</summary>
Public Class OscTests

    Private Shared Function SpringDemo(ByVal mass As Integer, ByVal k As Integer, ByVal amplitude As Integer) As frmOsc
        Launch()
        Dim frm = Open(Of frmOsc)(3)
        frm.txtM.Value = mass
        frm.txtK.Value = k
        frm.txtA.Value = amplitude
        Return frm
    End Function

    <Fact>
    Public Sub SpringDemoFollowsSimpleHarmonicMotion()
        Dim frm = SpringDemo(10, 10, 50)

        ' With m = 10 and k = 10, the period is 2π·√(m/k) = 2π and the angular frequency ω =
        ' √(k/m) = 1.
        Tap(frm.picMain, 218, 222)

        Assert.True(frm.Timer1.Enabled)
        Assert.Equal(2 * Math.PI, CDbl(Member(frm, "dblPeriod")), 9)
        Assert.Equal(1.0, CDbl(Member(frm, "dblAngularFreq")), 9)
        Tick(frm.Timer1, 2)
        Assert.True(Released(frm.objScreenBack) And Released(frm.objDisplay))
        ' After two ticks t = 0.2, so with ω = 1 the position, speed and acceleration are 50·cos
        ' 0.2, −50·sin 0.2 and −50·cos 0.2.
        Assert.Equal(50 * Math.Cos(0.2), CDbl(Member(frm, "dblPos")), 9)
        Assert.Equal(-50 * Math.Sin(0.2), CDbl(Member(frm, "dblVelocity")), 9)
        Assert.Equal(-50 * Math.Cos(0.2), CDbl(Member(frm, "dblAcceleration")), 9)

        ' A tap lower on the strip stops the run.
        Tap(frm.picMain, 218, 250)
        Assert.False(frm.Timer1.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ChangingTheSpringWhileStoppedRecomputesThePeriod()
        Dim frm = SpringDemo(10, 10, 50)

        ' k = 40 gives ω = √4 = 2 and a period of π, and the time resets to 0.
        frm.txtK.Value = 40

        Assert.Equal(Math.PI, CDbl(Member(frm, "dblPeriod")), 9)
        Assert.Equal(2.0, CDbl(Member(frm, "dblAngularFreq")), 9)
        Assert.Equal(0.0, Member(frm, "dblTime"))
        frm.Close()
    End Sub

End Class
