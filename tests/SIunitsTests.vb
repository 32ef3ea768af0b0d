''' <summary>
''' Checks frmSIunits page 1, the unit converter, and its reference tables. Converter opens that
''' page, PickTab taps a tab at x 200, and Convert sets the from and to indexes and the value,
''' clicks Calculate and returns the result text. Each tab reloads both lists, so an index in a
''' Convert call refers to the units of the tab picked last.
''' </summary>
Public Class SIunitsTests

    Private Shared Function Converter() As frmSIunits
        Launch()
        Return Open(Of frmSIunits)(1)
    End Function

    ''' <summary>Taps the converter's tab for quantity n: 1 angle, 2 energy, ... 9 volume.</summary>
    Private Shared Sub PickTab(ByVal frm As frmSIunits, ByVal n As Integer)
        Tap(frm.picMain, 200, {15, 45, 75, 105, 135, 165, 195, 225, 250}(n - 1))
    End Sub

    Private Shared Function Convert(ByVal frm As frmSIunits, ByVal value As String, ByVal from As Integer, ByVal toUnit As Integer) As String
        frm.cboFrom.SelectedIndex = from
        frm.cboTo.SelectedIndex = toUnit
        frm.txtValue.Text = value
        frm.btnCalc.PerformClick()
        Return frm.txtResult.Text
    End Function

    <Fact>
    Public Sub EachTabLoadsItsUnits()
        Dim frm = Converter()
        ' The unit count for each of the nine tabs; after loading, the from list shows its first
        ' unit and the to list its last.
        Dim counts = {2, 23, 14, 19, 15, 25, 14, 3, 26}
        For tab As Integer = 1 To 9
            PickTab(frm, tab)
            Assert.Equal(counts(tab - 1), frm.cboFrom.Items.Count)
            Assert.Equal(0, frm.cboFrom.SelectedIndex)
            Assert.Equal(counts(tab - 1) - 1, frm.cboTo.SelectedIndex)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub ConvertsByTheFactorTable()
        Dim frm = Converter()
        ' On the angle tab 90 from unit 0 to unit 1 gives π/2.
        Assert.Equal(Math.PI / 2, CDbl(Convert(frm, "90", 0, 1)), 6)

        PickTab(frm, 4)
        Assert.Equal("feet", frm.cboFrom.Items(5))
        ' 10 feet to unit 11 is 10 / 3.28084.
        Assert.Equal(10 / 3.28084, CDbl(Convert(frm, "10", 5, 11)), 12)

        PickTab(frm, 7)
        Assert.Equal("pascal", frm.cboFrom.Items(12))
        ' 1000 pascal to unit 0 is 1000 / 101325.
        Assert.Equal(1000 / 101325, CDbl(Convert(frm, "1000", 12, 0)), 6)
        frm.Close()
    End Sub

    <Fact>
    Public Sub RoundsToTheFactorsSharedPlaces()
        Dim frm = Converter()
        PickTab(frm, 5)

        ' 1000 from unit 4 to unit 12 gives 0.142857, six decimal places.
        Assert.Equal("0.142857", Convert(frm, "1000", 4, 12))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TemperatureUsesItsOwnFormulas()
        Dim frm = Converter()
        PickTab(frm, 8)

        ' Temperature uses formulas rather than a factor: 100 gives 212 and 373.15, 212 gives 100,
        ' and 273 gives −0.15.
        Assert.Equal("212", Convert(frm, "100", 0, 1))
        Assert.Equal("373.15", Convert(frm, "100", 0, 2))
        Assert.Equal("100", Convert(frm, "212", 1, 0))
        Assert.Equal(0, CDbl(Convert(frm, "273", 2, 0)) + 0.15, 9)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DemoModeTakesFourCharactersAndChecksForNumbers()
        Dim frm = Converter()
        ' In demo mode the value box takes only four characters.
        Assert.Equal(4, frm.txtValue.MaxLength)

        Dim shown = Answering(Sub() Convert(frm, "1a", 0, 1))
        Assert.Equal({NotNumeric}, shown)
        ' Clear empties both the value box and the result box.
        frm.btnClear.PerformClick()
        Assert.Equal("", frm.txtResult.Text & frm.txtValue.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TablesShowAndTheDerivedOneScrolls()
        Dim frm = Converter()
        frm.mnuBase.PerformClick()
        Assert.False(frm.btnCalc.Visible)
        frm.mnuSIunits.PerformClick()
        Assert.True(frm.VScroll.Visible)
        ' The derived-units table scrolls through 600 − 235 positions.
        Assert.Equal(600 - 235, frm.VScroll.Maximum)

        ' Moving the scroll bar redraws the picture.
        frm.VScroll.Value = 100

        Assert.NotNull(frm.picMain.Image)
        ' Picking the prefixes table hides the scroll bar again.
        frm.SIPrefixes.PerformClick()
        Assert.False(frm.VScroll.Visible)
        frm.Close()
    End Sub

End Class
