''' <summary>
''' Tests for the wave superposition form that work its controls and read its private fields by name
''' to check pulse heights and positions. Superposition launches the app and opens the form, and
''' Height indexes the private WavePlot array by x. Taps on the picture box at set points start,
''' stop and reset the animation. Timer ticks are fired by hand, so positions after a given count
''' are fixed.
''' </summary>
Public Class WavesTests

    Private Shared Function Superposition() As frmWaves
        Launch()
        Return Open(Of frmWaves)(2)
    End Function

    Private Shared Function Height(ByVal frm As frmWaves, ByVal x As Integer) As Double
        Return DirectCast(Member(frm, "WavePlot"), Double())(x)
    End Function

    <Fact>
    Public Sub SlidersSetEachPulseAboveOrBelowTheString()
        Dim frm = Superposition()
        Assert.True(frm.TrackBar1.Visible)

        frm.TrackBar1.Value = 21
        ' Slider value 21 gives a height of 68 at x 33, which is 100 less than 168; the second
        ' slider at 1 gives 268 at x 168, which is 100 more.
        Assert.Equal(168 - 100, Height(frm, 33))
        frm.TrackBar2.Value = 1
        Assert.Equal(168 + 100, Height(frm, 168))
        frm.Close()
    End Sub

    <Fact>
    Public Sub StartMovesThePulsesStopHoldsAndResetReturnsThem()
        Dim frm = Superposition()

        Tap(frm.picMain, 160, 248)
        Assert.True(frm.Timer1.Enabled)
        ' The pulses start at 33 and 168, so two ticks at 3 per tick give 39 and 162.
        Tick(frm.Timer1, 2)
        Assert.Equal(39, Member(frm, "Wave1_Pos"))
        Assert.Equal(162, Member(frm, "Wave2_Pos"))
        Press(frm.ToolBar1, 2)
        Assert.True(frm.TrackBar1.Visible)
        frm.mnuScreen1.PerformClick()
        Assert.False(frm.Timer1.Enabled)
        frm.mnuScreen2.PerformClick()

        Tap(frm.picMain, 190, 248)
        Assert.False(frm.Timer1.Enabled)
        Tap(frm.picMain, 220, 248)
        Assert.Equal(33, Member(frm, "Wave1_Pos"))
        Assert.Equal(168, Member(frm, "Wave2_Pos"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ThePulsesPassEachOtherAndStop()
        Dim frm = Superposition()
        Tap(frm.picMain, 160, 248)

        ' After 46 ticks the timer has shut itself off, and Wave1_Pos reads its reset value of 33
        ' again.
        Tick(frm.Timer1, 46)

        Assert.False(frm.Timer1.Enabled)
        Assert.Equal(33, Member(frm, "Wave1_Pos"))
        frm.Close()
    End Sub

End Class
