Imports System.Drawing.Imaging

''' <summary>
''' Momentum form with four reference pages and two animated collision pages. Every frame is
''' composed in off-screen bitmaps and then handed to picMain. Timer1 fires every 200 ms, so the
''' animation runs at 5 frames a second.
''' </summary>
Public Class frmMomentum
    Inherits System.Windows.Forms.Form
    'GraphicsInit - This Sub routine Loads screen images and does prechecking on gaphics. 
    'GraphicsDrawBackgroundAndbmpScrn1 to 4 - These Sub Routines Draw the Background and Sprite to the screen.
    'GraphicsDisposeAll - This Sub Disposes of all Objects used.

    'Public variabes used to manaipulate screen and derived from other objects.
    Public atrImage As ImageAttributes
    Public objDisplay As Graphics 'Used for what you see
    Public objScreenBack As Graphics 'Used for background
    Public objDisplayBitmap As Bitmap 'Used for what you see
    Public objScreenBackBitmap As Bitmap 'Used for background
    Public objStaticBackground As Bitmap 'Used for background

    'sprites.
    Public bmpScrn1 As Bitmap 'what is on the screen.
    Public bmpScrn2 As Bitmap 'what is on the screen.
    Public bmpScrn3 As Bitmap 'what is on the screen.
    Public bmpScrn4 As Bitmap 'what is on the screen.

    Public bmpRedBall As Bitmap
    Public bmpBlueBall As Bitmap
    Private BlueBrush As SolidBrush
    Private RedBrush As SolidBrush
    Private Greenbrush As SolidBrush
    Private myBrush As SolidBrush
    Private Blackpen As Pen
    Public myFont As Font

    Public rctSprite As Rectangle

    ''' <summary>
    ''' 1 and 2 are the static reference pages, 3 the inelastic page and 4 the elastic page.
    ''' Timer1_Tick and picMain_MouseDown act only in 3 and 4.
    ''' </summary>
    Private intScreenMode As Integer = 1
    Private bolLoaded As Boolean = False
    ''' <summary>
    ''' Ball centers in picMain x pixels. The collision pages and Reset overwrite these with 30 and
    ''' 210.
    ''' </summary>
    Private intBlueCenter As Integer = 220
    Private intRedCenter As Integer = 20
    Private intCombinedCenter As Integer
    ''' <summary>
    ''' Velocities in pixels per second along x, with positive meaning rightward.
    ''' </summary>
    Private dblBlueVelocity As Double = -20
    Private dblRedVelocity As Double = 30
    ''' <summary>
    ''' Common velocity after the inelastic collision; Start and Pause on page 3 set it.
    ''' </summary>
    Private dblFinalVelocity As Double
    Private dblInitVelocityRed As Double
    Private dblInitVelocityBlue As Double
    Private bolCollision As Boolean
    ''' <summary>
    ''' Tells a paused run from a stopped one, so Start is ignored while paused.
    ''' </summary>
    Private bolPaused As Boolean

    Public Function GraphicsInit()
        'This Sub loads images 

        Dim strFilename As String

        'jpg filename for background.
        strFilename = "z_1dmotion.jpg"

        'Setup the background color to be invisible.
        atrImage = New ImageAttributes
        ' White pixels become transparent in anything drawn with atrImage, so the overlays and
        ' balls show the background around their shapes. The background itself is drawn without
        ' these attributes.
        atrImage.SetColorKey(Color.White, Color.White)

        'set up brushes and pen objects.
        'This include Blue Brush, Red Brush, Green Brush, Black Brush, and Black Pen
        'Before the Fill command can work, the brush and pen objects need set up.
        ' This part of code simply set up those objects which are then disposed. 
        BlueBrush = New SolidBrush(Color.Blue)
        RedBrush = New SolidBrush(Color.Red)
        Greenbrush = New SolidBrush(Color.Green)
        myBrush = New SolidBrush(Color.Black)
        Blackpen = New Pen(Color.Black)
        myFont = New Font("Verdana", 9, FontStyle.Bold)

        'load images. This loads the background image and the soon to be bouned sprite
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        ' Three separate copies of one background. objStaticBackground stays untouched and erases
        ' the previous frame, objScreenBackBitmap is drawn over on every frame, and
        ' objDisplayBitmap receives the finished frame. Sharing one bitmap between these roles
        ' would leave old balls and arrows on screen.
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))

        ' the bitmap files load all of the sprite bitmaps.

        bmpScrn1 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Momentum.PNG"))
        bmpScrn2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Momentum_Cons.PNG"))
        bmpScrn3 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Coll_Inelastic.PNG"))
        bmpScrn4 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Coll_Elastic.PNG"))

        bmpRedBall = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Red20.PNG"))
        bmpBlueBall = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & "z6_Blue20.PNG"))
    End Function
    ''' <summary>
    ''' First reference page: clean background, then the overlay with white keyed out, then the
    ''' composed frame copied into objDisplayBitmap. The same bitmap object is returned on every
    ''' call, so picMain.Image always refers to it.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn1() As Image
        'This sub retrunes the background image and sprite to the cal module. 

        'These two part set up the the two graphic objects used for screen drawing.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' this line of code redraws the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Tell the program where you want to draw the sprite
        'to the screen and draw it.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width 'Width of one sprite
        rctSprite.Height = bmpScrn1.Height
        objScreenBack.DrawImage(bmpScrn1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' the following line essentially redraws everything.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()


        'The lines of code below will return the whole screen.
        Return objDisplayBitmap

    End Function
    ''' <summary>
    ''' Same steps as the first page, with the second overlay.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn2() As Image
        'This sub retrunes the background image and sprite to the cal module. 

        'These two part set up the the two graphic objects used for screen drawing.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' this line of code redraws the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Tell the program where you want to draw the sprite
        'to the screen and draw it.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn2.Width 'Width of one sprite
        rctSprite.Height = bmpScrn2.Height
        objScreenBack.DrawImage(bmpScrn2, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' the following line essentially redraws everything.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'The lines of code below will return the whole screen.
        Return objDisplayBitmap

    End Function
    ''' <summary>
    ''' Frame for the inelastic page. Layer order matters: background, overlay, balls, arrows, then
    ''' velocity text, each drawn over the one before. Each ball's left edge sits 10 px left of its
    ''' stored center.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn3() As Image
        'This sub retrunes the background image and sprite to the cal module. 
        Dim ptbVelocity(6) As Point

        'These two part set up the the two graphic objects used for screen drawing.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' this line of code redraws the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Tell the program where you want to draw the sprite
        'to the screen and draw it.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn3.Width 'Width of one sprite
        rctSprite.Height = bmpScrn3.Height
        objScreenBack.DrawImage(bmpScrn3, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now draw the Red Ball according to the given variable intRedCenter
        rctSprite.X = intRedCenter - 10
        rctSprite.Y = 150
        rctSprite.Width = bmpRedBall.Width 'Width of one sprite
        rctSprite.Height = bmpRedBall.Height
        objScreenBack.DrawImage(bmpRedBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now draw the Blue Ball according to the given variable intBlueCenter
        rctSprite.X = intBlueCenter - 10
        rctSprite.Y = 150
        rctSprite.Width = bmpBlueBall.Width 'Width of one sprite
        rctSprite.Height = bmpBlueBall.Height
        objScreenBack.DrawImage(bmpBlueBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now redraw the two sets of velocity vectors according to dblBlueVelocity and dblRedVelocity.
        If (Math.Abs(dblRedVelocity) > 3) And bolCollision = False Then
            ' Seven-point arrow: the shaft runs from the ball center along y 158 to 162, and the
            ' head is 6 px long and 12 px tall. Point 3 is the tip at center + velocity, so the
            ' arrow length in pixels equals the velocity. Each Double sum is rounded into an
            ' Integer coordinate.
            ptbVelocity(0).X = intRedCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
            ptbVelocity(1).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(1).Y = 158
            ptbVelocity(2).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(2).Y = 154
            ptbVelocity(3).X = intRedCenter + dblRedVelocity : ptbVelocity(3).Y = 160
            ptbVelocity(4).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(4).Y = 166
            ptbVelocity(5).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(5).Y = 162
            ptbVelocity(6).X = intRedCenter : ptbVelocity(6).Y = 162
            objScreenBack.FillPolygon(RedBrush, ptbVelocity) ' Fill the velocity vector with red
            objScreenBack.DrawPolygon(Blackpen, ptbVelocity) ' drew the boundary with black 
        End If

        If (Math.Abs(dblBlueVelocity) > 3) And bolCollision = False Then
            ptbVelocity(0).X = intBlueCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
            ptbVelocity(1).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(1).Y = 158
            ptbVelocity(2).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(2).Y = 154
            ptbVelocity(3).X = intBlueCenter + dblBlueVelocity : ptbVelocity(3).Y = 160
            ptbVelocity(4).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(4).Y = 166
            ptbVelocity(5).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(5).Y = 162
            ptbVelocity(6).X = intBlueCenter : ptbVelocity(6).Y = 162
            objScreenBack.FillPolygon(BlueBrush, ptbVelocity) ' Fill the velocity vector with blue
            objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
        End If

        ' Rounded to two places for display only; the stored velocities keep full precision.
        objScreenBack.DrawString(Math.Round(dblRedVelocity, 2).ToString, myFont, myBrush, 185, 194)
        objScreenBack.DrawString(Math.Round(dblBlueVelocity, 2).ToString, myFont, myBrush, 185, 214)

        ' Displaying the results of the collision
        If bolCollision = True And Math.Abs(dblFinalVelocity) > 3 Then
            If dblFinalVelocity > 0 Then
                ' rctSprite.Y still holds 150 from the blue ball drawn above, so this arrow sits
                ' at y 158 to 162 like the ball arrows. Moving the ball drawing or changing its Y
                ' moves this arrow too.
                ptbVelocity(0).X = intCombinedCenter : ptbVelocity(0).Y = rctSprite.Y - 2 + 10 ' The point of arrow.
                ptbVelocity(1).X = intCombinedCenter + dblFinalVelocity - 6 : ptbVelocity(1).Y = rctSprite.Y - 2 + 10
                ptbVelocity(2).X = intCombinedCenter + dblFinalVelocity - 6 : ptbVelocity(2).Y = rctSprite.Y - 6 + 10
                ptbVelocity(3).X = intCombinedCenter + dblFinalVelocity : ptbVelocity(3).Y = rctSprite.Y + 10
                ptbVelocity(4).X = intCombinedCenter + dblFinalVelocity - 6 : ptbVelocity(4).Y = rctSprite.Y + 6 + 10
                ptbVelocity(5).X = intCombinedCenter + dblFinalVelocity - 6 : ptbVelocity(5).Y = rctSprite.Y + 2 + 10
                ptbVelocity(6).X = intCombinedCenter : ptbVelocity(6).Y = rctSprite.Y + 2 + 10
                objScreenBack.FillPolygon(Greenbrush, ptbVelocity) ' Fill the velocity vector with green
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            Else
                ptbVelocity(0).X = intCombinedCenter : ptbVelocity(0).Y = rctSprite.Y - 2 + 10 ' The point of arrow.
                ptbVelocity(1).X = intCombinedCenter + dblFinalVelocity + 6 : ptbVelocity(1).Y = rctSprite.Y - 2 + 10
                ptbVelocity(2).X = intCombinedCenter + dblFinalVelocity + 6 : ptbVelocity(2).Y = rctSprite.Y - 6 + 10
                ptbVelocity(3).X = intCombinedCenter + dblFinalVelocity : ptbVelocity(3).Y = rctSprite.Y + 10
                ptbVelocity(4).X = intCombinedCenter + dblFinalVelocity + 6 : ptbVelocity(4).Y = rctSprite.Y + 6 + 10
                ptbVelocity(5).X = intCombinedCenter + dblFinalVelocity + 6 : ptbVelocity(5).Y = rctSprite.Y + 2 + 10
                ptbVelocity(6).X = intCombinedCenter : ptbVelocity(6).Y = rctSprite.Y + 2 + 10
                objScreenBack.FillPolygon(Greenbrush, ptbVelocity) ' Fill the velocity vector with green
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            End If

        End If

        ' the following line essentially redraws everything.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()


        'The lines of code below will return the whole screen.
        Return objDisplayBitmap

    End Function
    ''' <summary>
    ''' Frame for the elastic page. Unlike page 3 it keeps drawing both ball arrows after the
    ''' collision, since the balls stay separate, and it has no combined arrow.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn4() As Image
        'This sub retrunes the background image and sprite to the cal module. 
        Dim ptbVelocity(6) As Point

        'These two part set up the the two graphic objects used for screen drawing.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' this line of code redraws the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Tell the program where you want to draw the sprite
        'to the screen and draw it.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn4.Width 'Width of one sprite
        rctSprite.Height = bmpScrn4.Height
        objScreenBack.DrawImage(bmpScrn4, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now draw the Red Ball according to the given variable intRedCenter
        rctSprite.X = intRedCenter - 10
        rctSprite.Y = 150
        rctSprite.Width = bmpRedBall.Width 'Width of one sprite
        rctSprite.Height = bmpRedBall.Height
        objScreenBack.DrawImage(bmpRedBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now draw the Blue Ball according to the given variable intBlueCenter
        rctSprite.X = intBlueCenter - 10
        rctSprite.Y = 150
        rctSprite.Width = bmpBlueBall.Width 'Width of one sprite
        rctSprite.Height = bmpBlueBall.Height
        objScreenBack.DrawImage(bmpBlueBall, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage) 'X, Y

        ' Now redraw the two sets of velocity vectors according to dblBlueVelocity and dblRedVelocity.
        If (Math.Abs(dblRedVelocity) > 3) Then
            ' Elastic velocities can have either sign after the collision, so the head is flipped
            ' by sign: its base is 6 px behind the tip for rightward motion and 6 px ahead of it
            ' for leftward.
            If dblRedVelocity > 0 Then
                ptbVelocity(0).X = intRedCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
                ptbVelocity(1).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(1).Y = 158
                ptbVelocity(2).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(2).Y = 154
                ptbVelocity(3).X = intRedCenter + dblRedVelocity : ptbVelocity(3).Y = 160
                ptbVelocity(4).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(4).Y = 166
                ptbVelocity(5).X = intRedCenter + dblRedVelocity - 6 : ptbVelocity(5).Y = 162
                ptbVelocity(6).X = intRedCenter : ptbVelocity(6).Y = 162
                objScreenBack.FillPolygon(RedBrush, ptbVelocity) ' Fill the velocity vector with red
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            Else
                ptbVelocity(0).X = intRedCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
                ptbVelocity(1).X = intRedCenter + dblRedVelocity + 6 : ptbVelocity(1).Y = 158
                ptbVelocity(2).X = intRedCenter + dblRedVelocity + 6 : ptbVelocity(2).Y = 154
                ptbVelocity(3).X = intRedCenter + dblRedVelocity : ptbVelocity(3).Y = 160
                ptbVelocity(4).X = intRedCenter + dblRedVelocity + 6 : ptbVelocity(4).Y = 166
                ptbVelocity(5).X = intRedCenter + dblRedVelocity + 6 : ptbVelocity(5).Y = 162
                ptbVelocity(6).X = intRedCenter : ptbVelocity(6).Y = 162
                objScreenBack.FillPolygon(RedBrush, ptbVelocity) ' Fill the velocity vector with red
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            End If
        End If

        If (Math.Abs(dblBlueVelocity) > 3) Then
            ' Blue tests for negative first, but both branches mirror the red ones.
            If dblBlueVelocity < 0 Then
                ptbVelocity(0).X = intBlueCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
                ptbVelocity(1).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(1).Y = 158
                ptbVelocity(2).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(2).Y = 154
                ptbVelocity(3).X = intBlueCenter + dblBlueVelocity : ptbVelocity(3).Y = 160
                ptbVelocity(4).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(4).Y = 166
                ptbVelocity(5).X = intBlueCenter + dblBlueVelocity + 6 : ptbVelocity(5).Y = 162
                ptbVelocity(6).X = intBlueCenter : ptbVelocity(6).Y = 162
                objScreenBack.FillPolygon(BlueBrush, ptbVelocity) ' Fill the velocity vector with blue
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            Else
                ptbVelocity(0).X = intBlueCenter : ptbVelocity(0).Y = 158 ' The point of arrow.
                ptbVelocity(1).X = intBlueCenter + dblBlueVelocity - 6 : ptbVelocity(1).Y = 158
                ptbVelocity(2).X = intBlueCenter + dblBlueVelocity - 6 : ptbVelocity(2).Y = 154
                ptbVelocity(3).X = intBlueCenter + dblBlueVelocity : ptbVelocity(3).Y = 160
                ptbVelocity(4).X = intBlueCenter + dblBlueVelocity - 6 : ptbVelocity(4).Y = 166
                ptbVelocity(5).X = intBlueCenter + dblBlueVelocity - 6 : ptbVelocity(5).Y = 162
                ptbVelocity(6).X = intBlueCenter : ptbVelocity(6).Y = 162
                objScreenBack.FillPolygon(BlueBrush, ptbVelocity) ' Fill the velocity vector with blue
                objScreenBack.DrawPolygon(Blackpen, ptbVelocity)   ' drew the boundary with black 
            End If
        End If

        objScreenBack.DrawString(Math.Round(dblRedVelocity, 2).ToString, myFont, myBrush, 185, 194)
        objScreenBack.DrawString(Math.Round(dblBlueVelocity, 2).ToString, myFont, myBrush, 185, 214)


        ' the following line essentially redraws everything.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()


        'The lines of code below will return the whole screen.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Releases every bitmap, brush, pen and font made in GraphicsInit. None of the drawing
    ''' functions may run after this.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        'Set the variable attributes to nothing if not already. 'These calls to the dispose routines then dispose of objects.
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        ' Dispose of the separately loaded bitmaps that contain the sprite.
        bmpScrn1.Dispose()
        bmpScrn2.Dispose()
        bmpScrn3.Dispose()
        bmpScrn4.Dispose()
        ' disposing of RedBall and BlueBall
        bmpRedBall.Dispose()
        bmpBlueBall.Dispose()
        ' disposing of brushes and pens
        RedBrush.Dispose()
        BlueBrush.Dispose()
        ' Greenbrush is used for drawing a vector that represents the combined velocity after collision.
        Greenbrush.Dispose()
        myBrush.Dispose()
        Blackpen.Dispose()
        myFont.Dispose()
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing

    End Function

    Private Sub frmMomentum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load irrelevent to program... Used to distribute solution.
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))
        imgTools.Images.Add(GetIcon("back4"))
        ' Images were added as 0 to 4. Button 1 is the separator and gets none, so buttons 0, 2,
        ' 3, 4 and 5 take images 0 to 4.
        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3
        ToolBar1.Buttons(5).ImageIndex = 4

        ' Initialize the graphics
        GraphicsInit()

        ' Enter subform automatically using SubForm value in mdlFunctions
        If SubForm = 1 Then
            ' Every page routine draws with the bitmaps from GraphicsInit, so that call must stay
            ' ahead of these.
            mnuMomentum_Click(Nothing, Nothing) 'Enter linear momentum page
        End If
        If SubForm = 2 Then
            mnuCons_Click(Nothing, Nothing) 'Enter momentum conservation page
        End If
        If SubForm = 3 Then
            mnuColInel_Click(Nothing, Nothing) 'Enter inelastic collision page
        End If
        If SubForm = 4 Then
            mnuColElas_Click(Nothing, Nothing) 'Enter elastic collision page
        End If
        ' Set only after the starting page is shown, so the ValueChanged handlers ignore changes
        ' made while the form loads.
        bolLoaded = True

    End Sub

    Private Sub frmMomentum_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The timer is stopped before the graphics are disposed, so no later tick draws into
        ' released bitmaps.
        If Timer1.Enabled Then Timer1.Enabled = False

        ' dispoing of memory-consuming objects and bitmaps
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' ToolBarButton2 is the separator and has no action.
        If e.Button Is ToolBarButton1 Then
            Me.Close()
        End If

        If e.Button Is ToolBarButton3 Then
            mnuMomentum_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton4 Then
            mnuCons_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton5 Then
            mnuColInel_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton6 Then
            mnuColElas_Click(Nothing, Nothing)
        End If


    End Sub

    Private Sub mnuMomentum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMomentum.Click
        intScreenMode = 1
        If Timer1.Enabled Then Timer1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
        txtM1.Visible = False
        txtM2.Visible = False
        txtV1.Visible = False
        txtV2.Visible = False

    End Sub

    Private Sub mnuCons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCons.Click
        intScreenMode = 2
        If Timer1.Enabled Then Timer1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
        txtM1.Visible = False
        txtM2.Visible = False
        txtV1.Visible = False
        txtV2.Visible = False

    End Sub

    Private Sub mnuColInel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuColInel.Click
        intScreenMode = 3
        If Timer1.Enabled Then Timer1.Enabled = False
        txtM1.Visible = True
        txtM2.Visible = True
        txtV1.Visible = True
        txtV2.Visible = True

        bolPaused = False
        bolCollision = False
        ' txtV2 holds a speed; it is negated because blue starts on the right and moves left.
        ' Centers 30 and 210 put the balls 180 px apart, and Reset uses the same values.
        ' dblFinalVelocity is not set here; Start computes it.
        dblBlueVelocity = -txtV2.Value
        dblRedVelocity = txtV1.Value
        intBlueCenter = 210
        intRedCenter = 30
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()


    End Sub

    Private Sub mnuColElas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuColElas.Click
        intScreenMode = 4
        If Timer1.Enabled Then Timer1.Enabled = False
        txtM1.Visible = True
        txtM2.Visible = True
        txtV1.Visible = True
        txtV2.Visible = True
        bolPaused = False
        bolCollision = False
        ' Same start state as the inelastic page. No result is precomputed because the elastic
        ' formulas read the masses at contact.
        dblBlueVelocity = -txtV2.Value
        dblRedVelocity = txtV1.Value
        intBlueCenter = 210
        intRedCenter = 30
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' This subroutine uses the Timer1 object of the vb.Net. The timer can periodically call itself like 
        ' a subroutine does, but the timer will fire a tick before it calls itslef again. This subroutine
        ' will update variables intBlueCenter and intRedCenter before the subroutine calls
        ' GraphicsDrawBackgroundAndbmpScrn3 or GraphicsDrawBackgroundAndbmpScrn4 to redraw the two balls
        ' according to their current speeds.

        If intScreenMode = 3 Then
            If bolCollision = False Then
                ' A tick is 200 ms, so a ball moves velocity/5 pixels per tick and velocities are
                ' in pixels per second; 30 gives 6 px per tick. When velocity/5 rounds to zero
                ' (magnitude 2.5 or less, since CInt rounds 0.5 to even) the ball still steps 1 px
                ' in its direction, so slow balls do not stall. A velocity of exactly zero leaves
                ' the ball in place.
                If CInt(dblBlueVelocity / 5) = 0 And dblBlueVelocity <> 0 Then
                    If dblBlueVelocity < 0 Then : intBlueCenter = intBlueCenter - 1
                    Else : intBlueCenter = intBlueCenter + 1
                    End If
                Else : intBlueCenter = intBlueCenter + (dblBlueVelocity / 5) 'Set up the new position in 5 Hz
                End If
                ' The sum is stored in an Integer, so the fractional part is rounded away on every
                ' tick. At 12 px per second, 30 + 2.4 becomes 32, so the distance travelled
                ' differs from the speed shown.
                If CInt(dblRedVelocity / 5) = 0 And dblRedVelocity <> 0 Then
                    If dblRedVelocity < 0 Then : intRedCenter = intRedCenter - 1
                    Else : intRedCenter = intRedCenter + 1
                    End If
                Else : intRedCenter = intRedCenter + (dblRedVelocity / 5) 'Set up the new position in 5 Hz
                End If
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()

                ' the following lines check if the two balls collide with one another. If they do, the bolCollision
                ' will be set.
                If Math.Abs(intBlueCenter - intRedCenter) <= 20 Then ' collision detected.
                    ' The balls touch when their centers are 20 px or less apart. This check runs
                    ' after the frame is drawn, so the overlapping frame still shows the old
                    ' arrows and the new velocities apply from the next tick.
                    dblRedVelocity = dblFinalVelocity
                    dblBlueVelocity = dblFinalVelocity
                    ' Start point of the green arrow. The Double average is rounded into the
                    ' Integer, and from here on only intCombinedCenter positions that arrow.
                    intCombinedCenter = (intBlueCenter + intRedCenter) / 2
                    ' combined velocity = mass * velocities/(mass1 + mass2)
                    bolCollision = True
                End If
            Else

                If CInt(dblBlueVelocity / 5) = 0 And dblBlueVelocity <> 0 Then
                    If dblBlueVelocity < 0 Then : intBlueCenter = intBlueCenter - 1
                    Else : intBlueCenter = intBlueCenter + 1
                    End If
                Else : intBlueCenter = intBlueCenter + (dblBlueVelocity / 5) 'Set up the new position in 5 Hz
                End If

                If CInt(dblRedVelocity / 5) = 0 And dblRedVelocity <> 0 Then
                    If dblRedVelocity < 0 Then : intRedCenter = intRedCenter - 1
                    Else : intRedCenter = intRedCenter + 1
                    End If
                Else : intRedCenter = intRedCenter + (dblRedVelocity / 5) 'Set up the new position in 5 Hz
                End If

                ' After the inelastic collision the two balls and the combined center all advance
                ' at dblFinalVelocity, using the same stepping rule.
                If CInt(dblFinalVelocity / 5) = 0 And dblFinalVelocity <> 0 Then
                    If dblFinalVelocity < 0 Then : intCombinedCenter = intCombinedCenter - 1
                    Else : intCombinedCenter = intCombinedCenter + 1
                    End If
                Else : intCombinedCenter = intCombinedCenter + dblFinalVelocity / 5 'Set up the new position in 5 Hz
                End If

                picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()

            End If
        End If

        If intScreenMode = 4 Then
            ' the following if statement exams if the two balls have collided. The velocity vectors of the balls
            ' experience a sudden change because of collision. 
            If bolCollision = False Then
                'the following command sets a delay in terms of movement so that the two balls move
                ' gradually rather than slide on the screen at once.
                If CInt(dblBlueVelocity / 5) = 0 And dblBlueVelocity <> 0 Then
                    If dblBlueVelocity < 0 Then : intBlueCenter = intBlueCenter - 1
                    Else : intBlueCenter = intBlueCenter + 1
                    End If
                Else : intBlueCenter = intBlueCenter + (dblBlueVelocity / 5) 'Set up the new position in 5 Hz
                End If
                If CInt(dblRedVelocity / 5) = 0 And dblRedVelocity <> 0 Then
                    If dblRedVelocity < 0 Then : intRedCenter = intRedCenter - 1
                    Else : intRedCenter = intRedCenter + 1
                    End If
                Else : intRedCenter = intRedCenter + (dblRedVelocity / 5) 'Set up the new position in 5 Hz
                End If
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()

                ' the following lines check if the two balls collide with one another. If they do, the bolCollision
                ' will be set.
                If Math.Abs(intBlueCenter - intRedCenter) <= 20 Then ' collision detected.
                    ' Both velocities are saved first, because the red line below overwrites a
                    ' value the blue formula still needs.
                    dblInitVelocityRed = dblRedVelocity
                    dblInitVelocityBlue = dblBlueVelocity
                    ' Elastic result for red, using the masses at the moment of contact, with
                    ' txtM1 as the red mass and txtM2 as the blue. With masses 5 and 20 and
                    ' velocities 30 and -20, red becomes -15/25*30 + 40/25*-20 = -50. The mass sum
                    ' is the divisor, so both masses at zero give no result.
                    dblRedVelocity = (txtM1.Value - txtM2.Value) / (txtM1.Value + txtM2.Value) * dblInitVelocityRed + (txtM2.Value * 2) / (txtM1.Value + txtM2.Value) * dblInitVelocityBlue
                    ' Blue uses the saved pre-collision velocities, not the red value just
                    ' written. With the same numbers blue becomes 10/25*30 + 15/25*-20 = 0. Total
                    ' momentum stays -250: 5*30 + 20*-20 before, 5*-50 + 20*0 after.
                    dblBlueVelocity = (txtM1.Value * 2) / (txtM1.Value + txtM2.Value) * dblInitVelocityRed + (txtM2.Value - txtM1.Value) / (txtM1.Value + txtM2.Value) * dblInitVelocityBlue
                    ' velocity for red = (mRed - mBlue) * velocityRed + 2* mblue * velocityBlue)/(mred + mblue)
                    ' velocity for blue = (2 * mred *velocity for red + (mBlue - mred)*velocity for blue) / (mred + mblue)
                    bolCollision = True
                End If
            Else
                If CInt(dblBlueVelocity / 5) = 0 And dblBlueVelocity <> 0 Then
                    If dblBlueVelocity < 0 Then : intBlueCenter = intBlueCenter - 1
                    Else : intBlueCenter = intBlueCenter + 1
                    End If
                Else : intBlueCenter = intBlueCenter + (dblBlueVelocity / 5) 'Set up the new position in 5 Hz
                End If

                If CInt(dblRedVelocity / 5) = 0 And dblRedVelocity <> 0 Then
                    If dblRedVelocity < 0 Then : intRedCenter = intRedCenter - 1
                    Else : intRedCenter = intRedCenter + 1
                    End If
                Else : intRedCenter = intRedCenter + (dblRedVelocity / 5) 'Set up the new position in 5 Hz
                End If

                picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()

            End If

        End If

    End Sub

    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown
        If intScreenMode = 3 Then
            ' Hit areas in picMain pixels: Start at x 150 to 172, Pause at 179 to 202 and Reset at
            ' 210 to 231, all at y 237 to 260.
            If e.X >= 150 And e.X <= 172 And e.Y >= 237 And e.Y <= 260 Then
                ' Start works only from a stopped, unpaused state; while paused, only the Pause
                ' area resumes. Start does not move the balls back, so pressing it after a run
                ' continues from the current positions. Only Reset restores them.
                If Timer1.Enabled = False And bolPaused = False Then
                    bolCollision = False
                    dblBlueVelocity = -txtV2.Value
                    dblRedVelocity = txtV1.Value
                    ' Common velocity after a perfectly inelastic collision, computed only when
                    ' Start is pressed. The collision in Timer1_Tick copies whatever this last
                    ' stored. With masses 5 and 20 and speeds 30 and 20, (5*30 + 20*-20)/25 = -10,
                    ' so the joined pair moves left at 10.
                    dblFinalVelocity = (txtM1.Value * dblRedVelocity + txtM2.Value * dblBlueVelocity) / (txtM1.Value + txtM2.Value)
                    If Timer1.Enabled = False Then Timer1.Enabled = True
                End If
            End If
            If e.X >= 179 And e.X <= 202 And e.Y >= 237 And e.Y <= 260 Then
                ' Pause toggles. It stops a running timer and marks it paused, or restarts a
                ' stopped one without rereading the speed boxes; the common velocity is worked
                ' out again from the current velocities and masses, as Start does.
                If Timer1.Enabled Then
                    bolPaused = True
                    Timer1.Enabled = False
                Else
                    bolPaused = False
                    dblFinalVelocity = (txtM1.Value * dblRedVelocity + txtM2.Value * dblBlueVelocity) / (txtM1.Value + txtM2.Value)
                    Timer1.Enabled = True
                End If
            End If
            If e.X >= 210 And e.X <= 231 And e.Y >= 237 And e.Y <= 260 Then
                If Timer1.Enabled Then Timer1.Enabled = False
                bolPaused = False
                bolCollision = False
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                intBlueCenter = 210
                intRedCenter = 30
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
            End If
        End If

        If intScreenMode = 4 Then
            If e.X >= 150 And e.X <= 172 And e.Y >= 237 And e.Y <= 260 Then
                ' Masses are read from the boxes when the balls touch, so changing a mass during a
                ' run changes the outcome.
                If Timer1.Enabled = False And bolPaused = False Then
                    bolCollision = False
                    dblBlueVelocity = -txtV2.Value
                    dblRedVelocity = txtV1.Value
                    If Timer1.Enabled = False Then Timer1.Enabled = True
                End If
            End If
            If e.X >= 179 And e.X <= 202 And e.Y >= 237 And e.Y <= 260 Then
                If Timer1.Enabled Then
                    bolPaused = True
                    Timer1.Enabled = False
                Else
                    bolPaused = False
                    Timer1.Enabled = True
                End If
            End If
            If e.X >= 210 And e.X <= 231 And e.Y >= 237 And e.Y <= 260 Then
                If Timer1.Enabled Then Timer1.Enabled = False
                bolPaused = False
                bolCollision = False
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                intBlueCenter = 210
                intRedCenter = 30
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
            End If
        End If
    End Sub

    Private Sub txtV1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtV1.ValueChanged
        ' The program will only enter the following subroutine once the window is ready to get the value from
        ' the Visual Basic system. If the values that are entered on the screen are retrieved before the screen is 
        ' setup, the system will complain that the setup is incomplete. It is very annoying to see such messages
        ' in the beginning. Therefore, I added verification in the program. 
        ' Namely, if the screen has not finished, don't retrieve values in the window. 
        ' screen will set up only when the bolLoaded is true as the first few lines of the subroutine shows.

        ' Only detecting values in this subroutine when page is loaded.

        If intScreenMode = 3 Then
            ' Velocity edits redraw the arrows only after load and while the timer is stopped.
            If bolLoaded = True And Timer1.Enabled = False Then
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
            End If
        End If
        If intScreenMode = 4 Then
            If bolLoaded = True And Timer1.Enabled = False Then
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
            End If
        End If

    End Sub


    Private Sub txtV2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtV2.ValueChanged
        If intScreenMode = 3 Then
            If bolLoaded = True And Timer1.Enabled = False Then
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
            End If
        End If
        If intScreenMode = 4 Then
            If bolLoaded = True And Timer1.Enabled = False Then
                dblBlueVelocity = -txtV2.Value
                dblRedVelocity = txtV1.Value
                picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
            End If
        End If

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frmAbout As New frmAbout()
        frmAbout.ShowDialog()
        frmAbout.Dispose()
    End Sub
End Class
