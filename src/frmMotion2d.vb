' Runs a motion-teaching screen with five views: a velocity graph, an acceleration graph,
' selectable kinematics and projectile equation sheets with a solver, and an animated projectile
' flight. Menu and toolbar handlers set the mode flags, show or hide inputs through
' HideShowButtons, and assign a frame from one of the GraphicsDrawBackgroundAndSprite functions to
' picMain.Image. Each frame is composed on a back buffer over an untouched background copy, so
' GraphicsInit must run before any drawing and GraphicsDisposeAll after the last. In the flight
' view DoPlotMath fills ProjectilePoints, and Timer1 or the step hot spot moves PlotCounter toward
' PlotMax.
Option Explicit On 

Imports System.Math
Imports System.Reflection

Public Class frmMotion2d

#Region "Declaration"

    'Public variables
    Public atrImage As Imaging.ImageAttributes
    ''' <summary>
    ''' Created from the two bitmaps at the start of every Draw function and disposed at its end, so
    ''' between calls these hold disposed objects; GraphicsDisposeAll only clears them.
    ''' </summary>
    Public objDisplay As Graphics
    Public objScreenBack As Graphics
    ''' <summary>
    ''' Three bitmaps from the same background resource: objStaticBackground is never drawn on and
    ''' restores a clean frame, objScreenBackBitmap is where each frame is composed, and
    ''' objDisplayBitmap receives the finished frame and is the object every Draw function returns.
    ''' </summary>
    Public objDisplayBitmap As Bitmap
    Public objScreenBackBitmap As Bitmap
    Public objStaticBackground As Bitmap

    ''' <summary>
    ''' Sprite images loaded once by GraphicsInit and drawn with atrImage, so their white pixels
    ''' come out transparent; bmpUnit1 to bmpUnit4 go with kinematics rows 1 to 4, and bmpUnit1p to
    ''' bmpUnit4p with projectile rows 1 to 4.
    ''' </summary>
    Public bmpGraphVel As Bitmap
    Public bmpGraphAcc As Bitmap
    Public bmpEquVel As Bitmap
    Public bmpEquAcc As Bitmap
    Public bmpEquKin As Bitmap
    Public bmpDot As Bitmap
    Public bmpUnit1 As Bitmap
    Public bmpUnit2 As Bitmap
    Public bmpUnit3 As Bitmap
    Public bmpUnit4 As Bitmap

    Public bmpEquProj As Bitmap
    Public bmpUnit1p As Bitmap
    Public bmpUnit2p As Bitmap
    Public bmpUnit3p As Bitmap
    Public bmpUnit4p As Bitmap

    Public bmpDemoBack As Bitmap

    ''' <summary>
    ''' penRed draws the horizontal velocity arrow in the flight view; each arrow is two one-pixel
    ''' lines side by side.
    ''' </summary>
    Public penBlue As Pen
    Public penRed As Pen
    ''' <summary>
    ''' myBrush and myFont draw the Time, X, Y, Vx and Vy readouts under the flight plot.
    ''' </summary>
    Public myBrush As SolidBrush
    Public myFont As Font

    ''' <summary>
    ''' Scratch rectangles reused by every Draw function; each placement sets X, Y, Width and Height
    ''' before the DrawImage that uses it, so no value carries over between frames.
    ''' </summary>
    Public rctSprite As Rectangle
    Public rctUnits As Rectangle

    'Local variables
    Dim bolKinmode As Boolean = False
    ''' <summary>
    ''' View flags set by the five menu handlers, which turn at most one of them on. btnCalc_Click,
    ''' picMain_MouseDown and HideShowButtons branch on them, and because the kinematics and
    ''' projectile flags are never on together, only one solver block in btnCalc_Click runs per
    ''' click.
    ''' </summary>
    Dim bolProjmode As Boolean = False
    Dim bolProjDemoMode As Boolean = False

    ''' <summary>
    ''' Selected equation row, 1 to 4 from the top; starts at 1 and is changed only by clicks on the
    ''' four dot hot spots, so the Draw functions and btnCalc_Click only see 1 to 4.
    ''' </summary>
    Dim intSelectedKin As Integer = 1
    Dim intSelectedProj As Integer = 1

    ''' <summary>
    ''' Sampled flight, one entry per 0.2 s, with indices 0 to PlotMax; it stays Nothing until the
    ''' first play, which is why callers pass -1 or check PlotMax before drawing a point.
    ''' </summary>
    Dim ProjectilePoints() As DemoPoint

    ''' <summary>
    ''' Launch speed in m/s and angle in whole degrees, copied from the flight inputs by DoPlotMath;
    ''' g is the fixed gravity used only by the flight plot, while the solver reads txtGrav instead.
    ''' </summary>
    Dim Vo As Double
    Dim g As Double = 9.8
    Dim Theta As Integer

    ''' <summary>
    ''' PlotCounter is the next point to draw and PlotMax the array's upper bound. PlotMax stays 0
    ''' until DoPlotMath runs and is at least 2 afterward, since index 0 is at height 0 and so is
    ''' never the first negative sample.
    ''' </summary>
    Dim PlotCounter As Integer
    Dim PlotMax As Integer

    'Structures
    Private Structure DemoPoint
        ''' <summary>
        ''' One flight sample: time in s, velocity components in m/s and position in m, plus pixel
        ''' offsets inside the 140 by 140 plot with Y growing upward;
        ''' GraphicsDrawBackgroundAndSpriteProjDemo turns the offsets into picture coordinates.
        ''' </summary>
        Dim Time As Double
        Dim Vx As Double
        Dim Vy As Double
        Dim X As Double
        Dim Y As Double
        Dim pixX As Integer
        Dim pixY As Integer
    End Structure

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Loads every bitmap from resources embedded in the executing assembly and creates the pens,
    ''' brush, font and transparency attributes; it must run once before any Draw function, as
    ''' frmMotion2d_Load does. A name with no matching resource makes GetManifestResourceStream
    ''' return Nothing, and the Bitmap constructor then fails.
    ''' </summary>
    Public Function GraphicsInit()

        'Purpose:
        'This subroutine initializes golbal graphics variables.

        'Arguments:
        'None

        'Local variables
        Dim strFilename As String = "z_1dmotion.jpg"

        'Initializations
        atrImage = New Imaging.ImageAttributes
        ' Sets the range white to white as the transparent color key, so every DrawImage that
        ' passes atrImage skips pure white sprite pixels and lets the background show through.
        atrImage.SetColorKey(Color.White, Color.White)
        ' The background is loaded three times instead of shared, because the back buffer is drawn
        ' over on every frame while objStaticBackground must stay unchanged to wipe it clean.
        objDisplayBitmap = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        objScreenBackBitmap = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        objStaticBackground = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        myFont = New Font("Verdana", 9, FontStyle.Bold)
        myBrush = New SolidBrush(Color.Black)
        ' penBlue draws the vertical velocity arrow.
        penBlue = New Pen(Color.Blue)
        penRed = New Pen(Color.Red)

        ' Resource names are built as the assembly name, a dot and the file name, so each embedded
        ' image must be stored under exactly that name.
        bmpGraphVel = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_velocity_graph.PNG"))
        bmpGraphAcc = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_acc_graph.PNG"))
        bmpEquVel = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_vel_equations.PNG"))
        bmpEquAcc = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_acc_equations.PNG"))
        bmpEquKin = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_kin_equations.PNG"))
        bmpDot = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z_dot.PNG"))
        bmpUnit1 = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units1.PNG"))
        bmpUnit2 = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units2.PNG"))
        bmpUnit3 = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units3.PNG"))
        bmpUnit4 = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units4.PNG"))

        bmpEquProj = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_proj_equations.PNG"))
        bmpUnit1p = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units1p.PNG"))
        bmpUnit2p = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units2p.PNG"))
        bmpUnit3p = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units3p.PNG"))
        bmpUnit4p = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_units4p.PNG"))
        bmpDemoBack = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name & ".z1_proj_demo_graph.PNG"))
    End Function

    ''' <summary>
    ''' Builds the velocity view, with the velocity graph at (50, 160) and the velocity equations at
    ''' (0, 6) over a fresh background, and returns objDisplayBitmap. The other Draw functions
    ''' repeat this same create, wipe, draw, copy and dispose sequence with different sprites.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteVel() As System.Drawing.Image

        'Purpose:
        'Draw image to offscreen bitmap.

        'Arguments:
        'None

        'Create graphic objects.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        'Draw background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw sprite.
        rctSprite.X = 50
        rctSprite.Y = 160
        rctSprite.Width = bmpGraphVel.Width
        rctSprite.Height = bmpGraphVel.Height

        ' The source rectangle starts at 0, 0 and uses the sprite's own size, so the sprite is
        ' drawn unscaled, and atrImage drops its white pixels.
        objScreenBack.DrawImage(bmpGraphVel, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw sprite.
        rctSprite.X = 0
        rctSprite.Y = 6
        rctSprite.Width = bmpEquVel.Width
        rctSprite.Height = bmpEquVel.Height

        objScreenBack.DrawImage(bmpEquVel, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw image to screen.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        ' Only the Graphics wrappers are disposed; the bitmaps they drew on stay alive for the
        ' next frame and for picMain, which holds objDisplayBitmap.
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'Return value.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Same layout as the velocity view, with the acceleration graph and acceleration equations in
    ''' place of the velocity ones.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteAcc() As System.Drawing.Image

        'Purpose:
        'Draw image to offscreen bitmap.

        'Arguments:
        'None

        'Create graphic objects.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        'Draw background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw sprite.
        rctSprite.X = 50
        rctSprite.Y = 160
        rctSprite.Width = bmpGraphAcc.Width
        rctSprite.Height = bmpGraphAcc.Height

        objScreenBack.DrawImage(bmpGraphAcc, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw sprite.
        rctSprite.X = 0
        rctSprite.Y = 6
        rctSprite.Width = bmpEquAcc.Width
        rctSprite.Height = bmpEquAcc.Height

        objScreenBack.DrawImage(bmpEquAcc, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw image to screen.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'Return value.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Draws the kinematics equation sheet at the top left, then, for the selected row, a units
    ''' strip at (0, 142) and a dot marker beside that row. The dot y values 70, 88, 106 and 124
    ''' fall inside the click bands tested in picMain_MouseDown.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteKin() As System.Drawing.Image

        'Purpose:
        'Draw image to offscreen bitmap.

        'Arguments:
        'None

        'Create graphic objects.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        'Draw background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw sprite.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpEquKin.Width
        rctSprite.Height = bmpEquKin.Height

        objScreenBack.DrawImage(bmpEquKin, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Rows are 18 pixels apart; for intSelectedKin = 3 the dot lands at (9, 106), inside the
        ' band 102 to 112 that selects row 3.
        If intSelectedKin = 1 Then
            rctSprite.X = 9
            rctSprite.Y = 70
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 142
            rctUnits.Width = bmpUnit1.Width
            rctUnits.Height = bmpUnit1.Height
            objScreenBack.DrawImage(bmpUnit1, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)

        ElseIf intSelectedKin = 2 Then
            rctSprite.X = 9
            rctSprite.Y = 88
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 142
            rctUnits.Width = bmpUnit2.Width
            rctUnits.Height = bmpUnit2.Height
            objScreenBack.DrawImage(bmpUnit2, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        ElseIf intSelectedKin = 3 Then
            rctSprite.X = 9
            rctSprite.Y = 106
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 142
            rctUnits.Width = bmpUnit3.Width
            rctUnits.Height = bmpUnit3.Height
            objScreenBack.DrawImage(bmpUnit3, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        ElseIf intSelectedKin = 4 Then
            rctSprite.X = 9
            rctSprite.Y = 124
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 142
            rctUnits.Width = bmpUnit4.Width
            rctUnits.Height = bmpUnit4.Height
            objScreenBack.DrawImage(bmpUnit4, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        End If
        ' Drawn after the units strip so the dot is on top; it uses the rectangle the selected
        ' branch set up.
        objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw image to screen.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'Return value.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Projectile equation sheet with the same dot positions as the kinematics sheet, but its units
    ''' strip sits higher, at y 119.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteProj() As System.Drawing.Image

        'Purpose:
        'Draw image to offscreen bitmap.

        'Arguments:
        'None

        'Create graphic objects.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        'Draw background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw sprite.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpEquKin.Width
        rctSprite.Height = bmpEquKin.Height

        objScreenBack.DrawImage(bmpEquProj, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        If intSelectedProj = 1 Then
            rctSprite.X = 9
            rctSprite.Y = 70
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 119
            rctUnits.Width = bmpUnit1p.Width
            rctUnits.Height = bmpUnit1p.Height
            objScreenBack.DrawImage(bmpUnit1p, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)

        ElseIf intSelectedProj = 2 Then
            rctSprite.X = 9
            rctSprite.Y = 88
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 119
            rctUnits.Width = bmpUnit2p.Width
            rctUnits.Height = bmpUnit2p.Height
            objScreenBack.DrawImage(bmpUnit2p, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        ElseIf intSelectedProj = 3 Then
            rctSprite.X = 9
            rctSprite.Y = 106
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 119
            rctUnits.Width = bmpUnit3p.Width
            rctUnits.Height = bmpUnit3p.Height
            objScreenBack.DrawImage(bmpUnit3p, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        ElseIf intSelectedProj = 4 Then
            rctSprite.X = 9
            rctSprite.Y = 124
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            rctUnits.X = 0
            rctUnits.Y = 119
            rctUnits.Width = bmpUnit4p.Width
            rctUnits.Height = bmpUnit4p.Height
            objScreenBack.DrawImage(bmpUnit4p, rctUnits, 0, 0, rctUnits.Width, rctUnits.Height, GraphicsUnit.Pixel, atrImage)
        End If
        objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Draw image to screen.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'Return value.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Draws the flight view: the empty plot at (0, 20), then, for a real point, its velocity
    ''' arrows, the dot and five readouts; PointNum -1 draws only the readout labels. Any other
    ''' index must lie between 0 and PlotMax, which callers ensure by checking PlotMax or
    ''' PlotCounter first.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteProjDemo(ByVal PointNum As Integer) As System.Drawing.Image

        'Purpose:
        'Draw projectile demo image to offscreen bitmap.

        'Arguments:
        'PointNum - Index of the point to draw, or -1 for none.

        'Create graphic objects.
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        'Draw background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        'Draw sprite.
        rctSprite.X = 0
        rctSprite.Y = 20
        rctSprite.Width = bmpDemoBack.Width
        rctSprite.Height = bmpDemoBack.Height

        objScreenBack.DrawImage(bmpDemoBack, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        If Not PointNum = -1 Then
            ' Turns plot offsets into picture pixels. Y is subtracted because screen y grows
            ' downward, so offset (0, 0) puts the dot's corner at (29, 168) and offset (140, 0)
            ' puts it at (169, 168).
            rctSprite.X = ProjectilePoints(PointNum).pixX + 29
            rctSprite.Y = 180 - ProjectilePoints(PointNum).pixY - 12
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height

            ' The vertical arrow uses one pixel per m/s of Vy, pointing up for positive Vy; the
            ' lines at X+1 and X+2 make it two pixels wide. With Vy = 35.4 the tip sits about 35
            ' pixels above the base.
            objScreenBack.DrawLine(penBlue, rctSprite.X + 1, rctSprite.Y + 1, rctSprite.X + 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy))
            objScreenBack.DrawLine(penBlue, rctSprite.X + 2, rctSprite.Y + 1, rctSprite.X + 2, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy))

            ' A head is drawn only when the shaft is longer than 3 pixels, so a near-zero Vy at
            ' the top of the flight shows a bare stub instead of a head larger than its shaft.
            If Abs((rctSprite.Y + 1) - (rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy)) > 3 Then

                ' For negative Vy the tip is below the base, so the four head strokes run 3 pixels
                ' back up from the tip; otherwise they run 3 pixels down. The strokes fan out from
                ' X-1 to X+4 around the two shaft columns.
                If ProjectilePoints(PointNum).Vy < 0 Then
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy - 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X - 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy - 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 2, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X + 3, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy - 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 2, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X + 4, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy - 3))
                Else
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy + 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X - 1, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy + 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 2, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X + 3, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy + 3))
                    objScreenBack.DrawLine(penBlue, rctSprite.X + 2, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy), rctSprite.X + 4, CInt(rctSprite.Y + 1 - ProjectilePoints(PointNum).Vy + 3))
                End If

            End If

            ' The horizontal arrow also uses one pixel per m/s, on rows Y+1 and Y+2; for launch
            ' angles of 0 to 90 degrees Vx is never negative, so its head always points right.
            objScreenBack.DrawLine(penRed, rctSprite.X + 1, rctSprite.Y + 1, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 1)
            objScreenBack.DrawLine(penRed, rctSprite.X + 1, rctSprite.Y + 2, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 2)

            ' The head needs more than 2 pixels of shaft; its strokes run 3 pixels left of the
            ' tip, two fanning up and two fanning down.
            If Abs((rctSprite.X + 1) - (rctSprite.X + ProjectilePoints(PointNum).Vx)) > 2 Then
                objScreenBack.DrawLine(penRed, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 1, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx - 3), rctSprite.Y + 1 - 1)
                objScreenBack.DrawLine(penRed, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 1, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx - 3), rctSprite.Y + 1 - 2)
                objScreenBack.DrawLine(penRed, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 2, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx - 3), rctSprite.Y + 1 + 2)
                objScreenBack.DrawLine(penRed, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx), rctSprite.Y + 2, CInt(rctSprite.X + ProjectilePoints(PointNum).Vx - 3), rctSprite.Y + 1 + 3)
            End If

            ' The dot is drawn after the arrows so it covers their bases.
            objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

            ' The "#.00" format keeps two decimals and has no required leading digit, so 0.5 shows
            ' as .50 and zero as .00.
            objScreenBack.DrawString("Time : " & Format(ProjectilePoints(PointNum).Time, "#.00") & " s", myFont, myBrush, 20, 184)
            objScreenBack.DrawString("X : " & Format(ProjectilePoints(PointNum).X, "#.00") & " m", myFont, myBrush, 20, 200)
            objScreenBack.DrawString("Y : " & Format(ProjectilePoints(PointNum).Y, "#.00") & " m", myFont, myBrush, 20, 216)
            objScreenBack.DrawString("Vx : " & Format(ProjectilePoints(PointNum).Vx, "#.00") & " m/s", myFont, myBrush, 20, 232)
            objScreenBack.DrawString("Vy : " & Format(ProjectilePoints(PointNum).Vy, "#.00") & " m/s", myFont, myBrush, 20, 248)
        Else
            ' Labels without values, shown before any flight has been computed.
            objScreenBack.DrawString("Time : ", myFont, myBrush, 20, 184)
            objScreenBack.DrawString("X : ", myFont, myBrush, 20, 200)
            objScreenBack.DrawString("Y : ", myFont, myBrush, 20, 216)
            objScreenBack.DrawString("Vx : ", myFont, myBrush, 20, 232)
            objScreenBack.DrawString("Vy : ", myFont, myBrush, 20, 248)
        End If

        'Draw image to screen.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        'Return value.
        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Each Draw function disposes its own Graphics; this disposes the pens, brush, font and
    ''' bitmaps. After this call no Draw function may run.
    ''' </summary>
    Public Function GraphicsDisposeAll()

        'Purpose
        'Release graphics resources.

        'Arguments
        'None

        'Clear variables.
        atrImage.Dispose()
        atrImage = Nothing
        ' objDisplay and objScreenBack were already disposed at the end of the last Draw call, so
        ' they are only cleared here, not disposed again.
        objDisplay = Nothing
        objScreenBack = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpGraphVel.Dispose()
        bmpGraphAcc.Dispose()
        bmpEquVel.Dispose()
        bmpEquAcc.Dispose()
        bmpEquKin.Dispose()
        bmpDot.Dispose()
        bmpUnit1.Dispose()
        bmpUnit2.Dispose()
        bmpUnit3.Dispose()
        bmpUnit4.Dispose()

        bmpEquProj.Dispose()
        bmpUnit1p.Dispose()
        bmpUnit2p.Dispose()
        bmpUnit3p.Dispose()
        bmpUnit4p.Dispose()
        bmpDemoBack.Dispose()

        ' Pens, brush and font are disposed and cleared; the close handler calls this once, after
        ' stopping Timer1.
        penBlue.Dispose()
        penBlue = Nothing
        penRed.Dispose()
        penRed = Nothing
        myBrush.Dispose()
        myBrush = Nothing
        myFont.Dispose()
        myFont = Nothing

    End Function

