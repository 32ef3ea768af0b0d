Option Strict Off
Option Explicit On

Imports System.Reflection

Partial Public Class frmCircular

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Globals"

    'For the centripetal force animation, use caution whenever a segment may possibly
    'overlap itself otherwise the animation may appear strange

    'Graphics
    Public atrImage As System.Drawing.Imaging.ImageAttributes

    'objDisplay is the graphic object that represents what the user will see
    Public objDisplay As System.Drawing.Graphics
    'objScreenBack contains top layer of background and sprite image
    Public objScreenBack As System.Drawing.Graphics

    'objDisplayBitmap contains all layers of the animation (each new layer is added to previous layers)
    Public objDisplayBitmap As System.Drawing.Bitmap
    'objScreenBackBitmap contains the top layer of the background and sprite image
    Public objScreenBackBitmap As System.Drawing.Bitmap

    'objStaticBackground does not change with subsequent calls to functions
    Public objStaticBackground As System.Drawing.Bitmap

    'Graphics objects (pic, gif, bmp, jpg, or rectangle grid coordinates)...must be GLOBAL variables
    Public bmpBall As System.Drawing.Bitmap
    Public bmpAccEq As System.Drawing.Bitmap
    Public bmpForceEq As System.Drawing.Bitmap
    Public bmpCircleDemo As System.Drawing.Bitmap
    Public bmpDot As System.Drawing.Bitmap

    'Graphics pens
    Dim BlackPen As System.Drawing.Pen

    'Graphics brushes
    Dim BlueBrush As System.Drawing.SolidBrush
    Dim RedBrush As System.Drawing.SolidBrush

    'Location of bmpBall
    Public rctSprite As System.Drawing.Rectangle

    'Collection of cartesian coordinates that lie on a circle
    Dim CircleCoords(45) As SpacePoint
    Dim CircleOuterCoords1(45) As SpacePoint
    Dim CircleOuterCoords2(45) As SpacePoint
    Dim CircleOuterCoords3(45) As SpacePoint
    Dim CircleOuterCoords4(45) As SpacePoint
    Dim CircleOuterCoords5(45) As SpacePoint
    Dim CircleOuterCoords6(45) As SpacePoint
    Dim CircleOuterCoords7(45) As SpacePoint
    Dim CircleInnerCoords1(45) As SpacePoint
    Dim CircleInnerCoords2(45) As SpacePoint
    Dim CircleInnerCoords3(45) As SpacePoint
    Dim CircleInnerCoords4(45) As SpacePoint
    Dim CircleInnerCoords5(45) As SpacePoint
    Dim CircleInnerCoords6(45) As SpacePoint
    Dim CircleInnerCoords7(45) As SpacePoint


    Dim CircleCenter As SpacePoint
    Dim CircleRadius As Double
    Dim CirclePointNumber As Integer
    Dim bolVelocity As Boolean = True
    Dim bolForce As Boolean = True

    Dim intVelX As Integer
    Dim intVelY As Integer
    Dim intPosX As Integer
    Dim intPosY As Integer

    Dim intScreenMode As Integer

#End Region


