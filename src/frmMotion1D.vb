' Shows one of three screens of one-dimensional motion equations and, on the kinematics screen,
' solves one chosen equation for whichever of its fields is left blank. Load calls GraphicsInit to
' read every image from embedded resources, then opens a screen through the same handlers the menu
' and toolbar use. Each handler sets bolKinmode, shows or hides the input boxes and puts the
' bitmap returned by a draw function into picMain. A tap on one of four dot positions sets
' intSelected, which decides both where the dot is drawn and which formula btnCalc_Click solves.
' Closing disposes every bitmap loaded by GraphicsInit.
Imports Microsoft.WindowsCE.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing
Public Class frmMotion1D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colour key applied to every overlay, so its pure white pixels are left out and the
    ''' background shows through.
    ''' </summary>
    Public atrImage As ImageAttributes
    Public objDisplay As Graphics 'foreground surface, this is the only thing visible to the user
    Public objScreenBack As Graphics 'background surface, this is where all the drawing occurs
    ''' <summary>
    ''' The display and back bitmaps start as separate copies of the same background image: frames
    ''' are built on the back one and then copied whole onto the display one.
    ''' </summary>
    Public objDisplayBitmap As Bitmap
    Public objScreenBackBitmap As Bitmap
    ''' <summary>
    ''' A third copy that is never drawn on; each frame is painted over it first, which wipes out
    ''' the overlays from the previous frame.
    ''' </summary>
    Public objStaticBackground As Bitmap 'background that is drop behind the sprite
    Public bmpSprite As Bitmap 'sprite
    Public bmpSpriteAcc As Bitmap
    Public bmpVelEqu As Bitmap
    Public bmpVelAcc As Bitmap
    Public bmpKinEqu As Bitmap
    Public bmpDot As Bitmap
    ''' <summary>
    ''' A single rectangle reused as the destination for each overlay in turn; every draw function
    ''' sets all four of its fields before each DrawImage call.
    ''' </summary>
    Public rctSprite As Rectangle 'used to hold the coordinates of the sprite

    ''' <summary>
    ''' True only after mnuKin_Click; picMain_MouseDown ignores taps while it is False.
    ''' </summary>
    Dim bolKinmode As Boolean = False
    ''' <summary>
    ''' Selects equation 1 to 4; only picMain_MouseDown and Load assign it, and only with values 1
    ''' to 4, so the dot position and the Select Case in btnCalc_Click always find a matching
    ''' branch.
    ''' </summary>
    Dim intSelected As Integer = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads each image from the manifest resource named as the assembly name, a dot, then the file
    ''' name. It must run before any draw function and before GraphicsDisposeAll, since those use
    ''' every bitmap field without a null check.
    ''' </summary>
    Public Function GraphicsInit()
        'Add graphic bitmaps here
        Dim strStaticBackground As String = "z_1dmotion.jpg"
        'Add implimentation of the ImageAttributes class to Make sprite class transparent
        atrImage = New System.Drawing.Imaging.ImageAttributes
        ' Low and high keys are both white, so only exactly white pixels become transparent;
        ' near-white pixels are still drawn.
        atrImage.SetColorKey(Color.White, Color.White)
        'Adds the foreground, the image that the User Sees
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strStaticBackground))
        'Adds the backgorund, this image is not visible to the User
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strStaticBackground))
        'Add the BackgroundStatic image to the background and foreground screen
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strStaticBackground))
        'Add the sprite to the screen
        bmpSprite = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_velocity_graph.PNG"))
        bmpSpriteAcc = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_acc_graph.PNG"))
        'Add the equations titles
        bmpVelEqu = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_vel_equations.PNG"))
        bmpVelAcc = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_acc_equations.PNG"))
        bmpKinEqu = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_kin_equations.PNG"))
        'Add choice selector
        bmpDot = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z_dot.PNG"))
    End Function

    ''' <summary>
    ''' Builds the velocity screen: background, then velocity graph, then equation title onto the
    ''' back bitmap, then copies the result to the display bitmap. It returns the same display
    ''' bitmap instance on every call, so picMain keeps showing one object whose pixels are
    ''' overwritten.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteVel() As System.Drawing.Image
        'creates a graphic object with a bitmap as a parameter, same as like writing...Graphics g = pictureBox1.CreateGraphics;
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        'keeps the background static
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        'sprite coordinates and size
        rctSprite.X = 70
        rctSprite.Y = 160
        ' Destination size equals the source size and the source rectangle starts at 0,0, so the
        ' overlay is copied at 1:1 with no scaling.
        rctSprite.Width = bmpSprite.Width
        rctSprite.Height = bmpSprite.Height
        'Copies the sprite to the background
        objScreenBack.DrawImage(bmpSprite, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        'keeps the equations title in position
        rctSprite.X = 0
        rctSprite.Y = 10
        rctSprite.Width = bmpVelEqu.Width
        rctSprite.Height = bmpVelEqu.Height
        objScreenBack.DrawImage(bmpVelEqu, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Copies the background to the foreground
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        ' Only the Graphics wrappers are disposed; the bitmaps stay alive for the next frame. The
        ' fields keep referring to the disposed objects until the next draw call creates new ones.
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same steps as the velocity screen, but draws the acceleration graph and the acceleration
    ''' equation title.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteAcc() As System.Drawing.Image
        'creates a graphic object with a bitmap as a parameter, same as like writing...Graphics g = pictureBox1.CreateGraphics;
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        'keeps the background static
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        'sprite coordinates and size
        rctSprite.X = 70
        rctSprite.Y = 160
        rctSprite.Width = bmpSprite.Width
        rctSprite.Height = bmpSprite.Height
        'Copies the sprite to the background
        objScreenBack.DrawImage(bmpSpriteAcc, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        'keeps the equations title in position
        rctSprite.X = 0
        rctSprite.Y = 10
        rctSprite.Width = bmpVelAcc.Width
        rctSprite.Height = bmpVelAcc.Height
        objScreenBack.DrawImage(bmpVelAcc, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        'Copies the background to the foreground
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Builds the kinematics screen: background, equation list at y=6 and one dot marking the
    ''' equation chosen by intSelected. The graph overlay is not drawn here.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteKin() As System.Drawing.Image
        'creates a graphic object with a bitmap as a parameter, same as like writing...Graphics g = pictureBox1.CreateGraphics;
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        'keeps the background static
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        'keeps the equations title in position
        rctSprite.X = 0
        rctSprite.Y = 6
        rctSprite.Width = bmpKinEqu.Width
        rctSprite.Height = bmpKinEqu.Height
        objScreenBack.DrawImage(bmpKinEqu, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        'activates the sprite
        If intSelected = 1 Then
            ' Dot rows sit 19 pixels apart (y = 44, 63, 82, 101 at x = 15). The tap boxes in
            ' picMain_MouseDown are placed around these rows, so moving one requires moving the
            ' other.
            rctSprite.X = 15
            rctSprite.Y = 44
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height
        ElseIf intSelected = 2 Then
            rctSprite.X = 15
            rctSprite.Y = 63
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height
        ElseIf intSelected = 3 Then
            rctSprite.X = 15
            rctSprite.Y = 82
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height
        ElseIf intSelected = 4 Then
            rctSprite.X = 15
            rctSprite.Y = 101
            rctSprite.Width = bmpDot.Width
            rctSprite.Height = bmpDot.Height
        End If
        objScreenBack.DrawImage(bmpDot, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        'Copies the background to the foreground
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function


    ''' <summary>
    ''' Releases every bitmap and the colour-key attributes. After this, any draw function fails
    ''' until GraphicsInit has run again, so it belongs only at form close.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        'Dispose of the the objects that were created, this should be used when the form is unloaded.
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpSprite.Dispose()
        bmpSpriteAcc.Dispose()
        bmpVelEqu.Dispose()
        bmpVelAcc.Dispose()
        bmpKinEqu.Dispose()
        bmpDot.Dispose()
        ' Resets the shared rectangle to all zeros.
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing
    End Function

    ''' <summary>
    ''' Gives toolbar buttons 0, 2, 3 and 4 the icons at image-list indexes 0 to 3; button 1 gets no
    ''' image. It then loads graphics, hides the inputs and sets up the same field state as equation
    ''' 1.
    ''' </summary>
    Private Sub frmMotion1D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Add images to Toolbar
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))

        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3

        ' Must come before the menu handler calls below, because those draw using the loaded
        ' bitmaps.
        GraphicsInit()
        HideShowButtons(False)

        ' Mirrors the intSelected = 1 branch of picMain_MouseDown: position boxes greyed and
        ' disabled, because v = v0 + a·t does not use position.
        intSelected = 1
        txtXstart.Enabled = False
        txtXstart.BackColor = Color.LightGray
        txtXend.Enabled = False
        txtXend.BackColor = Color.LightGray
        txtVstart.Enabled = True
        txtVstart.BackColor = Color.White
        txtVend.Enabled = True
        txtVend.BackColor = Color.White
        txtTime.Enabled = True
        txtTime.BackColor = Color.White
        txtAcc.Enabled = True
        txtAcc.BackColor = Color.White

        ' SubForm chooses the first screen; for any value other than 1, 2 or 3 this method draws
        ' nothing into picMain.
        If SubForm = 1 Then mnuVelocity_Click(Nothing, Nothing)
        If SubForm = 2 Then mnuAcc_Click(Nothing, Nothing)
        If SubForm = 3 Then mnuKin_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Frees the images, then makes StartForm visible again.
    ''' </summary>
    Private Sub frmMotion1D_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    ''' <summary>
    ''' Buttons 1, 3, 4 and 5 have actions; any other button does nothing here.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' After Close the remaining checks still run, but none can match, because the clicked
        ' button is ToolBarButton1.
        If e.Button Is ToolBarButton1 Then Me.Close()

        If e.Button Is ToolBarButton3 Then mnuVelocity_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton4 Then mnuAcc_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton5 Then mnuKin_Click(Nothing, Nothing)
    End Sub

    'View Equations
    Private Sub mnuVelocity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVelocity.Click
        ' Leaving kinematics mode turns off tap selection and the soft input panel; intSelected is
        ' kept, so returning to kinematics shows the previous choice.
        bolKinmode = False
        HideShowButtons(False)
        InputPanel1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndSpriteVel()
    End Sub

    Private Sub mnuAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcc.Click
        bolKinmode = False
        HideShowButtons(False)
        InputPanel1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndSpriteAcc()
    End Sub

    Private Sub mnuKin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKin.Click
        ' Only this screen shows the input boxes and turns on the Windows CE soft input panel for
        ' typing values.
        bolKinmode = True
        HideShowButtons(True)
        InputPanel1.Enabled = True
        picMain.Image = GraphicsDrawBackgroundAndSpriteKin()
    End Sub

    ''' <summary>
    ''' Changes visibility only. The enabled and grey states are set elsewhere, so they survive
    ''' switching screens.
    ''' </summary>
    Private Function HideShowButtons(ByVal bolShow As Boolean)
        'Put buttons here...do not show in View mode
        txtXstart.Visible = bolShow
        txtXend.Visible = bolShow
        txtVstart.Visible = bolShow
        txtVend.Visible = bolShow
        txtTime.Visible = bolShow
        txtAcc.Visible = bolShow
        btnCalc.Visible = bolShow
    End Function

    ''' <summary>
    ''' Tests the tap against four boxes with strict bounds. For example, x must lie between 12 and
    ''' 22 and y between 39 and 49 for the first box. A tap outside every box changes nothing, but
    ''' the screen is still redrawn.
    ''' </summary>
    Private Sub picMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown
        If bolKinmode = False Then
            Exit Sub
        End If
        ' Example: a tap at (15, 60) misses the first box and lands in the second (y 57 to 67), so
        ' intSelected becomes 2 and the acceleration box is disabled.
        If e.X > 11 And e.X < 23 And e.Y > 38 And e.Y < 50 Then
            intSelected = 1
            txtXstart.Enabled = False
            txtXstart.BackColor = Color.LightGray
            txtXend.Enabled = False
            txtXend.BackColor = Color.LightGray
            txtVstart.Enabled = True
            txtVstart.BackColor = Color.White
            txtVend.Enabled = True
            txtVend.BackColor = Color.White
            txtTime.Enabled = True
            txtTime.BackColor = Color.White
            txtAcc.Enabled = True
            txtAcc.BackColor = Color.White
        ElseIf e.X > 11 And e.X < 23 And e.Y > 56 And e.Y < 68 Then
            ' Equation 2 uses positions, both velocities and time, but not acceleration.
            intSelected = 2
            txtXstart.Enabled = True
            txtXstart.BackColor = Color.White
            txtXend.Enabled = True
            txtXend.BackColor = Color.White
            txtVstart.Enabled = True
            txtVstart.BackColor = Color.White
            txtVend.Enabled = True
            txtVend.BackColor = Color.White
            txtTime.Enabled = True
            txtTime.BackColor = Color.White
            txtAcc.Enabled = False
            txtAcc.BackColor = Color.LightGray
        ElseIf e.X > 11 And e.X < 23 And e.Y > 77 And e.Y < 89 Then
            ' Equation 3 uses positions, start velocity, time and acceleration, but not the final
            ' velocity.
            intSelected = 3
            txtXstart.Enabled = True
            txtXstart.BackColor = Color.White
            txtXend.Enabled = True
            txtXend.BackColor = Color.White
            txtVstart.Enabled = True
            txtVstart.BackColor = Color.White
            txtVend.Enabled = False
            txtVend.BackColor = Color.LightGray
            txtTime.Enabled = True
            txtTime.BackColor = Color.White
            txtAcc.Enabled = True
            txtAcc.BackColor = Color.White
        ElseIf e.X > 11 And e.X < 23 And e.Y > 95 And e.Y < 107 Then
            ' Equation 4 uses positions, both velocities and acceleration, but not time.
            intSelected = 4
            txtXstart.Enabled = True
            txtXstart.BackColor = Color.White
            txtXend.Enabled = True
            txtXend.BackColor = Color.White
            txtVstart.Enabled = True
            txtVstart.BackColor = Color.White
            txtVend.Enabled = True
            txtVend.BackColor = Color.White
            txtTime.Enabled = False
            txtTime.BackColor = Color.LightGray
            txtAcc.Enabled = True
            txtAcc.BackColor = Color.White
        End If
        'Redraw Background
        picMain.Image = GraphicsDrawBackgroundAndSpriteKin()
    End Sub

    ''' <summary>
    ''' Solves the selected equation for its one blank field. It counts blanks only among the fields
    ''' that equation uses, rejects anything other than exactly one blank, rejects any field for
    ''' which NumericCheck returns False, then writes the result into the blank box and stops at the
    ''' first match. The greyed box's text is never read.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim strXstart As String = txtXstart.Text
        Dim strXend As String = txtXend.Text
        Dim strVend As String = txtVend.Text
        Dim strVstart As String = txtVstart.Text
        Dim strTime As String = txtTime.Text
        Dim strAcc As String = txtAcc.Text
        ' Both counters start at 0 because they are local Integer variables.
        Dim intNumericError As Integer
        Dim intBlank As Integer
        Dim dblQuadR1 As Double
        Dim dblQuadR2 As Double

        Select Case intSelected
            ' Equation 1 is v = v0 + a·t. Example: v0 = 2, a = 3, t = 4 with v blank gives 2 + 3·4
            ' = 14.
            Case 1
                If strVend = "" Then intBlank = intBlank + 1
                If strVstart = "" Then intBlank = intBlank + 1
                If strTime = "" Then intBlank = intBlank + 1
                If strAcc = "" Then intBlank = intBlank + 1

                'Check for value errors, only on boxes with a value
                If NumericCheck(strVend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strTime) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strAcc) = False Then intNumericError = intNumericError + 1
                ' The blank count is checked before the numeric errors, so a form with two blanks
                ' shows the blank message even if a value is also non-numeric.
                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If
                If intNumericError > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If

                If strVend = "" Then
                    ' The Double result is converted to text implicitly, which needs Option Strict
                    ' Off, and is formatted by the current culture.
                    txtVend.Text = CDbl(strVstart) + CDbl(strAcc) * CDbl(strTime)
                    Exit Sub
                End If
                If strVstart = "" Then
                    txtVstart.Text = CDbl(strVend) - CDbl(strAcc) * CDbl(strTime)
                    Exit Sub
                End If
                If strTime = "" Then
                    ' With a = 0 the Double division does not throw; it yields Infinity, or NaN
                    ' when the velocities are also equal, and that text is written to the box.
                    txtTime.Text = (CDbl(strVend) - CDbl(strVstart)) / CDbl(strAcc)
                    Exit Sub
                End If
                If strAcc = "" Then
                    txtAcc.Text = (CDbl(strVend) - CDbl(strVstart)) / CDbl(strTime)
                    Exit Sub
                End If

            ' Equation 2 is x = x0 + (v0 + v)/2·t. Example: v0 = 2, v = 6, t = 3, x0 = 1 gives
            ' 8/2·3 + 1 = 13.
            Case 2

                If strXend = "" Then intBlank = intBlank + 1
                If strXstart = "" Then intBlank = intBlank + 1
                If strVend = "" Then intBlank = intBlank + 1
                If strVstart = "" Then intBlank = intBlank + 1
                If strTime = "" Then intBlank = intBlank + 1

                'Check for value errors, only on boxes with a value
                If NumericCheck(strXend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strXstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strTime) = False Then intNumericError = intNumericError + 1
                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If
                If intNumericError > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If

                If strXend = "" Then
                    txtXend.Text = (CDbl(strVend) + CDbl(strVstart)) / 2 * CDbl(strTime) + CDbl(strXstart)
                    Exit Sub
                End If
                If strXstart = "" Then
                    txtXstart.Text = CDbl(strXend) - (CDbl(strVend) + CDbl(strVstart)) / 2 * CDbl(strTime)
                    Exit Sub
                End If
                If strVend = "" Then
                    ' Rearranged as v = 2(x - x0)/t - v0. With the numbers above, 2·12/3 - 2 = 6.
                    txtVend.Text = ((CDbl(strXend) - CDbl(strXstart)) / CDbl(strTime)) * 2 - CDbl(strVstart)
                    Exit Sub
                End If
                If strVstart = "" Then
                    txtVstart.Text = ((CDbl(strXend) - CDbl(strXstart)) / CDbl(strTime)) * 2 - CDbl(strVend)
                    Exit Sub
                End If
                If strTime = "" Then
                    ' Divides by v0 + v, so opposite velocities of equal size give Infinity or
                    ' NaN.
                    txtTime.Text = ((CDbl(strXend) - CDbl(strXstart)) / (CDbl(strVstart) + CDbl(strVend))) * 2
                    Exit Sub
                End If

            ' Equation 3 is x = x0 + v0·t + ½·a·t². Time is checked last because solving for it
            ' needs the quadratic formula.
            Case 3
                If strXend = "" Then intBlank = intBlank + 1
                If strXstart = "" Then intBlank = intBlank + 1
                If strVstart = "" Then intBlank = intBlank + 1
                If strTime = "" Then intBlank = intBlank + 1
                If strAcc = "" Then intBlank = intBlank + 1

                'Check for value errors, only on boxes with a value
                If NumericCheck(strXend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strXstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strTime) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strAcc) = False Then intNumericError = intNumericError + 1
                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If
                If intNumericError > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If

                If strXend = "" Then
                    ' Example: v0 = 2, t = 3, a = 4, x0 = 1 gives 6 + 0.5·4·9 + 1 = 25.
                    txtXend.Text = CDbl(strVstart) * CDbl(strTime) + 0.5 * CDbl(strAcc) * CDbl(strTime) ^ 2 + CDbl(strXstart)
                    Exit Sub
                End If
                If strXstart = "" Then
                    txtXstart.Text = CDbl(strXend) - CDbl(strVstart) * CDbl(strTime) - 0.5 * CDbl(strAcc) * CDbl(strTime) ^ 2
                    Exit Sub
                End If
                If strVstart = "" Then
                    txtVstart.Text = (CDbl(strXend) - CDbl(strXstart) - 0.5 * CDbl(strAcc) * CDbl(strTime) ^ 2) / CDbl(strTime)
                    Exit Sub
                End If
                If strAcc = "" Then
                    ' Rearranged as a = 2(x - x0 - v0·t)/t². With the numbers above, 2·(25 - 1 -
                    ' 6)/9 = 4.
                    txtAcc.Text = 2 * (CDbl(strXend) - CDbl(strXstart) - CDbl(strVstart) * CDbl(strTime)) / CDbl(strTime) ^ 2
                    Exit Sub
                End If

                If strTime = "" Then
                    'Quadratic Formula
                    dblQuadR1 = ((-1 * CDbl(strVstart)) + (CDbl(strVstart) ^ 2 - 2 * CDbl(strAcc) * (CDbl(strXstart) - CDbl(strXend))) ^ 0.5) / CDbl(strAcc)
                    dblQuadR2 = ((-1 * CDbl(strVstart)) - (CDbl(strVstart) ^ 2 - 2 * CDbl(strAcc) * (CDbl(strXstart) - CDbl(strXend))) ^ 0.5) / CDbl(strAcc)
                    ' The larger root is written, 3 in the example. If both are NaN the comparison
                    ' is False, so NaN is written. Both values are listed in the message that
                    ' follows.
                    If dblQuadR1 > dblQuadR2 Then
                        txtTime.Text = dblQuadR1
                    Else
                        txtTime.Text = dblQuadR2
                    End If
                    MsgBox("Since the solution to this calculation involves solving a quadratic, two answers result.  The greater number has been entered in the result field." & Chr(10) & Chr(10) & "#1 " & dblQuadR1 & Chr(10) & Chr(10) & "#2 " & dblQuadR2, MsgBoxStyle.Information, "Quadratic Result")
                    Exit Sub
                End If

            ' Equation 4 is v² = v0² + 2a(x - x0).
            Case 4
                If strXend = "" Then intBlank = intBlank + 1
                If strXstart = "" Then intBlank = intBlank + 1
                If strVend = "" Then intBlank = intBlank + 1
                If strVstart = "" Then intBlank = intBlank + 1
                If strAcc = "" Then intBlank = intBlank + 1

                'Check for value errors, only on boxes with a value
                If NumericCheck(strXend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strXstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVend) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strVstart) = False Then intNumericError = intNumericError + 1
                If NumericCheck(strAcc) = False Then intNumericError = intNumericError + 1
                If intBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If
                If intNumericError > 0 Then
                    MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
                    Exit Sub
                End If

                If strXend = "" Then
                    ' Example: v0 = 2, v = 6, a = 4, x0 = 1 gives (36 - 4)/8 + 1 = 5.
                    txtXend.Text = (CDbl(strVend) ^ 2 - CDbl(strVstart) ^ 2) / (2 * CDbl(strAcc)) + CDbl(strXstart)
                    Exit Sub
                End If
                If strXstart = "" Then
                    txtXstart.Text = CDbl(strXend) - (CDbl(strVend) ^ 2 - CDbl(strVstart) ^ 2) / (2 * CDbl(strAcc))
                    Exit Sub
                End If
                If strVend = "" Then
                    ' Only the positive square root is returned; a negative value under the root
                    ' gives NaN.
                    txtVend.Text = (CDbl(strVstart) ^ 2 + 2 * CDbl(strAcc) * (CDbl(strXend) - CDbl(strXstart))) ^ 0.5
                    Exit Sub
                End If
                If strVstart = "" Then
                    txtVstart.Text = (CDbl(strVend) ^ 2 - 2 * CDbl(strAcc) * (CDbl(strXend) - CDbl(strXstart))) ^ 0.5
                    Exit Sub
                End If
                If strAcc = "" Then
                    ' Example: v = 6, v0 = 2, x = 5, x0 = 1 gives 32/4/2 = 4. Equal positions
                    ' divide by zero.
                    txtAcc.Text = (CDbl(strVend) ^ 2 - CDbl(strVstart) ^ 2) / (CDbl(strXend) - CDbl(strXstart)) / 2
                    Exit Sub
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Opens help through ShowIEhelp.
    ''' </summary>
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    ''' <summary>
    ''' Shows the About box modally and disposes it once it is closed.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim objAbout As New frmAbout
        objAbout.ShowDialog()
        objAbout.Dispose()
    End Sub

End Class
