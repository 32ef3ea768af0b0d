' Shows one of four overlay images composited onto a shared background, and on the second screen
' it also draws two parabolic bumps on a horizontal baseline that the user can size and animate
' toward each other. GraphicsInit loads every bitmap from embedded resources once during Load.
' Each GraphicsDraw function then repaints the clean background and an overlay onto
' objScreenBackBitmap, copies the result into objDisplayBitmap and returns that same bitmap for
' picMain. Screen 2 keeps its state in WavePlot, the positions and the amplitudes, which the
' trackbars, Timer1 and clicks on picMain change. GraphicsDisposeAll runs on Closing, and no draw
' call can succeed after it.
Imports System.Math
Imports System.Drawing.Imaging

Public Class frmWaves

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Graphics variables"
    ''' <summary>
    ''' Color key set in GraphicsInit so that pure white pixels of an overlay are left out when it
    ''' is drawn over the background.
    ''' </summary>
    Public atrImage As ImageAttributes
    Public objDisplay As System.Drawing.Graphics
    Public objScreenBack As System.Drawing.Graphics
    Public objDisplayBitmap As Bitmap
    Public objScreenBackBitmap As Bitmap
    ''' <summary>
    ''' Kept untouched and drawn first on every redraw, so earlier overlays and curves are erased
    ''' rather than piling up.
    ''' </summary>
    Public objStaticBackground As Bitmap
    Public rctSprite As System.Drawing.Rectangle
    Public bmpScrn1 As Bitmap
    Public bmpScrn2 As Bitmap
    Public bmpScrn3 As Bitmap
    Public bmpScrn4 As Bitmap

