' Runs an oscillation lesson with two static picture screens and an interactive spring-mass demo,
' all drawn into picMain. GraphicsInit loads the embedded bitmaps and creates the pens, brushes
' and font; it must run before any drawing function. Each drawing function repaints the
' back-buffer bitmap from the unchanged background and adds an overlay or the spring. It then
' copies the result into the display bitmap and returns that same bitmap object. intScreenMode
' records the current screen, and Start/Stop clicks work only in mode 4, where Timer1 advances
' dblTime and redraws the spring at its current position. On closing, the timer is stopped before
' GraphicsDisposeAll frees every resource.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Public Class frmOsc

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Drawing with these attributes turns pure white pixels transparent, because the colour key
    ''' range is white to white.
    ''' </summary>
    Public atrImage As System.Drawing.Imaging.ImageAttributes
    Public objDisplay As Graphics, objScreenBack As Graphics
    ''' <summary>
    ''' All three are loaded from the same embedded image. The display bitmap is what picMain
    ''' receives, the back buffer is redrawn every frame, and the static copy is never drawn on, so
    ''' each frame starts clean.
    ''' </summary>
    Public objDisplayBitmap As Bitmap, objScreenBackBitmap As Bitmap, objStaticBackground As Bitmap
    Public bmpScrn1 As Bitmap, bmpScrn2 As Bitmap, bmpBall As Bitmap, bmpDemoBack As Bitmap
    Dim BlackPen As Pen
    Dim FrontBrush As SolidBrush
    Dim BackBrush As SolidBrush
    Dim BlackBrush As SolidBrush
    Dim myFont As Font
    ''' <summary>
    ''' Shared destination rectangle for every sprite draw; each use sets all four fields first, so
    ''' no earlier value carries over.
    ''' </summary>
    Public rctSprite As New Rectangle
    Private bolLoaded As Boolean
    ''' <summary>
    ''' Set to 1, 2 or 4 by the menu handlers; only 4 enables the Start and Stop hit areas in
    ''' picMain_MouseDown.
    ''' </summary>
    Private intScreenMode As Integer
    'Spring
    Private dblMass As Double
    Private dblSpringConstant As Double
    Private dblPeriod As Double
    Private dblAngularFreq As Double
    ''' <summary>
    ''' Used for the -A and +A marks before any input value has been read into it.
    ''' </summary>
    Private dblAmplitude As Double = 50
    Private dblTime As Double = 0
    ''' <summary>
    ''' Pixel row offset of the spring's rest end; drawing passes dblPos or the amplitude added to
    ''' this as the spring's bottom.
    ''' </summary>
    Private intEquilibrium As Int32 = 130
    Private dblVelocity As Double
    Private dblAcceleration As Double
    Private dblPos As Double
    Public Function GraphicsInit()
        Dim strFile As String = "z_1dmotion.jpg"
        ' Initialize all global variables
        atrImage = New System.Drawing.Imaging.ImageAttributes
        atrImage.SetColorKey(Color.White, Color.White)
        ' Each resource is read through its own stream, so the three bitmaps are independent and
        ' drawing on the back buffer leaves the static copy untouched.
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFile))
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFile))
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFile))
        BlackPen = New Pen(Color.Black)
        FrontBrush = New SolidBrush(Color.Silver)
        BackBrush = New SolidBrush(Color.Gray)
        BlackBrush = New SolidBrush(Color.Black)
        myFont = New Font("Verdana", 9, FontStyle.Bold)
        'Load bitmaps
        bmpScrn1 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z7_Screen1.PNG"))
        bmpScrn2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z7_Screen2.PNG"))
        bmpDemoBack = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z7_SpringDemo.PNG"))
        bmpBall = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z6_Red20.PNG"))
    End Function

    ''' <summary>
    ''' Draws ten coils between pixel rows intTop and intBottom, with the ball just below intBottom.
    ''' Dividing by 19 and doubling makes Y(9) land exactly on intBottom. For example, with 0 and
    ''' 180 the length is about 18.95, YorigOffset(9) is about 170.5, and Y(9) is 170.5 + 9.47 =
    ''' 180.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpring(ByVal intTop As Integer, ByVal intBottom As Integer) As System.Drawing.Image
        ' Every coil is a parallelogram lineSize pixels thick, spanning from x intX1 on the left
        ' to intX2 on the right.
        Dim intX1 As Integer = 20, intX2 As Integer = 30 + 6, lineSize As Integer = 3, i As Int32
        Dim Y(9) As Double, YorigOffset(9) As Double, PR(3) As Point

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpDemoBack.Width
        rctSprite.Height = bmpDemoBack.Height
        objScreenBack.DrawImage(bmpDemoBack, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' The X values stay fixed for the loops; only the Y values change per coil.
        PR(0).X = intX1
        PR(1).X = intX2
        PR(2).X = intX2
        PR(3).X = intX1

        Dim dblSpringLength As Double
        dblSpringLength = (intBottom - intTop) / 19 * 2
        i = 0
        Do While i <= 9
            YorigOffset(i) = (i * dblSpringLength) + intTop
            Y(i) = (i * dblSpringLength) + intTop + dblSpringLength / 2
            i += 1
        Loop
        'Draw back coils of spring
        i = 0
        ' Nine back coils each link the left end of coil i to the right end of coil i+1. They are
        ' drawn first so the silver front coils paint over them.
        Do While i <= 9 - 1
            PR(0).Y = Y(i)
            PR(1).Y = YorigOffset(i + 1)
            PR(2).Y = YorigOffset(i + 1) + lineSize
            PR(3).Y = Y(i) + lineSize
            objScreenBack.FillPolygon(BackBrush, PR)
            objScreenBack.DrawPolygon(BlackPen, PR)
            i += 1
        Loop
        ' Short stub 10 px right from the lower left end of the last coil, forming the bottom
        ' hook.
        PR(0).Y = Y(9)
        PR(1).Y = Y(9)
        PR(1).X = intX1 + 10
        PR(2).Y = Y(9) + lineSize
        PR(2).X = intX1 + 10
        PR(3).Y = Y(9) + lineSize
        objScreenBack.FillPolygon(BackBrush, PR)
        objScreenBack.DrawPolygon(BlackPen, PR)

        ' Top stub at intTop across the full width; it restores PR(1).X and PR(2).X to intX2,
        ' which the front-coil loop depends on.
        PR(0).Y = YorigOffset(0)
        PR(1).Y = YorigOffset(0)
        PR(1).X = intX2
        PR(2).Y = YorigOffset(0) + lineSize
        PR(2).X = intX2
        PR(3).Y = YorigOffset(0) + lineSize
        objScreenBack.FillPolygon(BackBrush, PR)
        objScreenBack.DrawPolygon(BlackPen, PR)

        'draw parallelogram shapes
        i = 0
        ' Each front coil rises from the left at Y(i) to the right at YorigOffset(i), half a coil
        ' length higher.
        Do While i <= 9 'counts from top to bottom!
            PR(0).Y = Y(i)
            PR(1).Y = YorigOffset(i)
            PR(2).Y = YorigOffset(i) + lineSize
            PR(3).Y = Y(i) + lineSize
            objScreenBack.FillPolygon(FrontBrush, PR)
            objScreenBack.DrawPolygon(BlackPen, PR)
            i += 1
        Loop

        'Draw ball at end of spring
        rctSprite.X = intX1 - 2
        ' Places the ball one pixel below the thickness of the spring's bottom end.
        rctSprite.Y = intBottom + lineSize + 1
        rctSprite.Width = bmpBall.Width
        rctSprite.Height = bmpBall.Height
        objScreenBack.DrawImage(bmpBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)


        Dim dblCol2Start As Double = 155
        ' Six values rounded to two decimals, in a column at x 155 with rows 18 px apart. They
        ' read zero until parameters are first computed.
        objScreenBack.DrawString(Math.Round(dblPeriod, 2).ToString, myFont, BlackBrush, dblCol2Start, 160)
        objScreenBack.DrawString(Math.Round(dblAngularFreq, 2).ToString, myFont, BlackBrush, dblCol2Start, 178)
        objScreenBack.DrawString(Math.Round(dblTime, 2).ToString, myFont, BlackBrush, dblCol2Start, 196)
        objScreenBack.DrawString(Math.Round(dblPos, 2).ToString, myFont, BlackBrush, dblCol2Start, 214)
        objScreenBack.DrawString(Math.Round(dblVelocity, 2).ToString, myFont, BlackBrush, dblCol2Start, 232)
        objScreenBack.DrawString(Math.Round(dblAcceleration, 2).ToString, myFont, BlackBrush, dblCol2Start, 250)

        ' Marks for -A, 0 and +A are offset 14 px down; with equilibrium 130 and amplitude 50 they
        ' fall at rows 94, 144 and 194. The labels sit 7 px above their marks.
        objScreenBack.DrawLine(BlackPen, 50, CInt(intEquilibrium - dblAmplitude + 2 * 7), 50 + 14 + 1, CInt(intEquilibrium - dblAmplitude + 2 * 7))
        objScreenBack.DrawLine(BlackPen, 50, intEquilibrium + 2 * 7, 50 + 14 + 1, intEquilibrium + 2 * 7)
        objScreenBack.DrawLine(BlackPen, 50, CInt(intEquilibrium + dblAmplitude + 2 * 7), 50 + 14 + 1, CInt(intEquilibrium + dblAmplitude + 2 * 7))
        objScreenBack.DrawString("-A", myFont, BlackBrush, 50 + 2 * 10, intEquilibrium - dblAmplitude + 7)
        objScreenBack.DrawString(" 0", myFont, BlackBrush, 50 + 2 * 10, intEquilibrium + 7)
        objScreenBack.DrawString("+A", myFont, BlackBrush, 50 + 2 * 10, intEquilibrium + dblAmplitude + 7)

        ' The Graphics objects are disposed on every call, but the bitmaps persist; picMain is
        ' always handed the same objDisplayBitmap instance.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function
    ''' <summary>
    ''' Same buffer sequence as the spring drawing, with one overlay image instead of the spring.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn1() As System.Drawing.Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width
        rctSprite.Height = bmpScrn1.Height
        objScreenBack.DrawImage(bmpScrn1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function
    Public Function GraphicsDrawBackgroundAndbmpScrn2() As System.Drawing.Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)


        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn2.Width
        rctSprite.Height = bmpScrn2.Height
        objScreenBack.DrawImage(bmpScrn2, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function
    ''' <summary>
    ''' Once this runs, every drawing function would use disposed objects, so it is called only from
    ''' Closing, after the timer is stopped.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpScrn1.Dispose()
        bmpScrn2.Dispose()
        bmpBall.Dispose()
        bmpDemoBack.Dispose()
        BlackPen.Dispose()
        FrontBrush.Dispose()
        BackBrush.Dispose()
        BlackBrush.Dispose()
        myFont.Dispose()
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing
    End Function
    ''' <summary>
    ''' Icons are added in order so image indices 0 to 3 go to buttons 0, 2, 3 and 4. bolLoaded is
    ''' set last so that input ValueChanged events raised during setup skip recalculation.
    ''' </summary>
    Private Sub frmOsc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.imgTools.Images.Add(GetIcon("back"))
        Me.imgTools.Images.Add(GetIcon("back1"))
        Me.imgTools.Images.Add(GetIcon("back2"))
        Me.imgTools.Images.Add(GetIcon("back3"))

        Me.ToolBar1.Buttons(0).ImageIndex = 0
        Me.ToolBar1.Buttons(2).ImageIndex = 1
        Me.ToolBar1.Buttons(3).ImageIndex = 2
        Me.ToolBar1.Buttons(4).ImageIndex = 3
        GraphicsInit()
        If SubForm = 1 Then mnuOscMotion_Click(Nothing, Nothing)
        If SubForm = 2 Then mnuTypes_Click(Nothing, Nothing)
        If SubForm = 3 Then mnuHarmonic_Click(Nothing, Nothing)
        bolLoaded = True
    End Sub
    Private Sub frmOsc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stopping the timer first means no later tick redraws with the resources disposed just
        ' below.
        If Timer1.Enabled Then
            Timer1.Enabled = False
        End If
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    ''' <summary>
    ''' Each screen handler stops the animation and disables InputPanel1 before switching; the
    ''' static screens hide the three inputs.
    ''' </summary>
    Private Sub mnuOscMotion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOscMotion.Click
        intScreenMode = 1
        If Timer1.Enabled Then
            Timer1.Enabled = False

        End If
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        txtA.Visible = False
        txtK.Visible = False
        txtM.Visible = False
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
    End Sub

    Private Sub mnuTypes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTypes.Click
        intScreenMode = 2
        If Timer1.Enabled Then
            Timer1.Enabled = False

        End If
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        txtA.Visible = False
        txtK.Visible = False
        txtM.Visible = False
        Me.picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
    End Sub

    Private Sub mnuHarmonic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHarmonic.Click
        intScreenMode = 4
        If Timer1.Enabled Then
            Timer1.Enabled = False
        End If
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        txtA.Visible = True
        txtK.Visible = True
        txtM.Visible = True
        ' Draws the spring with its bottom at 50 + 130 = 180, which matches the default amplitude
        ' rather than txtA. The text values shown are those left from the last computation.
        Me.picMain.Image = GraphicsDrawBackgroundAndSpring(0, 50 + intEquilibrium)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Simple Harmonic Motion
        dblPos = dblAmplitude * Math.Cos(dblAngularFreq * dblTime)
        dblVelocity = -1 * dblAngularFreq * dblAmplitude * Math.Sin(dblAngularFreq * dblTime)
        dblAcceleration = -1 * (dblAngularFreq ^ 2) * dblAmplitude * Math.Cos(dblAngularFreq * dblTime)
        ' The frame is drawn before dblTime is advanced, so the displayed time matches the
        ' displayed values.
        picMain.Image = GraphicsDrawBackgroundAndSpring(0, dblPos + intEquilibrium)
        ' Time advances 0.2 per tick no matter what interval the timer uses.
        dblTime += 0.2
    End Sub

    Private Sub txtA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA.ValueChanged
        ' Recomputes only when the form is loaded and the animation is stopped. Resetting dblTime
        ' to 0 gives the t = 0 preview, with the bottom at equilibrium + A.
        If bolLoaded And Timer1.Enabled = False Then
            dblTime = 0
            dblMass = CDbl(txtM.Value)
            dblSpringConstant = CDbl(txtK.Value)
            dblAmplitude = CDbl(txtA.Value)
            ' T = 2π√(m/k) and ω = 2π/T = √(k/m); for example, m = 4 and k = 1 give T ≈ 12.57 and
            ' ω = 0.5.
            dblPeriod = 2 * Math.PI * (dblMass / dblSpringConstant) ^ 0.5
            dblAngularFreq = 2 * Math.PI / dblPeriod
            picMain.Image = GraphicsDrawBackgroundAndSpring(0, txtA.Value + intEquilibrium)
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons 1, 3, 4 and 6 map to close and the three screens; the checks are independent, so
        ' each click matches at most one of them.
        If e.Button Is ToolBarButton1 Then
            Me.Close()
        End If
        If e.Button Is ToolBarButton3 Then
            mnuOscMotion_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton4 Then
            mnuTypes_Click(Nothing, Nothing)
        End If
        If e.Button Is Me.ToolBarButton6 Then
            Me.mnuHarmonic_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown

        If intScreenMode = 4 Then
            ' A 24x24 pixel Start area. It rereads the inputs and resets time, so pressing Start
            ' while running restarts from t = 0.
            If e.X >= 207 And e.X <= 230 And e.Y >= 211 And e.Y <= 234 Then 'Start Button
                dblTime = 0
                dblMass = CDbl(txtM.Value)
                dblSpringConstant = CDbl(txtK.Value)
                dblAmplitude = CDbl(txtA.Value)
                dblPeriod = 2 * Math.PI * (dblMass / dblSpringConstant) ^ 0.5
                dblAngularFreq = 2 * Math.PI / dblPeriod
                If Timer1.Enabled = False Then
                    Timer1.Enabled = True
                End If
            End If
            ' The Stop area, 24x24 pixels directly below Start, only disables the timer and leaves
            ' the last frame on screen.
            If e.X >= 207 And e.X <= 230 And e.Y >= 239 And e.Y <= 262 Then 'Stop Button
                If Timer1.Enabled = True Then
                    Timer1.Enabled = False
                End If
            End If

        End If
    End Sub

    Private Sub txtK_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtK.ValueChanged
        ' Same recomputation and preview as the amplitude handler, triggered by the spring
        ' constant input.
        If bolLoaded And Timer1.Enabled = False Then
            dblTime = 0
            dblMass = CDbl(txtM.Value)
            dblSpringConstant = CDbl(txtK.Value)
            dblAmplitude = CDbl(txtA.Value)
            dblPeriod = 2 * Math.PI * (dblMass / dblSpringConstant) ^ 0.5
            dblAngularFreq = 2 * Math.PI / dblPeriod
            picMain.Image = GraphicsDrawBackgroundAndSpring(0, txtA.Value + intEquilibrium)
        End If
    End Sub
    Private Sub txtM_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtM.ValueChanged
        ' Same recomputation and preview as the amplitude handler, triggered by the mass input.
        If bolLoaded And Timer1.Enabled = False Then
            dblTime = 0
            dblMass = CDbl(txtM.Value)
            dblSpringConstant = CDbl(txtK.Value)
            dblAmplitude = CDbl(txtA.Value)
            dblPeriod = 2 * Math.PI * (dblMass / dblSpringConstant) ^ 0.5
            dblAngularFreq = 2 * Math.PI / dblPeriod
            picMain.Image = GraphicsDrawBackgroundAndSpring(0, txtA.Value + intEquilibrium)
        End If
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' The About dialog is modal, so it is disposed only after the user closes it.
        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog()
        frmAbout.Dispose()
    End Sub


End Class
