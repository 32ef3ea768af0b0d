''' <summary>
''' Tests for the work form that fill its text boxes, press Calculate and check the box left blank
''' to be solved. Page launches the app and opens the form on the given page. Answering reports what
''' a click produced, and its result is compared with Blank or NotNumeric.
''' </summary>
Public Class WorkTests

    Private Shared Function Page(ByVal n As Integer) As frmWork
        Launch()
        Return Open(Of frmWork)(n)
    End Function

    <Fact>
    Public Sub WorkByAConstantForceSolvesWorkAndAngle()
        Dim frm = Page(1)
        frm.txtDistance.Text = "2"
        frm.txtForce.Text = "10"
        frm.txtTheta.Text = "60"
        frm.btnCalc.PerformClick()
        ' With work from F·d·cos θ, 10 × 2 × cos 60° = 10.
        Assert.Equal(10, CDbl(frm.txtWork.Text), 9)

        frm.txtWork.Text = "10"
        frm.txtTheta.Text = ""
        frm.btnCalc.PerformClick()
        ' With the angle blank, acos(10 / (10 × 2)) gives back 60 degrees.
        Assert.Equal(60, CDbl(frm.txtTheta.Text), 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub KineticEnergySolvesEnergyAndSpeed()
        Dim frm = Page(3)
        Assert.False(frm.txtWork.Visible)
        frm.txtForce.Text = "2"
        frm.txtTheta.Text = "3"
        frm.btnCalc.PerformClick()
        ' On page 3, mass 2 in txtForce and speed 3 in txtTheta give ½ × 2 × 3² = 9, written to
        ' txtDistance.
        Assert.Equal("9", frm.txtDistance.Text)

        frm.txtTheta.Text = ""
        frm.btnCalc.PerformClick()
        Assert.Equal("3", frm.txtTheta.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SolversNeedOneBlankBoxAndNumbers()
        Dim frm = Page(3)
        ' With every box empty, the click gives Blank.
        Assert.Equal({Blank}, Answering(Sub() frm.btnCalc.PerformClick()))

        frm.txtForce.Text = "2"
        frm.txtTheta.Text = "x"
        Assert.Equal({NotNumeric}, Answering(Sub() frm.btnCalc.PerformClick()))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PagesTwoAndFourArePicturesOnly()
        Dim frm = Page(2)
        Assert.False(frm.btnCalc.Visible)
        ' The menu items switch pages: the power page hides the inputs, and the constant force
        ' page shows txtWork again.
        frm.mnuPower.PerformClick()
        Assert.False(frm.txtForce.Visible)
        frm.mnuConstantForce.PerformClick()
        Assert.True(frm.txtWork.Visible)
        frm.Close()
    End Sub

End Class