#End Region
    ''' <summary>
    ''' Curve samples: the index is the horizontal pixel before the 20-pixel draw offset, and the
    ''' value is the vertical pixel, with 168 as the flat baseline. Only indices 3, 6, ..., 198 are
    ''' drawn.
    ''' </summary>
    Dim WavePlot(200) As Double
    ''' <summary>
    ''' Both start positions and the 3-pixel timer step are multiples of 3, so every bump point
    ''' lands on a sampled index of WavePlot.
    ''' </summary>
    Dim Wave1_Pos As Integer = 33
    Dim Wave2_Pos As Integer = 168
    ''' <summary>
    ''' Signed amplitudes: positive values raise a bump above the baseline and negative values sink
    ''' it below.
    ''' </summary>
    Dim Wave1_Amp As Integer = 8
    Dim Wave2_Amp As Integer = 4
    Dim isloaded As Boolean
    Dim intScreenMode As Integer

    Dim PlotPen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Dim DarkBluePen As New System.Drawing.Pen(System.Drawing.Color.DarkBlue)
#Region "Graphics Functions"
    ''' <summary>
    ''' Must run before any draw function. The background JPEG is decoded three times so the
    ''' display, composition and clean copies are separate Bitmap objects. Resource names are the
    ''' assembly name plus "." plus the file name.
    ''' </summary>
    Public Function GraphicsInit()
        Dim strFilename As String = "z_1dmotion.jpg"
        atrImage = New ImageAttributes
        atrImage.SetColorKey(Color.White, Color.White)
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))

        bmpScrn1 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & ".z10_Screen1.PNG"))
        bmpScrn2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & ".z10_Screen2.PNG"))
        bmpScrn3 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & ".z10_Screen3.PNG"))
        bmpScrn4 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & ".z10_Screen4.PNG"))

    End Function

    ''' <summary>
    ''' Creates fresh Graphics objects on each call and disposes them at the end. The overlay is
    ''' drawn unscaled at the top-left corner, using its own size as the destination rectangle.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn1() As Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width
        rctSprite.Height = bmpScrn1.Height
        objScreenBack.DrawImage(bmpScrn1, rctSprite, _
          0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap

    End Function
    Public Function GraphicsDrawBackgroundAndbmpScrn2() As Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn2.Width
        rctSprite.Height = bmpScrn2.Height
        objScreenBack.DrawImage(bmpScrn2, rctSprite, _
          0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' temp is an Integer. The divisions below are exact because ctr and the position differ by
        ' a multiple of 3.
        Dim ctr, temp As Integer
        ' Reset to the baseline is required because the bump loops add to the existing values, so
        ' repeated redraws would otherwise stack.
        For ctr = 1 To 200
            WavePlot(ctr) = 168

        Next


        ' With Wave1_Pos 33 and Wave1_Amp 8, ctr runs 9 to 57 and temp runs -8 to 8. The value is
        ' temp^2 - 64 + 168, giving 104 at the centre (64 pixels up, since y grows downward) and
        ' 168 at both ends. An amplitude of 0 touches only ctr = 33 and adds nothing.
        For ctr = Wave1_Pos - 3 * Abs(Wave1_Amp) To Wave1_Pos + 3 * Abs(Wave1_Amp) Step 3
            If Wave1_Amp >= 0 Then
                temp = -1 * (Wave1_Pos - ctr) / 3
                WavePlot(ctr) = temp ^ 2 - Wave1_Amp ^ 2 + WavePlot(ctr)
            Else
                temp = -1 * (Wave1_Pos - ctr) / 3
                ' Mirror image of the positive case: -temp^2 + A^2 lowers the centre by A^2 pixels
                ' and returns to the baseline at the ends.
                WavePlot(ctr) = -1 * temp ^ 2 + Abs(Wave1_Amp) ^ 2 + WavePlot(ctr)
            End If
        Next

        ' Adds onto the same array, so where the two spans overlap the heights sum. At the start
        ' positions, wave 1 covers 9 to 57 and wave 2 covers 156 to 180, so they only meet once
        ' the timer moves them together.
        For ctr = Wave2_Pos - 3 * Abs(Wave2_Amp) To Wave2_Pos + 3 * Abs(Wave2_Amp) Step 3
            If Wave2_Amp >= 0 Then
                temp = -1 * (Wave2_Pos - ctr) / 3
                WavePlot(ctr) = temp ^ 2 - Wave2_Amp ^ 2 + WavePlot(ctr)
            Else
                temp = -1 * (Wave2_Pos - ctr) / 3
                WavePlot(ctr) = -1 * temp ^ 2 + Abs(Wave2_Amp) ^ 2 + WavePlot(ctr)
            End If
        Next

        ' Joins each sampled point to the previous one, shifted 20 pixels right. A second line one
        ' pixel higher thickens the curve, and CInt rounds the values to pixels.
        For ctr = 6 To 200 Step 3
            objScreenBack.DrawLine(DarkBluePen, ctr - 3 + 20, CInt(WavePlot(ctr - 3) - 1), ctr + 20, CInt(WavePlot(ctr) - 1))
            objScreenBack.DrawLine(DarkBluePen, ctr - 3 + 20, CInt(WavePlot(ctr - 3)), ctr + 20, CInt(WavePlot(ctr)))

        Next
        ' Two 17 by 97 outline boxes at x = 1 and x = 221, sharing the top y of 119.
        Dim rct As New Rectangle
        rct.Width = 17
        rct.Height = 97
        rct.X = 1
        rct.Y = 119
        objScreenBack.DrawRectangle(PlotPen, rct)
        rct.X = 221
        rct.Y = 119
        objScreenBack.DrawRectangle(PlotPen, rct)


        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap

    End Function
    Public Function GraphicsDrawBackgroundAndbmpScrn3() As Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn3.Width
        rctSprite.Height = bmpScrn3.Height
        objScreenBack.DrawImage(bmpScrn3, rctSprite, _
          0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function
    Public Function GraphicsDrawBackgroundAndbmpScrn4() As Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn4.Width
        rctSprite.Height = bmpScrn4.Height
        objScreenBack.DrawImage(bmpScrn4, rctSprite, _
          0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function
    ''' <summary>
    ''' Releases every bitmap, the image attributes and both pens. Any later draw call would use
    ''' disposed objects.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpScrn1.Dispose()
        bmpScrn2.Dispose()
        bmpScrn3.Dispose()
        bmpScrn4.Dispose()
        rctSprite = Nothing
        objDisplay = Nothing
        objScreenBack = Nothing
        PlotPen.Dispose()
        DarkBluePen.Dispose()
    End Function