#Region "Graphics Routines"

    ''' <summary>
    ''' Must run before any draw routine and before GraphicsDisposeAll, which disposes every bitmap
    ''' loaded here. Each resource name is the assembly name plus the file name, so renaming the
    ''' assembly or an embedded file makes the stream lookup fail.
    ''' </summary>
    Function GraphicsInit()

        Dim strImage As String
        strImage = "z_1dmotion.jpg"

        'Graphics pens
        BlackPen = New System.Drawing.Pen(System.Drawing.Color.Black)

        'Graphics brushes
        BlueBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Blue)
        RedBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Red)

        'Declare image attributes
        atrImage = New System.Drawing.Imaging.ImageAttributes

        'All white pixels are declared transparent
        atrImage.SetColorKey(System.Drawing.Color.White, System.Drawing.Color.White)

        'Build static background and assign to bitmaps
        objDisplayBitmap = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & "." & strImage))
        ' Three bitmaps are loaded from the same resource so the display, the working layer and
        ' the untouched background are separate images. Drawing on one leaves the others
        ' unchanged.
        objScreenBackBitmap = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & "." & strImage))
        objStaticBackground = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & "." & strImage))

        'Create a new bitmap for the sprite
        bmpBall = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & ".z3_Ball.PNG"))
        bmpAccEq = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & ".z3_acceleration_equations.PNG"))
        bmpForceEq = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & ".z3_force_equations.PNG"))
        bmpCircleDemo = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & ".z3_circle_demo.PNG"))
        bmpDot = New Bitmap(Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name & ".z_dot.PNG"))

    End Function

    'Draw screen background and render screen
    Function GraphicsDrawBackgroundAndSpriteAcceleration() As Drawing.Image

        ' Every draw routine returns the same objDisplayBitmap instance. picMain.Image is
        ' therefore reassigned to the same object on each frame, not to a new image.
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)

        'Draw background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw Sprites
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpAccEq.Width
        rctSprite.Height = bmpAccEq.Height
        'target/displayed color of logo area covered by an image with a white background, the attribute will translate a white background to
        'a transparent background.  The translation is one-for-one.  Therefore white text to appear on a layer must
        'have a white background (otherwise, the translation will apply to the text pixels also, making the text disappear).
        objScreenBack.DrawImage(bmpAccEq, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)

        'Paste background and top layer image
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    'Draw screen background and render screen
    Function GraphicsDrawBackgroundAndSpriteForce() As Drawing.Image

        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)

        'Draw background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw Sprites
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpForceEq.Width
        rctSprite.Height = bmpForceEq.Height
        'target/displayed color of logo area covered by an image with a white background, the attribute will translate a white background to
        'a transparent background.  The translation is one-for-one.  Therefore white text to appear on a layer must
        'have a white background (otherwise, the translation will apply to the text pixels also, making the text disappear).
        objScreenBack.DrawImage(bmpForceEq, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)

        'Paste background and top layer image
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Draws one frame of the demo. PointNumber 1 to 45 draws the ball on the circle with its
    ''' string and whichever arrows are enabled. -1 draws the released ball at intPosX, intPosY with
    ''' no string or arrows. Any other value fails on the array index.
    ''' </summary>
    Function GraphicsDrawBackgroundAndSpriteForceDemo(PointNumber As Integer) As Drawing.Image

        ' Seven vertices, matching the seven outline arrays for each arrow.
        Dim ArrowPoints(6) As Point

        ' Each frame first repaints the static background onto objScreenBackBitmap, which erases
        ' the previous ball and arrows. Skipping that step leaves a trail.
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)

        'Draw background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw Sprites
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpCircleDemo.Width
        rctSprite.Height = bmpCircleDemo.Height
        'target/displayed color of logo area covered by an image with a white background, the attribute will translate a white background to
        'a transparent background.  The translation is one-for-one.  Therefore white text to appear on a layer must
        'have a white background (otherwise, the translation will apply to the text pixels also, making the text disappear).
        objScreenBack.DrawImage(bmpCircleDemo, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)

        If PointNumber <> -1 Then
            'Draw ball
            rctSprite.X = CInt(CircleCoords(PointNumber).X - 8)
            rctSprite.Y = CInt(CircleCoords(PointNumber).Y - 8)
            rctSprite.Width = bmpBall.Width
            rctSprite.Height = bmpBall.Height
            ' The string is drawn before the arrows and the ball so they cover it.
            objScreenBack.DrawLine(BlackPen, CInt(CircleCenter.X), CInt(CircleCenter.Y), CInt(CircleCoords(PointNumber).X), CInt(CircleCoords(PointNumber).Y))
            If bolVelocity = True Then
                ArrowPoints(0).X = CInt(CircleOuterCoords1(PointNumber).X)
                ArrowPoints(0).Y = CInt(CircleOuterCoords1(PointNumber).Y)
                ArrowPoints(1).X = CInt(CircleOuterCoords2(PointNumber).X)
                ArrowPoints(1).Y = CInt(CircleOuterCoords2(PointNumber).Y)
                ArrowPoints(2).X = CInt(CircleOuterCoords3(PointNumber).X)
                ArrowPoints(2).Y = CInt(CircleOuterCoords3(PointNumber).Y)
                ArrowPoints(3).X = CInt(CircleOuterCoords4(PointNumber).X)
                ArrowPoints(3).Y = CInt(CircleOuterCoords4(PointNumber).Y)
                ArrowPoints(4).X = CInt(CircleOuterCoords5(PointNumber).X)
                ArrowPoints(4).Y = CInt(CircleOuterCoords5(PointNumber).Y)
                ArrowPoints(5).X = CInt(CircleOuterCoords6(PointNumber).X)
                ArrowPoints(5).Y = CInt(CircleOuterCoords6(PointNumber).Y)
                ArrowPoints(6).X = CInt(CircleOuterCoords7(PointNumber).X)
                ArrowPoints(6).Y = CInt(CircleOuterCoords7(PointNumber).Y)
                objScreenBack.FillPolygon(RedBrush, ArrowPoints)
                objScreenBack.DrawPolygon(BlackPen, ArrowPoints)
            End If
            If bolForce = True Then
                ArrowPoints(0).X = CInt(CircleInnerCoords1(PointNumber).X)
                ArrowPoints(0).Y = CInt(CircleInnerCoords1(PointNumber).Y)
                ArrowPoints(1).X = CInt(CircleInnerCoords2(PointNumber).X)
                ArrowPoints(1).Y = CInt(CircleInnerCoords2(PointNumber).Y)
                ArrowPoints(2).X = CInt(CircleInnerCoords3(PointNumber).X)
                ArrowPoints(2).Y = CInt(CircleInnerCoords3(PointNumber).Y)
                ArrowPoints(3).X = CInt(CircleInnerCoords4(PointNumber).X)
                ArrowPoints(3).Y = CInt(CircleInnerCoords4(PointNumber).Y)
                ArrowPoints(4).X = CInt(CircleInnerCoords5(PointNumber).X)
                ArrowPoints(4).Y = CInt(CircleInnerCoords5(PointNumber).Y)
                ArrowPoints(5).X = CInt(CircleInnerCoords6(PointNumber).X)
                ArrowPoints(5).Y = CInt(CircleInnerCoords6(PointNumber).Y)
                ArrowPoints(6).X = CInt(CircleInnerCoords7(PointNumber).X)
                ArrowPoints(6).Y = CInt(CircleInnerCoords7(PointNumber).Y)
                objScreenBack.FillPolygon(BlueBrush, ArrowPoints)
                objScreenBack.DrawPolygon(BlackPen, ArrowPoints)
            End If
            ' The ball is drawn last so it sits above both arrows.
            objScreenBack.DrawImage(bmpBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            If bolVelocity = True Then
                ' These dots mark a toggle as on. Their positions must stay matched to the hit
                ' boxes in picMain_MouseDown (X 135 to 145, Y 116 to 124 and 134 to 142).
                rctSprite.X = 139
                rctSprite.Y = 120
                rctSprite.Width = bmpDot.Width
                rctSprite.Height = bmpDot.Height
                objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            End If
            If bolForce = True Then
                rctSprite.X = 139
                rctSprite.Y = 138
                rctSprite.Width = bmpDot.Width
                rctSprite.Height = bmpDot.Height
                objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            End If
        Else
            rctSprite.X = intPosX - 8
            rctSprite.Y = intPosY - 8
            rctSprite.Width = bmpBall.Width
            rctSprite.Height = bmpBall.Height
            objScreenBack.DrawImage(bmpBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            If bolVelocity = True Then
                rctSprite.X = 139
                rctSprite.Y = 120
                rctSprite.Width = bmpDot.Width
                rctSprite.Height = bmpDot.Height
                objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            End If
            If bolForce = True Then
                rctSprite.X = 139
                rctSprite.Y = 138
                rctSprite.Width = bmpDot.Width
                rctSprite.Height = bmpDot.Height
                objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, System.Drawing.GraphicsUnit.Pixel, atrImage)
            End If
        End If

        'Paste background and top layer image (top layer image overwrites background image - reduces unwanted plotted points)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function


    ''' <summary>
    ''' Valid only after GraphicsInit has loaded every bitmap disposed here.
    ''' </summary>
    Function GraphicsDisposeAll()

        'Graphics
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpBall.Dispose()
        bmpAccEq.Dispose()
        bmpForceEq.Dispose()
        bmpCircleDemo.Dispose()
        bmpDot.Dispose()

        'Pens
        BlackPen.Dispose()
        BlackPen = Nothing

        ' brushes
        BlueBrush.Dispose()
        BlueBrush = Nothing
        RedBrush.Dispose()
        RedBrush = Nothing

        'Rectangles and Coordinates
        rctSprite = Nothing

        'Graphics display objects
        objDisplay = Nothing
        objScreenBack = Nothing

    End Function

#End Region

#Region "General Form Routines"

    'Load form
    Private Sub frmCircular_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Add toolbar icons to imagelist object
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))

        'Assign icons to toolbar
        ToolBar1.Buttons(0).ImageIndex = 0
        ' Button index 1 is the separator, so the four images go to buttons 0, 2, 3 and 4.
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3

        'Build static background and assign to bitmaps, load sprites etc.
        GraphicsInit()

        'Initialize location variables
        CircleCenter.X = 72
        CircleCenter.Y = 200

        CircleRadius = 50

        ' PopulateCircleCoords reads CircleCenter and CircleRadius, so they must be set first. The
        ' center position, together with the toggle and button hit boxes, is tied to the layout of
        ' the circle demo image.
        PopulateCircleCoords()

        ' SubForm picks the first screen. Any value other than 1, 2 or 3 leaves the picture empty
        ' until a menu or toolbar choice is made.
        If SubForm = 1 Then
            mnuAcc_Click(Nothing, Nothing)
        End If
        If SubForm = 2 Then
            mnuCentForce_Click(Nothing, Nothing)
        End If
        If SubForm = 3 Then
            mnuForce_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Builds the ball path and both arrow outlines once, from CircleCenter and CircleRadius, so
    ''' those must be set before this runs. Only indices 1 to 45 are filled. Index 0 stays at zero
    ''' and is never drawn, because the animation counter runs from 1 to 45.
    ''' </summary>
    Private Function PopulateCircleCoords()

        'PointZero is the unit circle parameter where theta = 0
        Dim PointZero As SpacePoint
        'The first seven points are unit circle parameters, the latter seven points are outside the unit circle
        Dim CP1 As SpacePoint
        Dim CP2 As SpacePoint
        Dim CP3 As SpacePoint
        Dim CP4 As SpacePoint
        Dim CP5 As SpacePoint
        Dim CP6 As SpacePoint
        Dim CP7 As SpacePoint
        Dim COP1 As SpacePoint
        Dim COP2 As SpacePoint
        Dim COP3 As SpacePoint
        Dim COP4 As SpacePoint
        Dim COP5 As SpacePoint
        Dim COP6 As SpacePoint
        Dim COP7 As SpacePoint
        'Point number is for the iterations
        Dim intPointNo As Integer

        'Fill coordinate collection with coordinations that would make up a circle of a specified origin and radius (of a specified resolution)
        'Theta is the angle between consecutive point b/w center and unit circle params for a specified resolution (resolution currently set at 45)

        PointZero.X = CircleCenter.X
        ' With center (72, 200) and radius 50, PointZero is (72, 150). That is the top of the
        ' circle in screen coordinates, where Y grows downward.
        PointZero.Y = CircleCenter.Y - CircleRadius

        ' defining the 'coordinate definition parameters' for the unrotated line segment

        COP1.X = CircleCenter.X
        ' The velocity outline is a 7-vertex arrow lying along the tangent at PointZero. It has a
        ' 4-pixel-wide shaft from the center's X out to X + 22, a 12-pixel-wide head, and its tip
        ' at X + 30. With the load values the tip is (102, 150).
        COP1.Y = PointZero.Y - 2

        COP2.X = CircleCenter.X + 30 - 8
        COP2.Y = PointZero.Y - 2

        COP3.X = CircleCenter.X + 30 - 8
        COP3.Y = PointZero.Y - 6

        ' COP4 is the arrow tip. Timer1_Tick reads it as the release direction, so moving this
        ' point changes both release speed and direction.
        COP4.X = CircleCenter.X + 30
        COP4.Y = PointZero.Y

        COP5.X = CircleCenter.X + 30 - 8
        COP5.Y = PointZero.Y + 6

        COP6.X = CircleCenter.X + 30 - 8
        COP6.Y = PointZero.Y + 2

        COP7.X = CircleCenter.X
        COP7.Y = PointZero.Y + 2

        ' The force outline points from the ball toward the center. Its shaft runs from Y 150 to
        ' 182 and its head ends at the tip (72, 190), 10 pixels short of the center at Y 200. The
        ' length 40 is fixed and does not scale with CircleRadius, so with a radius under 40 the
        ' tip would pass the center.
        CP1.X = PointZero.X - 2
        CP1.Y = PointZero.Y

        CP2.X = PointZero.X - 2
        CP2.Y = CircleCenter.Y - CircleRadius + 40 - 8

        CP3.X = PointZero.X - 6
        CP3.Y = CircleCenter.Y - CircleRadius + 40 - 8

        CP4.X = CircleCenter.X
        CP4.Y = CircleCenter.Y - CircleRadius + 40

        CP5.X = PointZero.X + 6
        CP5.Y = CircleCenter.Y - CircleRadius + 40 - 8

        CP6.X = PointZero.X + 2
        CP6.Y = CircleCenter.Y - CircleRadius + 40 - 8

        CP7.X = PointZero.X + 2
        CP7.Y = PointZero.Y

        ' rotating the 'definition' parameters for each iteration
        For intPointNo = 1 To 45
            ' The angle argument steps by 8, from 8 up to 360 (45 × 8). Changing the point count
            ' means changing this step, the array bounds and the wrap test in Timer1_Tick
            ' together.
            CircleCoords(intPointNo) = XYrotation(CircleCenter, PointZero, 8 * intPointNo)
            CircleOuterCoords1(intPointNo) = XYrotation(CircleCenter, COP1, 8 * intPointNo)
            CircleOuterCoords2(intPointNo) = XYrotation(CircleCenter, COP2, 8 * intPointNo)
            CircleOuterCoords3(intPointNo) = XYrotation(CircleCenter, COP3, 8 * intPointNo)
            CircleOuterCoords4(intPointNo) = XYrotation(CircleCenter, COP4, 8 * intPointNo)
            CircleOuterCoords5(intPointNo) = XYrotation(CircleCenter, COP5, 8 * intPointNo)
            CircleOuterCoords6(intPointNo) = XYrotation(CircleCenter, COP6, 8 * intPointNo)
            CircleOuterCoords7(intPointNo) = XYrotation(CircleCenter, COP7, 8 * intPointNo)
            CircleInnerCoords1(intPointNo) = XYrotation(CircleCenter, CP1, 8 * intPointNo)
            CircleInnerCoords2(intPointNo) = XYrotation(CircleCenter, CP2, 8 * intPointNo)
            CircleInnerCoords3(intPointNo) = XYrotation(CircleCenter, CP3, 8 * intPointNo)
            CircleInnerCoords4(intPointNo) = XYrotation(CircleCenter, CP4, 8 * intPointNo)
            CircleInnerCoords5(intPointNo) = XYrotation(CircleCenter, CP5, 8 * intPointNo)
            CircleInnerCoords6(intPointNo) = XYrotation(CircleCenter, CP6, 8 * intPointNo)
            CircleInnerCoords7(intPointNo) = XYrotation(CircleCenter, CP7, 8 * intPointNo)
        Next

    End Function

    'Form closing
    Private Sub frmCircular_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Destroy objects
        If Timer1.Enabled = True Then Timer1.Enabled = False
        If Timer2.Enabled = True Then Timer2.Enabled = False
        ' Both timers are stopped first so no tick can draw on the bitmaps disposed here.
        GraphicsDisposeAll()

        'Make calling the visible and reset form control
        StartForm.Visible = True

    End Sub

    'Toolbar: index positions, begins with zero
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        'Close Form
        If e.Button Is ToolBarButton1 Then Close()
        If e.Button Is ToolBarButton3 Then mnuAcc_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton4 Then mnuCentForce_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton5 Then mnuForce_Click(Nothing, Nothing)


    End Sub

#End Region

    Private Sub mnuAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcc.Click

        ' btnCalc_Click reads mode 1. Timers are stopped before drawing so a demo tick cannot
        ' repaint the picture over the equation screen.
        intScreenMode = 1

        'set initial focus
        txtAcc.Visible = True
        txtRadius.Visible = True
        txtVel.Visible = True
        ' Acceleration needs no mass, so the mass box is hidden. Its text is still cleared so that
        ' switching to mode 2 starts with every box empty.
        txtMass.Visible = False
        btnCalc.Visible = True
        InputPanel1.Enabled = True

        'Set the cursor to the start of the text box control
        txtAcc.Text = ""
        txtRadius.Text = ""
        txtVel.Text = ""
        txtMass.Text = ""

        'Disable timers
        If Timer1.Enabled = True Then Timer1.Enabled = False
        If Timer2.Enabled = True Then Timer2.Enabled = False

        'draw the screen (user will see)
        picMain.Image = GraphicsDrawBackgroundAndSpriteAcceleration()

    End Sub

    Private Sub mnuCentForce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCentForce.Click

        ' Mode 2 reuses txtAcc for the force value, which btnCalc_Click solves as F = m·v²/r.
        intScreenMode = 2

        'set initial focus
        txtAcc.Visible = True
        txtRadius.Visible = True
        txtVel.Visible = True
        txtMass.Visible = True
        btnCalc.Visible = True
        InputPanel1.Enabled = True

        'Set the cursor to the start of the text box control
        txtAcc.Text = ""
        txtRadius.Text = ""
        txtVel.Text = ""
        txtMass.Text = ""

        'Disable timers
        If Timer1.Enabled = True Then Timer1.Enabled = False
        If Timer2.Enabled = True Then Timer2.Enabled = False

        'draw the screen (user will see)
        picMain.Image = GraphicsDrawBackgroundAndSpriteForce()

    End Sub

    Private Sub mnuForce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForce.Click

        ' The hidden input boxes keep their text. The first frame appears on the first Timer1 tick
        ' rather than here, and the counter restarts at point 1.
        intScreenMode = 3

        'set initial focus
        txtAcc.Visible = False
        txtRadius.Visible = False
        txtVel.Visible = False
        txtMass.Visible = False
        btnCalc.Visible = False
        InputPanel1.Enabled = False

        CirclePointNumber = 1
        If Timer2.Enabled = True Then Timer2.Enabled = False
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' The release velocity is the offset from the ball to the velocity arrow tip, so a
        ' released ball leaves along the drawn arrow. At point 45 that offset is (30, 0); divided
        ' by 5 it gives 6 pixels per Timer2 tick in X and 0 in Y.
        intVelX = CInt(CircleOuterCoords4(CirclePointNumber).X - CircleCoords(CirclePointNumber).X)
        intVelY = CInt(CircleOuterCoords4(CirclePointNumber).Y - CircleCoords(CirclePointNumber).Y)

        ' CInt rounds to the nearest integer, with halves going to even. At some angles this turns
        ' the release direction slightly off the tangent.
        intVelX = CInt(intVelX / 5)
        intVelY = CInt(intVelY / 5)

        ' Position is captured before the counter advances, so a release starts from where the
        ' ball was last drawn.
        intPosX = CInt(CircleCoords(CirclePointNumber).X)
        intPosY = CInt(CircleCoords(CirclePointNumber).Y)

        'draw the new screen (user will see)
        picMain.Image = GraphicsDrawBackgroundAndSpriteForceDemo(CirclePointNumber)

        CirclePointNumber = CirclePointNumber + 1

        ' The arrays end at index 45, so the counter must wrap before it is used as index 46.
        If CirclePointNumber = 46 Then CirclePointNumber = 1

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' There is no bounds test here. The ball keeps moving until Play, Pause, a screen change
        ' or closing the form disables Timer2.
        intPosX += intVelX
        intPosY += intVelY

        picMain.Image = GraphicsDrawBackgroundAndSpriteForceDemo(-1)

    End Sub

    ''' <summary>
    ''' Exactly one box must be blank, and it is filled from the others. Every box, the blank one
    ''' included, goes through NumericCheck, so it must accept an empty string or every request is
    ''' rejected. In mode 3 the button is hidden, and other modes have no case, so nothing happens.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        Dim strMass As String
        Dim strVel As String
        Dim strAcc As String
        Dim strRadius As String
        Dim intGoodData As Integer
        Dim intBlank As Integer

        strMass = txtMass.Text
        strVel = txtVel.Text
        strAcc = txtAcc.Text
        strRadius = txtRadius.Text

        Select Case intScreenMode

            Case 1
                If strVel = "" Then intBlank = intBlank + 1
                If strAcc = "" Then intBlank = intBlank + 1
                If strRadius = "" Then intBlank = intBlank + 1

                'Numerical Checks
                If NumericCheck(strVel) = False Then intGoodData = intGoodData + 1
                If NumericCheck(strAcc) = False Then intGoodData = intGoodData + 1
                If NumericCheck(strRadius) = False Then intGoodData = intGoodData + 1

                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                ElseIf intGoodData > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                Else
                    ' Uses a = v²/r rearranged. For example, v = 10 and r = 5 give a = 20, and a =
                    ' 20 with r = 5 gives v = √100 = 10. This is Double arithmetic, so a zero
                    ' divisor shows Infinity or NaN and a negative value under the square root
                    ' shows NaN, with no error message.
                    If strVel = "" Then txtVel.Text = (CDbl(strAcc) * CDbl(strRadius)) ^ 0.5
                    If strAcc = "" Then txtAcc.Text = (CDbl(strVel) ^ 2) / CDbl(strRadius)
                    If strRadius = "" Then txtRadius.Text = (CDbl(strVel) ^ 2) / CDbl(strAcc)
                End If

            Case 2
                If strMass = "" Then intBlank = intBlank + 1
                If strVel = "" Then intBlank = intBlank + 1
                If strAcc = "" Then intBlank = intBlank + 1
                If strRadius = "" Then intBlank = intBlank + 1

                'Numerical Checks
                If NumericCheck(strMass) = False Then intGoodData = intGoodData + 1
                If NumericCheck(strVel) = False Then intGoodData = intGoodData + 1
                If NumericCheck(strAcc) = False Then intGoodData = intGoodData + 1
                If NumericCheck(strRadius) = False Then intGoodData = intGoodData + 1

                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                ElseIf intGoodData > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                Else
                    ' Here txtAcc holds force, F = m·v²/r. For example, m = 2, v = 3 and r = 1.5
                    ' give F = 12. Going back, F = 12, r = 1.5 and v = 3 give m = 12 × 1.5 / 9 =
                    ' 2.
                    If strMass = "" Then txtMass.Text = (CDbl(strAcc) * CDbl(strRadius)) / (CDbl(strVel) ^ 2)
                    If strVel = "" Then txtVel.Text = (CDbl(strAcc) * CDbl(strRadius) / CDbl(strMass)) ^ 0.5
                    If strAcc = "" Then txtAcc.Text = (CDbl(strMass) * (CDbl(strVel) ^ 2)) / CDbl(strRadius)
                    If strRadius = "" Then txtRadius.Text = (CDbl(strMass) * (CDbl(strVel) ^ 2)) / CDbl(strAcc)
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Hit boxes act only in mode 3 and are in picMain pixels, tied to the circle demo image.
    ''' Toggling an arrow only flips a flag, and the picture updates on the next timer tick, so
    ''' nothing visibly changes while paused.
    ''' </summary>
    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown

        'Velocity Arrow
        If intScreenMode = 3 Then
            If e.X >= 135 And e.X <= 145 And e.Y >= 116 And e.Y <= 124 Then
                If bolVelocity = True Then
                    bolVelocity = False
                Else
                    bolVelocity = True
                End If
            End If

            'Force Arrow
            If e.X >= 135 And e.X <= 145 And e.Y >= 134 And e.Y <= 142 Then
                If bolForce = True Then
                    bolForce = False
                Else
                    bolForce = True
                End If
            End If

            'Play
            If e.X >= 138 And e.X <= 156 And e.Y >= 161 And e.Y <= 182 Then
                ' Play stops any release and resumes the circle from the saved point number, not
                ' from where the released ball is.
                If Timer2.Enabled = True Then Timer2.Enabled = False
                If Timer1.Enabled = False Then Timer1.Enabled = True
            End If
            'Pause
            If e.X >= 175 And e.X <= 196 And e.Y >= 161 And e.Y <= 182 Then
                If Timer1.Enabled = True Then Timer1.Enabled = False
                If Timer2.Enabled = True Then Timer2.Enabled = False
            End If
            'Animate Tangent Vector
            If e.X >= 207 And e.X <= 224 And e.Y >= 161 And e.Y <= 182 Then
                ' Release works only while the ball is circling; when paused or already released
                ' the tap is ignored. It uses the velocity and position from the last Timer1 tick.
                If Timer1.Enabled = True Then
                    If Timer1.Enabled = True Then Timer1.Enabled = False
                    If Timer2.Enabled = False Then Timer2.Enabled = True
                End If
            End If
        End If
    End Sub

#Region "Help"

    'Help web page
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        'Open HTML help file
        ShowIEhelp()

    End Sub

    'About
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        Dim objAbout As New frmAbout

        objAbout.ShowDialog()
        ' The dialog is disposed only after the modal ShowDialog returns.
        objAbout.Dispose()

    End Sub

#End Region

End Class
