''' <summary>The launcher's navigation and every topic form's pages and toolbar.</summary>
Public Class LauncherTests

    Private Shared Function OpenTopic() As Form
        ' Single throws if no other form or more than one is visible, so each caller relies on
        ' Launch having disposed the forms left from earlier runs.
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f IsNot StartForm AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' Each row pairs a topic form with its page count; the loop opens every page as a new form
    ''' through Open, which sets SubForm first.
    ''' </summary>
    <Theory>
    <InlineData(GetType(frmMotionLaws), 3)>
    <InlineData(GetType(frmMotion1D), 3)>
    <InlineData(GetType(frmMotion2d), 5)>
    <InlineData(GetType(frmCircular), 3)>
    <InlineData(GetType(frmWork), 4)>
    <InlineData(GetType(frmCons), 4)>
    <InlineData(GetType(frmMomentum), 4)>
    <InlineData(GetType(frmOsc), 3)>
    <InlineData(GetType(frmGrav), 3)>
    <InlineData(GetType(frmFluids), 4)>
    <InlineData(GetType(frmWaves), 4)>
    <InlineData(GetType(frmSIunits), 4)>
    Public Sub EachTopicOpensOnEachPageWithAPicture(ByVal topic As Type, ByVal pages As Integer)
        Launch()
        For page As Integer = 1 To pages
            Dim frm = Open(topic, page)
            ' The form type is known only at run time, so picMain is read through reflection.
            Dim pic = DirectCast(Member(frm, "picMain"), PictureBox)
            ' The circular demo draws its first frame on its first timer tick.
            If pic.Image Is Nothing Then Tick(DirectCast(Member(frm, "Timer1"), Timer))
            Assert.NotNull(pic.Image)
            frm.Close()
        Next
    End Sub

    ''' <summary>Each View menu entry and each toolbar page button draws its page.</summary>
    <Theory>
    <InlineData(GetType(frmMotionLaws))>
    <InlineData(GetType(frmMotion1D))>
    <InlineData(GetType(frmMotion2d))>
    <InlineData(GetType(frmCircular))>
    <InlineData(GetType(frmWork))>
    <InlineData(GetType(frmCons))>
    <InlineData(GetType(frmMomentum))>
    <InlineData(GetType(frmOsc))>
    <InlineData(GetType(frmGrav))>
    <InlineData(GetType(frmFluids))>
    <InlineData(GetType(frmWaves))>
    <InlineData(GetType(frmSIunits))>
    Public Sub EachPageShowsThroughTheViewMenuAndTheToolbar(ByVal topic As Type)
        Launch()
        Dim frm = Open(topic, 1)
        Dim pic = DirectCast(Member(frm, "picMain"), PictureBox)
        Dim bar = DirectCast(Member(frm, "ToolBar1"), ToolBar)
        ' The View entries are the items of the first menu, with the "-" separators dropped.
        Dim pages = frm.Menu.MenuItems(0).MenuItems.Cast(Of MenuItem).Where(Function(m) m.Text <> "-").ToList()
        ' shows clears the picture first, so NotNull proves that this action drew a frame; pages
        ' that draw on their first timer tick get one Timer1 tick.
        Dim shows = Sub(showPage As Action)
                        pic.Image = Nothing
                        showPage()
                        If pic.Image Is Nothing Then Tick(DirectCast(Member(frm, "Timer1"), Timer))
                        Assert.NotNull(pic.Image)
                    End Sub

        For Each page In pages
            shows(Sub() page.PerformClick())
        Next
        ' The page buttons are those after Back that carry an icon.
        Dim buttons = Enumerable.Range(1, bar.Buttons.Count - 1).Where(Function(i) bar.Buttons(i).ImageIndex >= 0).ToList()
        ' Menu entries and toolbar page buttons must match one for one.
        Assert.Equal(pages.Count, buttons.Count)
        For Each button In buttons
            shows(Sub() Press(bar, button))
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub LauncherDrawsAnAnimationFrame()
        Launch()

        ' One launcher tick renders an animation frame into picMain.
        Tick(StartForm.Timer1)

        Dim frame = DirectCast(StartForm.picMain.Image, Bitmap)
        ' A pixel inside the 2D icon must have the icon colour (&H20, &H70, &HD0).
        Assert.Equal(Color.FromArgb(&H20, &H70, &HD0).ToArgb(), frame.GetPixel(ico2DX + 10, icoY + 10).ToArgb())
        Assert.True(Released(StartForm.objScreenBack) And Released(StartForm.objDisplay))
    End Sub

    ''' <summary>
    ''' Left edge of the 2D icon and top of the icon row; the locked icon starts at x 155.
    ''' </summary>
    Private Const ico2DX As Integer = 110
    Private Const icoY As Integer = 20

    <Fact>
    Public Sub IconTapOpensItsTopicOnPageOneAndBackReturns()
        Launch()
        ' SubForm is preset to 3, so the assert below shows that the tap resets it to page 1.
        SubForm = 3

        Tap(StartForm.picMain, ico2DX + 5, icoY + 5)

        Dim topic = DirectCast(OpenTopic(), frmMotion2d)
        Assert.Equal(1, SubForm)
        Assert.False(StartForm.Visible)
        Assert.False(topic.btnCalc.Visible)
        ' Back disposes the topic form and shows the launcher again.
        Press(topic.ToolBar1, 0)
        Assert.True(topic.IsDisposed)
        Assert.True(StartForm.Visible)
    End Sub

    <Fact>
    Public Sub LockedIconInDemoModeOnlyApologises()
        Launch()

        ' In demo mode a locked icon shows one message, the launcher stays visible and no topic
        ' form opens.
        Dim shown = Answering(Sub() Tap(StartForm.picMain, 155 + 5, icoY + 5))

        Assert.Equal({"Demo Restriction|Sorry this module is not available in the demo version."}, shown)
        Assert.True(StartForm.Visible)
        Assert.Equal(1, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub ViewMenuOpensItsTopicOnTheNamedPage()
        Launch()

        ' The View entry names page 3, where the solver button shows and the gravity box stays
        ' hidden.
        StartForm.mnu2D3.PerformClick()

        Dim topic = DirectCast(OpenTopic(), frmMotion2d)
        Assert.Equal(3, SubForm)
        Assert.True(topic.btnCalc.Visible)
        Assert.False(topic.txtGrav.Visible)
        topic.Close()
    End Sub

    <Fact>
    Public Sub ToolbarPageButtonShowsItsPage()
        Launch()
        Dim topic = Open(Of frmMotion2d)(1)
        ' The toolbar sits below the picture, not over it.
        Assert.True(topic.ToolBar1.Top >= topic.picMain.Bottom)

        ' Button 5 shows the page with the gravity box, and button 2 a page without the solver.
        Press(topic.ToolBar1, 5)

        Assert.True(topic.txtGrav.Visible)
        Press(topic.ToolBar1, 2)
        Assert.False(topic.btnCalc.Visible)
        topic.Close()
    End Sub

End Class