#End Region
    ''' <summary>
    ''' Icons are added in the order their image indices are assigned below. Buttons(1) receives no
    ''' image.
    ''' </summary>
    Private Sub frmWaves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))
        imgTools.Images.Add(GetIcon("back4"))
        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3
        ToolBar1.Buttons(5).ImageIndex = 4
        '---------End of menu icons---------
        GraphicsInit()

        ' SubForm picks the starting screen. If it matches none of 1 to 4, picMain is left without
        ' an image.
        If SubForm = 1 Then
            mnuScreen1_Click(Nothing, Nothing)
        End If

        If SubForm = 2 Then
            mnuScreen2_Click(Nothing, Nothing)
        End If

        If SubForm = 3 Then
            mnuScreen3_Click(Nothing, Nothing)
        End If
        If SubForm = 4 Then
            mnuScreen4_Click(Nothing, Nothing)
        End If
        ' Set last so that trackbar ValueChanged events raised before loading completes do not
        ' trigger a redraw.
        isloaded = True
    End Sub


    Private Sub frmWaves_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The timer stops before disposal so a pending Tick cannot draw with disposed bitmaps.
        If Timer1.Enabled Then Timer1.Enabled = False
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub mnuScreen1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreen1.Click
        intScreenMode = 1
        If Timer1.Enabled Then Timer1.Enabled = False
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
        TrackBar1.Visible = False
        TrackBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike the other screens, the timer and the current wave positions are left as they are, so
    ''' the screen redraws the pulses where they were.
    ''' </summary>
    Private Sub mnuScreen2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreen2.Click
        intScreenMode = 2
        Dim ctr As Integer
        For ctr = 1 To 200
            WavePlot(ctr) = 168

        Next
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
        TrackBar1.Visible = True
        TrackBar2.Visible = True
    End Sub

    Private Sub mnuScreen3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreen3.Click
        intScreenMode = 3
        If Timer1.Enabled Then Timer1.Enabled = False
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
        TrackBar1.Visible = False
        TrackBar2.Visible = False
    End Sub
    Private Sub mnuScreen4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreen4.Click
        intScreenMode = 4
        If Timer1.Enabled Then Timer1.Enabled = False
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
        TrackBar1.Visible = False
        TrackBar2.Visible = False
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Close is handled first and works at any time. The screen buttons below are ignored while
        ' the animation is running.
        If e.Button Is ToolBarButton1 Then
            Close()
        End If
        If Timer1.Enabled Then
        Else
            If e.Button Is ToolBarButton3 Then
                mnuScreen1_Click(Nothing, Nothing)
            End If
            If e.Button Is ToolBarButton4 Then
                mnuScreen2_Click(Nothing, Nothing)
            End If
            If e.Button Is ToolBarButton5 Then
                mnuScreen3_Click(Nothing, Nothing)
            End If
            If e.Button Is ToolBarButton6 Then
                mnuScreen4_Click(Nothing, Nothing)
            End If

        End If
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim about As New frmAbout
        about.ShowDialog()
        about.Dispose()
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        If isloaded Then
            ' Maps the trackbar value to a signed amplitude: 11 gives 0, 19 gives 8 and 3 gives
            ' -8. The curve then redraws at once, even while paused.
            Wave1_Amp = TrackBar1.Value - 11
            Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
        End If
    End Sub

    Private Sub TrackBar2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged
        If isloaded Then
            Wave2_Amp = TrackBar2.Value - 11
            Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()

        End If
    End Sub

    ''' <summary>
    ''' Each tick moves the bumps 3 pixels toward each other. After 45 ticks Wave1_Pos is 168 and
    ''' Wave2_Pos is 33, so the bumps have swapped places. The 46th tick sees 168 &gt; 166, stops
    ''' the timer and restores the start positions without redrawing, which leaves the swapped frame
    ''' on screen.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Wave1_Pos > 166 Then
            Timer1.Enabled = False
            Dim ctr As Integer
            For ctr = 1 To 200
                WavePlot(ctr) = 168

            Next
            Wave1_Pos = 33
            Wave2_Pos = 168
        Else
            Wave1_Pos = Wave1_Pos + 3
            Wave2_Pos = Wave2_Pos - 3
            Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
        End If
    End Sub

    ''' <summary>
    ''' Only on screen 2, three picMain pixel regions act as controls, hit-tested here. The first
    ''' starts the timer, the second pauses it, and the third stops it, resets the positions and
    ''' redraws.
    ''' </summary>
    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown
        If intScreenMode = 2 Then
            If (e.X >= 150 And e.X <= 172) And (e.Y >= 237 And e.Y <= 260) Then
                If Timer1.Enabled = False Then
                    Timer1.Enabled = True
                End If
            End If
            If (e.X >= 179 And e.X <= 202) And (e.Y >= 237 And e.Y <= 260) Then
                If Timer1.Enabled Then
                    Timer1.Enabled = False
                End If
            End If
            If (e.X >= 210 And e.X <= 231) And (e.Y >= 237 And e.Y <= 260) Then
                Timer1.Enabled = False
                Dim ctr As Integer
                For ctr = 1 To 200
                    WavePlot(ctr) = 168

                Next
                Wave1_Pos = 33
                Wave2_Pos = 168
                ' Redraw is needed here because the Tick handler never draws after a reset, so the
                ' old frame would stay visible.
                Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
            End If

        End If
    End Sub


End Class
