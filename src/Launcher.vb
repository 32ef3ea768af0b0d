' Runs the launcher screen: an animated grid of physics module icons drawn over a background
' picture, which opens a module form when an icon is tapped or a menu item is chosen. GraphicsInit
' loads the embedded pictures and drawing tools at Load. Timer1 then advances FrameNumber and
' calls GraphicsDrawBackground, which builds each frame off-screen and hands the display bitmap to
' picMain. Activated starts the animation, Deactivate stops it, and Closing stops it before
' GraphicsDisposeAll releases every drawing object, so no frame may be drawn after that. Every
' launch path sets the shared SubForm value before creating the module form and then hides
' StartForm, and CoolBeans, read after CoolStart, decides whether five of the modules can be
' opened.
Imports System.Drawing.Imaging

Public Class Launcher

	''' <summary>
	''' Colour key that maps pure white to transparent, so white pixels in the guides and sprite
	''' sheet let the background show through.
	''' </summary>
	Public atrImage As ImageAttributes
	''' <summary>
	''' Both Graphics fields are created at the start of each GraphicsDrawBackground call and
	''' disposed at its end, so they hold a live object only while a frame is being drawn.
	''' </summary>
	Public objDisplay As Graphics
	Public objScreenBack As Graphics
	''' <summary>
	''' Bitmap that picMain actually shows; it is loaded from the same picture as the back buffer,
	''' so both have the background's size and the full-size copy in GraphicsDrawBackground fits
	''' exactly.
	''' </summary>
	Public objDisplayBitmap As Bitmap
	''' <summary>
	''' Off-screen canvas where each frame is fully composed before it is copied into
	''' objDisplayBitmap, so the displayed bitmap receives only finished frames.
	''' </summary>
	Public objScreenBackBitmap As Bitmap
	''' <summary>
	''' Untouched copy of the background, painted first on every frame to wipe out the previous
	''' frame's sprites and highlight.
	''' </summary>
	Public objStaticBackground As Bitmap
	''' <summary>
	''' Sprite sheet laid out with one row per icon and one column per animation frame, read at a
	''' 21-pixel pitch in both directions.
	''' </summary>
	Public bmpSpriteSheet As Bitmap
	Public bmpGuides As Bitmap
	Public yellowPen As Pen
	Public myBrush As SolidBrush
	Public myFont As Font
	''' <summary>
	''' Shared destination rectangle, reset in full before every draw because each draw leaves its
	''' own position and size behind.
	''' </summary>
	Public rctSprite As System.Drawing.Rectangle
	''' <summary>
	''' Animation column in use; it starts at 0 and Timer1_Tick cycles it through 1 to 8.
	''' </summary>
	Private FrameNumber As Integer

	Private intHighlight_X As Integer
	Private intHighlight_Y As Integer

	''' <summary>
	''' Top-left corners of the icons in picMain pixels. Drawing and hit testing both read these
	''' pairs, so moving an icon only needs its pair changed. Columns sit 45 pixels apart (20, 65,
	''' 110, 155, 200) and rows at 20, 70 and 136, which keeps the 22-pixel hit boxes from
	''' overlapping.
	''' </summary>
	Private icoLaws_X As Integer = 20
	Private icoLaws_Y As Integer = 20

	Private ico1D_X As Integer = 65
	Private ico1D_Y As Integer = 20

	Private ico2D_X As Integer = 110
	Private ico2D_Y As Integer = 20

	Private icoCircle_X As Integer = 155
	Private icoCircle_Y As Integer = 20

	Private icoWork_X As Integer = 200
	Private icoWork_Y As Integer = 20

	Private icoCons_X As Integer = 20
	Private icoCons_Y As Integer = 70

	Private icoMomentum_X As Integer = 65
	Private icoMomentum_Y As Integer = 70

	Private icoOsc_X As Integer = 110
	Private icoOsc_Y As Integer = 70

	Private icoGrav_X As Integer = 155
	Private icoGrav_Y As Integer = 70

	Private icoFluid_X As Integer = 200
	Private icoFluid_Y As Integer = 70

	Private icoWave_X As Integer = 20
	Private icoWave_Y As Integer = 136

	Private icoUnits_X As Integer = 200
	Private icoUnits_Y As Integer = 136

	''' <summary>
	''' InitializeComponent creates Timer1, picMain, InputPanel1 and the menus that every handler
	''' below uses, so it must run before any of them.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	''' <summary>
	''' Must run before the first GraphicsDrawBackground call, which Load ensures by calling it
	''' first. Each resource name is the assembly name, a dot and the file name. If a name is wrong,
	''' GetManifestResourceStream returns Nothing and the Bitmap constructor cannot load it. The
	''' function has no Return, so it yields Nothing.
	''' </summary>
	Public Function GraphicsInit()

		Dim strFilename As String = "z_Loader_sunset.JPG"
		atrImage = New ImageAttributes
		atrImage.SetColorKey(Color.White, Color.White)
		yellowPen = New Pen(Color.Yellow)
		myBrush = New SolidBrush(Color.Black)
		myFont = New Font("Verdana", 9, FontStyle.Bold)
		' The same picture is loaded three times so the display bitmap, the back buffer and the
		' pristine background are separate bitmaps, and drawing on one never changes another.
		objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))
		objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))
		objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & strFilename))
		bmpSpriteSheet = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & "z_Loader_SpriteSheet.PNG"))
		bmpGuides = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName.Name & "." & "z_Loader_Guides.PNG"))
	End Function

	''' <summary>
	''' Builds one full frame. intFrame picks the sprite-sheet column, and HL_X/HL_Y give the
	''' top-left of the yellow highlight square, which appears only while Timer1 is stopped. The
	''' result is always the same objDisplayBitmap instance, updated in place.
	''' </summary>
	Public Function GraphicsDrawBackground(ByVal intFrame As Integer, ByVal HL_X As Integer, ByVal HL_Y As Integer) As Image
		objScreenBack = Graphics.FromImage(objScreenBackBitmap)
		objDisplay = Graphics.FromImage(objDisplayBitmap)
		' Repainting the saved background first is what erases everything drawn on the previous
		' frame.
		objScreenBack.DrawImage(objStaticBackground, 0, 0)

		rctSprite.X = 0
		rctSprite.Y = 0
		' The guides are copied at full size from the origin, with atrImage making their white
		' areas transparent.
		rctSprite.Width = bmpGuides.Width
		rctSprite.Height = bmpGuides.Height
		objScreenBack.DrawImage(bmpGuides, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

		Dim intRow As Integer
		intRow = 1

		rctSprite.X = ico1D_X
		rctSprite.Y = ico1D_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		' Source cell is ((intFrame - 1) * 21, (intRow - 1) * 21), so frame 3 of row 1 is read
		' from (42, 0) and frame 8 of row 1 from (147, 0). A 22 by 22 region is copied to a 22 by
		' 22 destination, so no scaling happens.
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		' Labels start 25 pixels below the icon's top, 3 pixels under the 22-pixel sprite. Longer
		' labels below are shifted left with negative X offsets.
		objScreenBack.DrawString("1D", myFont, myBrush, rctSprite.X + 2, rctSprite.Y + 25)

		intRow = 2

		rctSprite.X = ico2D_X
		rctSprite.Y = ico2D_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("2D", myFont, myBrush, rctSprite.X + 2, rctSprite.Y + 25)

		intRow = 3

		rctSprite.X = icoCircle_X
		rctSprite.Y = icoCircle_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Circular", myFont, myBrush, rctSprite.X - 10, rctSprite.Y + 25)

		intRow = 4

		rctSprite.X = icoLaws_X
		rctSprite.Y = icoLaws_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Laws", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		intRow = 5

		rctSprite.X = icoWork_X
		rctSprite.Y = icoWork_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Work", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		intRow = 6

		rctSprite.X = icoUnits_X
		rctSprite.Y = icoUnits_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Units", myFont, myBrush, rctSprite.X - 3, rctSprite.Y + 25)

		intRow = 7

		rctSprite.X = icoCons_X
		rctSprite.Y = icoCons_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		' The gap in "E =E" leaves room for the "i" and "f" drawn 3 pixels lower next to each E,
		' so they look like subscripts.
		objScreenBack.DrawString("E =E", myFont, myBrush, rctSprite.X - 5, rctSprite.Y + 25)
		objScreenBack.DrawString("i", myFont, myBrush, rctSprite.X + 2, rctSprite.Y + 28)
		objScreenBack.DrawString("f", myFont, myBrush, rctSprite.X + 23, rctSprite.Y + 28)

		intRow = 8

		rctSprite.X = icoMomentum_X
		rctSprite.Y = icoMomentum_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("p=mv", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		intRow = 9

		rctSprite.X = icoOsc_X
		rctSprite.Y = icoOsc_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString(" Osc", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		intRow = 10

		rctSprite.X = icoGrav_X
		rctSprite.Y = icoGrav_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Grav", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		intRow = 11

		rctSprite.X = icoFluid_X
		rctSprite.Y = icoFluid_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Fluid", myFont, myBrush, rctSprite.X - 4, rctSprite.Y + 25)

		' The Motion icon reads sheet row 13, whose source Y is 12 * 21 = 252; row 12 is not drawn
		' by any icon here.
		intRow = 13

		rctSprite.X = icoWave_X
		rctSprite.Y = icoWave_Y
		rctSprite.Width = 22
		rctSprite.Height = 22
		objScreenBack.DrawImage(bmpSpriteSheet, rctSprite, (intFrame - 1) * 21, (intRow - 1) * 21, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
		objScreenBack.DrawString("Motion", myFont, myBrush, rctSprite.X - 10, rctSprite.Y + 25)

		' Timer ticks pass 0,0, but the square is drawn only when the timer is off, which is the
		' state an icon tap creates just before redrawing. A 21 by 21 outline with a one-pixel pen
		' spans pixels X to X+21, framing the 22-pixel icon exactly.
		If Timer1.Enabled = False Then
			rctSprite.X = HL_X
			rctSprite.Y = HL_Y
			rctSprite.Width = 21
			rctSprite.Height = 21
			objScreenBack.DrawRectangle(yellowPen, rctSprite)
		End If

		' The finished back buffer is copied into the display bitmap in a single draw.
		objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
		objScreenBack.Dispose()
		objDisplay.Dispose()

		' The caller gets the shared bitmap, not a copy, so it must not dispose it;
		' GraphicsDisposeAll owns its release.
		Return objDisplayBitmap

	End Function

	''' <summary>
	''' Releases every drawing object created by GraphicsInit. After this call
	''' GraphicsDrawBackground cannot run, which is why Closing stops Timer1 first. objDisplay and
	''' objScreenBack are only cleared, since each draw already disposed them. Setting rctSprite to
	''' Nothing resets the structure to an empty rectangle. Like GraphicsInit, this function returns
	''' Nothing.
	''' </summary>
	Public Function GraphicsDisposeAll()
		atrImage.Dispose()
		atrImage = Nothing
		objDisplayBitmap.Dispose()
		objScreenBackBitmap.Dispose()
		objStaticBackground.Dispose()
		bmpSpriteSheet.Dispose()
		bmpGuides.Dispose()
		rctSprite = Nothing
		objDisplay = Nothing
		objScreenBack = Nothing
		yellowPen.Dispose()
		yellowPen = Nothing
		myBrush.Dispose()
		myBrush = Nothing
		myFont.Dispose()
		myFont = Nothing
	End Function

	''' <summary>
	''' Cycles FrameNumber 0→1→…→8→1, because values up to 7 are incremented and 8 wraps to 1,
	''' giving eight animation columns. The highlight coordinates are 0,0 because no square is drawn
	''' while the timer runs.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		If FrameNumber <= 7 Then
			FrameNumber = FrameNumber + 1
		Else
			FrameNumber = 1
		End If
		picMain.Image = GraphicsDrawBackground(FrameNumber, 0, 0)
	End Sub

	''' <summary>
	''' Graphics must be ready before anything can draw. CoolStart runs before CoolBeans is read,
	''' and when CoolBeans is False the menus for five modules are disabled, matching the five icons
	''' that refuse to open in picMain_MouseDown.
	''' </summary>
	Private Sub Launcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		GraphicsInit()
		CoolStart()
		If CoolBeans = False Then
			mnuCirc.Enabled = False
			mnuOsc.Enabled = False
			mnu1D.Enabled = False
			mnuCons.Enabled = False
			mnuFluid.Enabled = False
		End If
	End Sub
	''' <summary>
	''' The timer is stopped before the drawing objects are disposed, so no tick can draw with
	''' released bitmaps.
	''' </summary>
	Private Sub Launcher_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		If Timer1.Enabled = True Then
			Timer1.Enabled = False
		End If
		GraphicsDisposeAll()
	End Sub
	''' <summary>
	''' Restarts the animation whenever the form becomes active and turns off the input panel so it
	''' does not cover the screen.
	''' </summary>
	Private Sub Launcher_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		If Timer1.Enabled = False Then
			Timer1.Enabled = True
		End If
		InputPanel1.Enabled = False
	End Sub
	''' <summary>
	''' Stops the animation while another window is in front, so no frames are drawn that cannot be
	''' seen.
	''' </summary>
	Private Sub Launcher_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
		If Timer1.Enabled = True Then
			Timer1.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Hit-tests the tap against each icon's box, which runs from X to X+22 and from Y to Y+22
	''' inclusive. For example, a tap at (70, 30) falls inside the 1D box 65–87 by 20–42. The boxes
	''' never overlap, so at most one block matches even without Else. Every icon launch uses
	''' SubForm 1. A gated icon shows its message and exits before the timer is touched, so the
	''' animation keeps running.
	''' </summary>
	Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown
		SubForm = 1

		If e.X >= ico1D_X And e.X <= ico1D_X + 22 And e.Y >= ico1D_Y And e.Y <= ico1D_Y + 22 Then
			If CoolBeans = False Then
				MsgBox("Sorry this module is not available in the demo version.", MsgBoxStyle.Information, "Demo Restriction")
				Exit Sub
			End If

			' The timer is stopped first because GraphicsDrawBackground draws the highlight only
			' while Timer1 is disabled. The redraw then shows the tapped icon framed with the
			' current animation frame frozen.
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, ico1D_X, ico1D_Y)
			' Lets picMain repaint with the highlight before the module form is constructed and
			' shown.
			Application.DoEvents()
			Dim frmMot As New frmMotion1D
			frmMot.Show()
			StartForm.Visible = False
		End If

		' 2D has no CoolBeans check, so it opens in every case.
		If e.X >= ico2D_X And e.X <= ico2D_X + 22 And e.Y >= ico2D_Y And e.Y <= ico2D_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, ico2D_X, ico2D_Y)
			Application.DoEvents()
			Dim frmMot As New frmMotion2d
			frmMot.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoCircle_X And e.X <= icoCircle_X + 22 And e.Y >= icoCircle_Y And e.Y <= icoCircle_Y + 22 Then
			If CoolBeans = False Then
				MsgBox("Sorry this module is not available in the demo version.", MsgBoxStyle.Information, "Demo Restriction")
				Exit Sub
			End If
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoCircle_X, icoCircle_Y)
			Application.DoEvents()
			Dim frmCirc As New frmCircular
			frmCirc.Show()
			StartForm.Visible = False
		End If

		' Laws, Work, Momentum, Units, Grav and Motion open without a CoolBeans check, like 2D.
		If e.X >= icoLaws_X And e.X <= icoLaws_X + 22 And e.Y >= icoLaws_Y And e.Y <= icoLaws_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoLaws_X, icoLaws_Y)
			Application.DoEvents()
			Dim frmMot As New frmMotionLaws
			frmMot.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoWork_X And e.X <= icoWork_X + 22 And e.Y >= icoWork_Y And e.Y <= icoWork_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoWork_X, icoWork_Y)
			Application.DoEvents()
			Dim frmWk As New frmWork
			frmWk.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoCons_X And e.X <= icoCons_X + 22 And e.Y >= icoCons_Y And e.Y <= icoCons_Y + 22 Then
			If CoolBeans = False Then
				MsgBox("Sorry this module is not available in the demo version.", MsgBoxStyle.Information, "Demo Restriction")
				Exit Sub
			End If
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoCons_X, icoCons_Y)
			Application.DoEvents()
			Dim frmCns As New frmCons
			frmCns.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoMomentum_X And e.X <= icoMomentum_X + 22 And e.Y >= icoMomentum_Y And e.Y <= icoMomentum_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoMomentum_X, icoMomentum_Y)
			Application.DoEvents()
			Dim frmMomt As New frmMomentum
			frmMomt.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoUnits_X And e.X <= icoUnits_X + 22 And e.Y >= icoUnits_Y And e.Y <= icoUnits_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoUnits_X, icoUnits_Y)
			Application.DoEvents()
			Dim frmUnits As New frmSIunits
			frmUnits.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoOsc_X And e.X <= icoOsc_X + 22 And e.Y >= icoOsc_Y And e.Y <= icoOsc_Y + 22 Then
			If CoolBeans = False Then
				MsgBox("Sorry this module is not available in the demo version.", MsgBoxStyle.Information, "Demo Restriction")
				Exit Sub
			End If
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoOsc_X, icoOsc_Y)
			Application.DoEvents()
			Dim frmOsc As New frmOsc
			frmOsc.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoGrav_X And e.X <= icoGrav_X + 22 And e.Y >= icoGrav_Y And e.Y <= icoGrav_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoGrav_X, icoGrav_Y)
			Application.DoEvents()
			Dim frmGrv As New frmGrav
			frmGrv.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoFluid_X And e.X <= icoFluid_X + 22 And e.Y >= icoFluid_Y And e.Y <= icoFluid_Y + 22 Then
			If CoolBeans = False Then
				MsgBox("Sorry this module is not available in the demo version.", MsgBoxStyle.Information, "Demo Restriction")
				Exit Sub
			End If
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoFluid_X, icoFluid_Y)
			Application.DoEvents()
			Dim frmFld As New frmFluids
			frmFld.Show()
			StartForm.Visible = False
		End If

		If e.X >= icoWave_X And e.X <= icoWave_X + 22 And e.Y >= icoWave_Y And e.Y <= icoWave_Y + 22 Then
			If Timer1.Enabled = True Then
				Timer1.Enabled = False
			End If
			picMain.Image = GraphicsDrawBackground(FrameNumber, icoWave_X, icoWave_Y)
			Application.DoEvents()
			Dim frmWav As New frmWaves
			frmWav.Show()
			StartForm.Visible = False
		End If
	End Sub
	''' <summary>
	''' Menu launches set SubForm to the item's number before constructing the form, so the form
	''' sees the new value from the moment it exists. Unlike icon taps, they neither stop Timer1 nor
	''' draw a highlight.
	''' </summary>
	Private Sub mnuLaw1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLaw1.Click
		SubForm = 1
		Dim frmMot As New frmMotionLaws
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuLaw2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLaw2.Click
		SubForm = 2
		Dim frmMot As New frmMotionLaws
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuLaw3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLaw3.Click
		SubForm = 3
		Dim frmMot As New frmMotionLaws
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu1D1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1D1.Click
		SubForm = 1
		Dim frmMot As New frmMotion1D
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu1D2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1D2.Click
		SubForm = 2
		Dim frmMot As New frmMotion1D
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu1D3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1D3.Click
		SubForm = 3
		Dim frmMot As New frmMotion1D
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	''' <summary>
	''' The 2D menu has five items, setting SubForm 1 to 5.
	''' </summary>
	Private Sub mnu2D1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2D1.Click
		SubForm = 1
		Dim frmMot As New frmMotion2d
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu2D2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2D2.Click
		SubForm = 2
		Dim frmMot As New frmMotion2d
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu2D3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2D3.Click
		SubForm = 3
		Dim frmMot As New frmMotion2d
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu2D4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2D4.Click
		SubForm = 4
		Dim frmMot As New frmMotion2d
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnu2D5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu2D5.Click
		SubForm = 5
		Dim frmMot As New frmMotion2d
		frmMot.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCirc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCirc1.Click
		SubForm = 1
		Dim frmCir As New frmCircular
		frmCir.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCirc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCirc2.Click
		SubForm = 2
		Dim frmCir As New frmCircular
		frmCir.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCirc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCirc3.Click
		SubForm = 3
		Dim frmCir As New frmCircular
		frmCir.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWork1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWork1.Click
		SubForm = 1
		Dim frmWk As New frmWork
		frmWk.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWork2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWork2.Click
		SubForm = 2
		Dim frmWk As New frmWork
		frmWk.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWork3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWork3.Click
		SubForm = 3
		Dim frmWk As New frmWork
		frmWk.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWork4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWork4.Click
		SubForm = 4
		Dim frmWk As New frmWork
		frmWk.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCons1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCons1.Click
		SubForm = 1
		Dim frmCns As New frmCons
		frmCns.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCons2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCons2.Click
		SubForm = 2
		Dim frmCns As New frmCons
		frmCns.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCons3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCons3.Click
		SubForm = 3
		Dim frmCns As New frmCons
		frmCns.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuCons4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCons4.Click
		SubForm = 4
		Dim frmCns As New frmCons
		frmCns.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuUnits1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits1.Click
		SubForm = 1
		Dim frmSI As New frmSIunits
		frmSI.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuUnits2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits2.Click
		SubForm = 2
		Dim frmSI As New frmSIunits
		frmSI.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuUnits3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits3.Click
		SubForm = 3
		Dim frmSI As New frmSIunits
		frmSI.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuUnits4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits4.Click
		SubForm = 4
		Dim frmSI As New frmSIunits
		frmSI.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuMomt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMomt1.Click
		SubForm = 1
		Dim frmMomt As New frmMomentum
		frmMomt.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuMomt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMomt2.Click
		SubForm = 2
		Dim frmMomt As New frmMomentum
		frmMomt.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuMomt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMomt3.Click
		SubForm = 3
		Dim frmMomt As New frmMomentum
		frmMomt.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuMomt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMomt4.Click
		SubForm = 4
		Dim frmMomt As New frmMomentum
		frmMomt.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuOsc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOsc1.Click
		SubForm = 1
		Dim frmOsc As New frmOsc
		frmOsc.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuOsc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOsc2.Click
		SubForm = 2
		Dim frmOsc As New frmOsc
		frmOsc.Show()
		StartForm.Visible = False
	End Sub
	''' <summary>
	''' The oscillation menu has three handlers, which supply SubForm values 1, 2 and 3; this one
	''' supplies 3.
	''' </summary>
	Private Sub mnuOsc4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOsc4.Click
		SubForm = 3
		Dim frmOsc As New frmOsc
		frmOsc.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuGrav1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrav1.Click
		SubForm = 1
		Dim frmGrav As New frmGrav
		frmGrav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuGrav2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrav2.Click
		SubForm = 2
		Dim frmGrav As New frmGrav
		frmGrav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuGrav3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrav3.Click
		SubForm = 3
		Dim frmGrav As New frmGrav
		frmGrav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuFluid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluid1.Click
		SubForm = 1
		Dim frmFld As New frmFluids
		frmFld.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuFluid2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluid2.Click
		SubForm = 2
		Dim frmFld As New frmFluids
		frmFld.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuFluid3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluid3.Click
		SubForm = 3
		Dim frmFld As New frmFluids
		frmFld.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuFluid4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFluid4.Click
		SubForm = 4
		Dim frmFld As New frmFluids
		frmFld.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWave1.Click
		SubForm = 1
		Dim frmWav As New frmWaves
		frmWav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWave2.Click
		SubForm = 2
		Dim frmWav As New frmWaves
		frmWav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWave3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWave3.Click
		SubForm = 3
		Dim frmWav As New frmWaves
		frmWav.Show()
		StartForm.Visible = False
	End Sub
	Private Sub mnuWave4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWave4.Click
		SubForm = 4
		Dim frmWav As New frmWaves
		frmWav.Show()
		StartForm.Visible = False
	End Sub

	Private Sub MenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
		ShowIEhelp()
	End Sub
	''' <summary>
	''' A form shown with ShowDialog is not disposed when it closes, so it is disposed here after
	''' the dialog returns.
	''' </summary>
	Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
		Dim About As New frmAbout
		About.ShowDialog()
		About.Dispose()
	End Sub
End Class