#End Region

#Region "Control-Level Events"

    ''' <summary>
    ''' Fills the toolbar image list, loads graphics, hides the input controls, disables txtGrav and
    ''' sets the flight input ranges, then opens the view chosen by SubForm. GraphicsInit has to
    ''' come before that dispatch, because every view handler draws at once.
    ''' </summary>
    Private Sub frmMotion2d_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Purpose
        'Perform program initializations.

        'Arguments
        'Default

        'Add controls to image list.
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))
        imgTools.Images.Add(GetIcon("back4"))
        imgTools.Images.Add(GetIcon("back5"))

        'Set tool bar toolbuttons to use images.
        ToolBar1.Buttons(0).ImageIndex = 0
        ' Image indices 1 to 5 go to buttons 2 to 6; button 1 is given no image.
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3
        ToolBar1.Buttons(5).ImageIndex = 4
        ToolBar1.Buttons(6).ImageIndex = 5

        'Set up global graphics capability
        GraphicsInit()

        'Hide the buttons
        HideShowButtons(False)

        'Disable/gray out Grav
        txtGrav.BackColor = Color.LightGray
        ' txtGrav starts grayed and disabled; only projectile rows 2 and 4 enable it later.
        txtGrav.Enabled = False

        'Set up demo box
        txttheta.Minimum = 0
        ' These bounds match the 0 to 90 degree and 1 to 200 m/s check in picMain_MouseDown, which
        ' also rejects typed values outside them.
        txttheta.Maximum = 90
        txtvo.Minimum = 1
        txtvo.Maximum = 200

        ' SubForm is read only here to pick the starting view. Values 1 to 5 call the matching
        ' menu handler with Nothing arguments, which the handlers ignore, and any other value
        ' draws no frame from this form.
        If SubForm = 1 Then
            mnuVelocity_Click(Nothing, Nothing)
        End If

        If SubForm = 2 Then
            mnuAcc_Click(Nothing, Nothing)
        End If

        If SubForm = 3 Then
            mnuKin_Click(Nothing, Nothing)
        End If

        If SubForm = 4 Then
            mnuProjectile_Click(Nothing, Nothing)
        End If

        If SubForm = 5 Then
            mnuProjDemo_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Stops Timer1 before releasing the graphics so no later tick draws into disposed bitmaps,
    ''' then shows StartForm again.
    ''' </summary>
    Private Sub frmMotion2d_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Purpose:
        'Do any cleanup before terminating program.

        'Arguments:
        'sender - Specifies the source of the event.
        'e - A CancelEventArgs that contains the event data.

        'If timer is running, stop it!
        If Timer1.Enabled = True Then Timer1.Enabled = False

        'Cleanup
        GraphicsDisposeAll()

        'Show the start form.
        StartForm.Visible = True

    End Sub

    ''' <summary>
    ''' Maps toolbar buttons to views: the first button closes the form, and buttons 3 to 7 call the
    ''' five menu handlers, so toolbar and menu go through the same code.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick_1(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        'Purpose
        'Handle ToolBar object click events.

        'Arguments
        '(Standard)

        'Local variables
        'None

        'Close form if back button was clicked, otherwise switch view.
        If e.Button Is ToolBarButton1 Then Me.Close()
        If e.Button Is ToolBarButton3 Then mnuVelocity_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton4 Then mnuAcc_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton5 Then mnuKin_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton6 Then mnuProjectile_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton7 Then mnuProjDemo_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Velocity view: all three flags are cleared before HideShowButtons, which reads
    ''' bolProjDemoMode, so the flight inputs are hidden along with the equation boxes.
    ''' </summary>
    Private Sub mnuVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVelocity.Click

        'Purpose:
        'Fix Modes, disable input panel, hide text boxes and set image.

        'Arguments:
        '(Default)

        'Code
        bolKinmode = False
        bolProjmode = False
        bolProjDemoMode = False
        ' InputPanel1 is enabled only in the two equation views, which take typed values.
        InputPanel1.Enabled = False
        HideShowButtons(False)
        picMain.Image = GraphicsDrawBackgroundAndSpriteVel()

    End Sub

    ''' <summary>
    ''' Same steps as the velocity view, ending with the acceleration frame.
    ''' </summary>
    Private Sub mnuAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcc.Click
        'Purpose:
        'Fix Modes, disable input panel, hide text boxes and set image.

        'Arguments:
        '(Default)

        'Code
        bolKinmode = False
        bolProjmode = False
        bolProjDemoMode = False
        InputPanel1.Enabled = False
        HideShowButtons(False)
        picMain.Image = GraphicsDrawBackgroundAndSpriteAcc()
    End Sub

    ''' <summary>
    ''' Kinematics view. The four fields are turned white and enabled here because a projectile row
    ''' may have left txtTime grayed or disabled, and they are emptied so the solver's one-blank
    ''' rule starts from a clean form.
    ''' </summary>
    Private Sub mnuKin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKin.Click

        'Purpose:
        'Fix Modes, enable input panel, set text boxes correct color and image.

        'Arguments:
        '(Default)

        'Code
        bolKinmode = True
        bolProjmode = False
        bolProjDemoMode = False
        InputPanel1.Enabled = True
        HideShowButtons(True)
        txt1.BackColor = Color.White
        txt1.Enabled = True
        txt2.BackColor = Color.White
        txt2.Enabled = True
        txtTime.BackColor = Color.White
        txtTime.Enabled = True
        txtAcc.BackColor = Color.White
        txtAcc.Enabled = True
        picMain.Image = GraphicsDrawBackgroundAndSpriteKin()

        'Start main with blanks.
        txt1.Text = ""
        txt2.Text = ""
        txtTime.Text = ""
        txtAcc.Text = ""

    End Sub

    ''' <summary>
    ''' Projectile view: the flag is set before HideShowButtons so txtGrav becomes visible. The four
    ''' main fields keep whatever state they had, and only the gray-outs for the current row 1 or 3
    ''' are reapplied; for rows 2 and 4 the boxes keep the state left by earlier handlers.
    ''' </summary>
    Private Sub mnuProjectile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjectile.Click

        'Purpose:
        'Fix Modes, enable input panel, set text boxes correct color and image.

        'Arguments:
        '(Default)

        'Code
        bolKinmode = False
        bolProjmode = True
        bolProjDemoMode = False
        InputPanel1.Enabled = True
        HideShowButtons(True)
        picMain.Image = GraphicsDrawBackgroundAndSpriteProj()

        If intSelectedProj = 1 Then
            txtGrav.BackColor = Color.LightGray
            txtGrav.Enabled = False
        End If

        If intSelectedProj = 3 Then
            txtGrav.BackColor = Color.LightGray
            txtGrav.Enabled = False
            txtTime.BackColor = Color.LightGray
            txtTime.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Flight view: redraws the point PlotCounter has reached if a flight exists, or the empty plot
    ''' otherwise; it neither restarts nor resumes Timer1.
    ''' </summary>
    Private Sub mnuProjDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjDemo.Click

        'Purpose:
        'Fix Modes, disable input panel, show demo controls and image.

        'Arguments:
        '(Default)

        'Code
        bolKinmode = False
        bolProjmode = False
        bolProjDemoMode = True
        InputPanel1.Enabled = False
        HideShowButtons(False)
        If Not PlotMax = 0 Then
            picMain.Image = GraphicsDrawBackgroundAndSpriteProjDemo(PlotCounter)
        Else
            picMain.Image = GraphicsDrawBackgroundAndSpriteProjDemo(-1)
        End If


    End Sub

    ''' <summary>
    ''' Shows or hides the input boxes for the current view. It reads bolProjmode and
    ''' bolProjDemoMode, so every caller sets the flags first; txtGrav is shown only in the
    ''' projectile view, and the two flight inputs only in the flight view, whatever bolShow is.
    ''' </summary>
    Private Function HideShowButtons(ByVal bolShow As Boolean)

        txt1.Visible = bolShow
        txt2.Visible = bolShow
        txtTime.Visible = bolShow
        txtAcc.Visible = bolShow
        btnCalc.Visible = bolShow
        If bolShow And bolProjmode Then
            txtGrav.Visible = True
        Else
            txtGrav.Visible = False
        End If

        If bolProjDemoMode = True Then
            txttheta.Visible = True
            txtvo.Visible = True
        Else
            txttheta.Visible = False
            txtvo.Visible = False
        End If

    End Function

    ''' <summary>
    ''' Picture clicks act as buttons. In the equation views four small bands beside the rows select
    ''' an equation; in the flight view three squares centered near (139, 250), (171, 250) and (207,
    ''' 250) play, step and reset.
    ''' </summary>
    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown

        If bolKinmode Then
            ' Bounds are exclusive, so row 1 answers to x 7 to 17 and y 66 to 76; a click outside
            ' all four bands keeps the selection but still redraws.
            If e.X > 6 And e.X < 18 And e.Y > 65 And e.Y < 77 Then intSelectedKin = 1
            If e.X > 6 And e.X < 18 And e.Y > 84 And e.Y < 96 Then intSelectedKin = 2
            If e.X > 6 And e.X < 18 And e.Y > 101 And e.Y < 113 Then intSelectedKin = 3
            If e.X > 6 And e.X < 18 And e.Y > 118 And e.Y < 130 Then intSelectedKin = 4
            picMain.Image = GraphicsDrawBackgroundAndSpriteKin()
        End If

        If bolProjmode Then
            ' Each projectile row also sets which boxes may be typed into: row 1 uses the four
            ' fields without gravity, rows 2 and 4 add gravity, and row 3 grays out both time and
            ' gravity because its relation has no time term.
            If e.X > 6 And e.X < 18 And e.Y > 65 And e.Y < 77 Then
                intSelectedProj = 1
                txt1.BackColor = Color.White
                txt1.Enabled = True
                txt2.BackColor = Color.White
                txt2.Enabled = True
                txtTime.BackColor = Color.White
                txtTime.Enabled = True
                txtAcc.BackColor = Color.White
                txtAcc.Enabled = True
                txtGrav.BackColor = Color.LightGray
                txtGrav.Enabled = False
            End If

            If e.X > 6 And e.X < 18 And e.Y > 84 And e.Y < 96 Then
                intSelectedProj = 2
                txt1.BackColor = Color.White
                txt1.Enabled = True
                txt2.BackColor = Color.White
                txt2.Enabled = True
                txtTime.BackColor = Color.White
                txtTime.Enabled = True
                txtAcc.BackColor = Color.White
                txtAcc.Enabled = True
                txtGrav.BackColor = Color.White
                txtGrav.Enabled = True
            End If

            If e.X > 6 And e.X < 18 And e.Y > 101 And e.Y < 113 Then
                intSelectedProj = 3
                txt1.BackColor = Color.White
                txt1.Enabled = True
                txt2.BackColor = Color.White
                txt2.Enabled = True
                txtTime.BackColor = Color.LightGray
                txtTime.Enabled = False
                txtAcc.BackColor = Color.White
                txtAcc.Enabled = True
                txtGrav.BackColor = Color.LightGray
                txtGrav.Enabled = False
            End If

            If e.X > 6 And e.X < 18 And e.Y > 118 And e.Y < 130 Then
                intSelectedProj = 4
                txt1.BackColor = Color.White
                txt1.Enabled = True
                txt2.BackColor = Color.White
                txt2.Enabled = True
                txtTime.BackColor = Color.White
                txtTime.Enabled = True
                txtAcc.BackColor = Color.White
                txtAcc.Enabled = True
                txtGrav.BackColor = Color.White
                txtGrav.Enabled = True
            End If

            ' Redrawn whether or not a row was hit.
            picMain.Image = GraphicsDrawBackgroundAndSpriteProj()
        End If

        If bolProjDemoMode Then

            ' Play validates the two inputs first. The range comparisons convert the box text to
            ' numbers, so "45" passes and "95" fails the angle range.
            If e.X > 128 And e.X < 150 And e.Y > 239 And e.Y < 261 Then

                If Not NumericCheck(txttheta.Text) Or Not NumericCheck(txtvo.Text) Then
                    'Display error message.
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                ElseIf txttheta.Text < 0 Or txttheta.Text > 90 Or txtvo.Text < 1 Or txtvo.Text > 200 Then
                    MsgBox("Valid angle range is 0 - 90." & vbLf & vbLf & "Valid initial velocity range is 1 - 200.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                Else

                    ' A finished or reset run, with PlotCounter at PlotMax or 0, recomputes the
                    ' flight from the current boxes and starts at index 0. A paused run in between
                    ' resumes without recomputing, so edits made during a pause take effect only
                    ' after a reset or the end of the run.
                    If PlotCounter = PlotMax Or PlotCounter = 0 Then
                        PlotCounter = 0
                        DoPlotMath()
                        Timer1.Enabled = True
                    Else
                        Timer1.Enabled = True
                    End If
                End If
            End If
            ' Step: while the timer runs it only pauses; when paused it draws the current point
            ' and advances, and at PlotMax it does nothing. Before any flight, PlotCounter and
            ' PlotMax are both 0, so it exits without touching the array.
            If e.X > 161 And e.X < 182 And e.Y > 239 And e.Y < 261 Then

                If Timer1.Enabled = True Then
                    Timer1.Enabled = False
                Else
                    If Not PlotCounter = PlotMax Then
                        picMain.Image = GraphicsDrawBackgroundAndSpriteProjDemo(PlotCounter)
                        PlotCounter = PlotCounter + 1
                        If PlotCounter = PlotMax Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If

            End If

            ' Reset stops the timer and shows the first point, or the empty graph before any
            ' flight was computed. Because PlotCounter is then 0, the next play recomputes the
            ' flight from the current angle and speed.
            If e.X > 197 And e.X < 217 And e.Y > 239 And e.Y < 261 Then

                Timer1.Enabled = False
                PlotCounter = 0
                picMain.Image = GraphicsDrawBackgroundAndSpriteProjDemo(IIf(PlotMax = 0, -1, 0))


            End If


        End If

    End Sub

    ''' <summary>
    ''' Samples a flight every 0.2 s from the flight inputs and scales it into the 140 pixel plot.
    ''' The first loop counts the samples up to the first negative height; the array then holds
    ''' those samples plus one more.
    ''' </summary>
    Private Function DoPlotMath()

        'Local variables
        Dim FlightHeight As Double
        Dim i As Integer
        Dim PlotWidth As Integer = 140
        Dim PlotHeight As Integer = 140
        Dim MaxCoordinate As Double

        ' The box text is converted on assignment; Theta is an Integer, so an angle of 30.6
        ' becomes 31.
        Vo = txtvo.Text
        Theta = txttheta.Text

        'Determine max to scale plot.
        MaxCoordinate = 0
        ' i starts at 0, where the height is 0, so at least one more step is taken. With Theta 45
        ' and Vo 50 the vertical speed is 35.36 m/s; t = 7.2 s gives +0.54 m and t = 7.4 s (i =
        ' 37) gives -6.7 m, so the loop ends with i = 38. At Theta 0 it ends with i = 2, since t =
        ' 0.2 s already gives -0.196 m.
        Do
            FlightHeight = (Sin(Theta * PI / 180) * Vo) * (i / 5) - 0.5 * g * ((i / 5) ^ 2)
            i = i + 1
        Loop Until FlightHeight < 0

        'Now, use FlightHeight to gather array of points.
        'Declare points
        ReDim ProjectilePoints(i)
        ' ReDim with upper bound i gives indices 0 to i, so in the 45 degree example PlotMax is 38
        ' and the points run from 0 to 7.6 s. Timer1 stops once PlotCounter reaches PlotMax, so it
        ' draws points 0 to 37, ending on the first one below ground.
        PlotMax = i

        'Gather data
        For i = 0 To PlotMax
            ' Closed-form values at t = i / 5, with Theta turned into radians; Vx is the same for
            ' every point.
            ProjectilePoints(i).Time = (i / 5)
            ProjectilePoints(i).Vx = (Cos(Theta * PI / 180) * Vo)
            ProjectilePoints(i).Vy = (Sin(Theta * PI / 180) * Vo) - g * (i / 5)
            ProjectilePoints(i).X = (Cos(Theta * PI / 180) * Vo) * (i / 5)
            ProjectilePoints(i).Y = (Sin(Theta * PI / 180) * Vo) * (i / 5) - 0.5 * g * ((i / 5) ^ 2)

            ' X and Y share a single scale factor, so the drawn path keeps its true shape instead
            ' of being stretched to fill both axes. For angles 0 to 90 and speeds of at least 1,
            ' either X or Y is above zero at 0.2 s, so MaxCoordinate is never zero when it is divided
            ' by below.
            If ProjectilePoints(i).X > MaxCoordinate Then MaxCoordinate = ProjectilePoints(i).X
            If ProjectilePoints(i).Y > MaxCoordinate Then MaxCoordinate = ProjectilePoints(i).Y
        Next

        'Convert to screeen using MaxCoordinate
        For i = 0 To PlotMax
            ' The largest coordinate maps to PlotWidth or PlotHeight pixels, which is 140. In the 50
            ' m/s, 45 degree example the largest value is X at 7.6 s, about 268.7 m, so that point
            ' lands at pixX 140.
            ProjectilePoints(i).pixX = (ProjectilePoints(i).X / MaxCoordinate) * PlotWidth
            ProjectilePoints(i).pixY = (ProjectilePoints(i).Y / MaxCoordinate) * PlotHeight

        Next

    End Function

    ''' <summary>
    ''' Solves the selected equation for whichever single field is blank. txt1 holds the result side
    ''' of each relation, txt2 the initial or launch speed, txtTime the time, txtAcc the
    ''' acceleration in the kinematics rows and the angle in degrees in the projectile rows, and
    ''' txtGrav gravity. Labels and GoTo take the place of nested blocks: errors jump to
    ''' spotendproj2 and leave every field untouched, while successes jump to the end of their mode
    ''' block.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        'Purpose:
        'Determine the missing value based on the others given.

        'Arguments:
        '(Default)

        'Local variables
        Dim str_Vf As String
        Dim str_Vi As String
        Dim str_Acc As String
        Dim str_Time As String
        Dim str_Grav As String
        Dim dbl_ans1 As Double
        Dim dbl_ans2 As Double
        Dim int_errcounter As Integer
        Dim int_countblanks As Integer

        str_Vf = txt1.Text
        str_Vi = txt2.Text
        str_Time = txtTime.Text
        str_Acc = txtAcc.Text
        str_Grav = txtGrav.Text

        If bolKinmode = True Then
            ' Rows 1 and 2 share the velocity relation, and rows 3 and 4 share the displacement
            ' relation.
            Select Case intSelectedKin
                Case 1
                    GoTo spot1
                Case 2
                    GoTo spot1
                Case 3
                    GoTo spot2
                Case 4
                    GoTo spot2
                Case Else
                    GoTo spotend
            End Select

spot1:      'Find Vf, Vi, T, Or Acc

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Time = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Time) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1

            ' The blank count is tested before the numeric check, so with two blanks the user sees
            ' the blank message even if another field also holds text such as "abc".
            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            ' Uses vf = vi + a·t and its rearrangements. With vi 2, a 3 and t 4 a blank vf becomes
            ' 14; with vf 14, vi 2 and a 3 a blank t becomes 4; and with t 4 a blank a becomes 3.
            If str_Vf = "" Then txt1.Text = str_Vi + (str_Acc * str_Time)

            If str_Vi = "" Then txt2.Text = str_Vf - (str_Acc * str_Time)

            ' The text operands are converted to Double before dividing, so a zero acceleration
            ' here, or a zero time on the next line, writes an infinite or NaN result into the
            ' field instead of raising an error.
            If str_Time = "" Then txtTime.Text = (str_Vf - str_Vi) / str_Acc

            If str_Acc = "" Then txtAcc.Text = (str_Vf - str_Vi) / str_Time

            GoTo spotend

spot2:      'Find x, Vf, Vi, or t.

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Time = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Time) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1

            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            ' Uses x = vi·t + ½·a·t², with txt1 holding the displacement. With vi 2, t 4 and a 3 a
            ' blank x becomes 8 + 24 = 32, and with x 32 a blank vi becomes (32 - 24) / 4 = 2.
            If str_Vf = "" Then txt1.Text = (str_Vi * str_Time) + (0.5 * str_Acc * (str_Time ^ 2))

            If str_Vi = "" Then txt2.Text = (str_Vf - (0.5 * str_Acc * (str_Time ^ 2))) / str_Time

            'Time Is Special because of QUAD Solutions possibly two.

            If str_Time = "" Then
                ' A blank time means solving ½·a·t² + vi·t - x = 0. For a 3, vi 2 and x 32 the
                ' roots are 4 and -5.33; both are shown in the message, and the SolveQuadraticHigh
                ' result goes into the box.
                dbl_ans1 = SolveQuadraticLow(0.5 * str_Acc, str_Vi, -1 * str_Vf)
                dbl_ans2 = SolveQuadraticHigh(0.5 * str_Acc, str_Vi, -1 * str_Vf)
                txtTime.Text = dbl_ans2
                MsgBox("Since the solution to this calculation involves solving a quadratic, two answers result.  The greater number has been entered in the result field." & vbLf & vbLf & "#1 " & dbl_ans1 & vbLf & vbLf & "#2 " & dbl_ans2, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Quadratic Result")
            End If

            ' Rearranged displacement relation: with x 32, t 4 and vi 2 it gives 2·(32 - 8) / 16 =
            ' 3.
            If str_Acc = "" Then txtAcc.Text = 2 * (str_Vf - (str_Time * str_Vi)) / str_Time ^ 2

            GoTo spotend

spotend:
        End If

        ' Reached after the kinematics block as well, but bolProjmode is False then, so only one
        ' solver runs per click.
        If bolProjmode = True Then

            Select Case intSelectedProj
                Case 1
                    GoTo spotp1
                Case 2
                    GoTo spotp2
                Case 3
                    GoTo spotp3
                Case 4
                    GoTo spotp4
                Case Else
                    GoTo spotendproj
            End Select

spotp1:      'Find Vx1, Vx2, t, or theta

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Time = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Time) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1

            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            ' Row 1 uses x = cos θ · v · t, with θ in degrees from txtAcc. For v 20, θ 60 and t 3
            ' a blank x becomes 30, and with x 30 a blank θ becomes Acos(0.5) = 60 degrees.
            If str_Vf = "" Then txt1.Text = (Cos(str_Acc * PI / 180) * str_Time) * str_Vi

            If str_Vi = "" Then txt2.Text = str_Vf / ((Cos(str_Acc * PI / 180) * str_Time))

            If str_Time = "" Then txtTime.Text = str_Vf / ((Cos(str_Acc * PI / 180) * str_Vi))

            ' Acos returns NaN when the ratio lies outside -1 to 1, and that NaN is what the box
            ' then shows.
            If str_Acc = "" Then txtAcc.Text = Acos(str_Vf / (str_Vi * str_Time)) / (PI / 180)

            GoTo spotendproj


spotp2:      'Find x1, x2, Vx, Vy, t, theta, Or g

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Time = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1
            If str_Grav = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Time) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Grav) = False Then int_errcounter = int_errcounter + 1

            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            ' Row 2 uses y = sin θ · v - ½ · g · t² and its four rearrangements, with gravity
            ' taken from txtGrav. For θ 30, v 20, g 9.8 and t 1 a blank y becomes 10 - 4.9 = 5.1.
            If str_Vf = "" Then txt1.Text = Sin(str_Acc * PI / 180) * str_Vi - (0.5 * str_Grav * (str_Time ^ 2))

            If str_Vi = "" Then txt2.Text = (str_Vf + (0.5 * str_Grav * (str_Time ^ 2))) / Sin(str_Acc * PI / 180)

            ' The time rearrangement takes a square root: with y 5.1 and the same values it gives
            ' ((5.1 - 10) / -4.9)^0.5 = 1, and a negative quantity under the root gives NaN.
            If str_Time = "" Then txtTime.Text = ((str_Vf - (str_Vi * Sin(str_Acc * PI / 180))) / (-0.5 * str_Grav)) ^ (0.5)

            If str_Acc = "" Then txtAcc.Text = Asin((str_Vf + (0.5 * str_Grav * (str_Time ^ 2))) / str_Vi) / (PI / 180)

            ' Gravity from the same relation: (5.1 - 10) / (-0.5 · 1) = 9.8.
            If str_Grav = "" Then txtGrav.Text = (str_Vf - (str_Vi * Sin(str_Acc * PI / 180))) / (-0.5 * (str_Time ^ 2))

            GoTo spotendproj


' Row 3 uses vx = cos θ · v and ignores txtTime and txtGrav, which its row disables. With v 20 and
' θ 60 a blank vx becomes 10, and with vx 10 a blank θ becomes 60.
spotp3:      'Find angle or vx

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1

            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            If str_Vf = "" Then txt1.Text = Cos(str_Acc * PI / 180) * str_Vi

            If str_Vi = "" Then txt2.Text = str_Vf / Cos(str_Acc * PI / 180)

            If str_Acc = "" Then txtAcc.Text = Acos(str_Vf / str_Vi) / (PI / 180)

            GoTo spotendproj

spotp4:      'Find x1, x2, y, Vx, Vy, t, theta, Or g

            'Count blanks & errors and notify user if errors exist.

            If str_Vf = "" Then int_countblanks = int_countblanks + 1
            If str_Vi = "" Then int_countblanks = int_countblanks + 1
            If str_Time = "" Then int_countblanks = int_countblanks + 1
            If str_Acc = "" Then int_countblanks = int_countblanks + 1
            If str_Grav = "" Then int_countblanks = int_countblanks + 1

            If NumericCheck(str_Vf) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Vi) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Time) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Acc) = False Then int_errcounter = int_errcounter + 1
            If NumericCheck(str_Grav) = False Then int_errcounter = int_errcounter + 1

            If int_countblanks <> 1 Then
                'Display error message.
                MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            ElseIf int_errcounter > 0 Then
                'Display error message.
                MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Calculation Error")
                GoTo spotendproj2
            End If

            ' Row 4 uses vy = sin θ · v - g · t. For θ 30, v 20, g 9.8 and t 1 a blank vy becomes
            ' 10 - 9.8 = 0.2; the time and gravity rearrangements below turn 0.2 back into 1 and
            ' 9.8.
            If str_Vf = "" Then txt1.Text = Sin(str_Acc * PI / 180) * str_Vi - str_Grav * str_Time

            If str_Vi = "" Then txt2.Text = (str_Vf + (str_Grav * str_Time)) / Sin(str_Acc * PI / 180)

            If str_Time = "" Then txtTime.Text = (((str_Vf - (str_Vi * Sin(str_Acc * PI / 180))) / (-1 * str_Grav)))

            If str_Acc = "" Then txtAcc.Text = Asin((str_Vf + (str_Grav * str_Time)) / str_Vi) / (PI / 180)

            If str_Grav = "" Then txtGrav.Text = (str_Vf - (str_Vi * Sin(str_Acc * PI / 180))) / (-1 * str_Time)

            GoTo spotendproj

spotendproj:
        End If

' Target of every validation error, placed past both solver blocks, so nothing is written after an
' error message.
spotendproj2:

    End Sub

    ''' <summary>
    ''' Draws the point at PlotCounter, then advances. Play and step share PlotCounter, so a run
    ''' paused by step resumes from where it stopped.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'Purpose:
        'Advance plot chart.

        picMain.Image = GraphicsDrawBackgroundAndSpriteProjDemo(PlotCounter)
        PlotCounter = PlotCounter + 1

        ' Stops with PlotCounter equal to PlotMax, which the play handler treats as a finished run
        ' and recomputes on the next play.
        If PlotCounter = PlotMax Then
            Timer1.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Hands help off to ShowIEhelp without passing the current view.
    ''' </summary>
    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        'Purpose:
        'Show help files

        'Arguments
        'None

        ShowIEhelp()

    End Sub

    ''' <summary>
    ''' The About form is shown modally and disposed as soon as it closes, so each click creates a
    ''' fresh instance.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        'Purpose
        'Show the about file.

        'Arguments
        'None

        'Declare objects.
        Dim objAbout As frmAbout

        'Create instance, show dialog, and dispose.
        objAbout = New frmAbout
        objAbout.ShowDialog()
        objAbout.Dispose()

    End Sub

#End Region

End Class
