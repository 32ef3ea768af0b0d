' Shows a window that draws one of three sprite images over an embedded background picture and
' puts the result in a picture box. GraphicsInit loads all bitmaps from the assembly's embedded
' resources when the form loads. Each draw function paints the unchanged background into a
' back-buffer bitmap, overlays its sprite, copies the buffer into the display bitmap and returns
' it. Menu items, toolbar buttons and the SubForm value at load all route to the same three draw
' paths. On closing, every bitmap and the image attributes are disposed and StartForm is made
' visible again.
Partial Public Class frmMotionLaws

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shared by all three draw functions so the white color key set in GraphicsInit applies to
    ''' every sprite drawn.
    ''' </summary>
    Public atrImage As System.Drawing.Imaging.ImageAttributes
    ''' <summary>
    ''' Both Graphics fields are created at the start of each draw function and disposed at its end,
    ''' so no drawing surface outlives a single call.
    ''' </summary>
    Public objDisplay As Graphics
    Public objScreenBack As Graphics
    Public objDisplayBitmap As Bitmap
    ''' <summary>
    ''' Back buffer: the frame is composed here first and only then copied to objDisplayBitmap in
    ''' one DrawImage call.
    ''' </summary>
    Public objScreenBackBitmap As Bitmap
    ''' <summary>
    ''' Never drawn on, so each redraw can start from a clean copy of the background and erase
    ''' whatever sprite was there before.
    ''' </summary>
    Public objStaticBackground As Bitmap
    Public bmpLaw1 As Bitmap
    Public bmpLaw2 As Bitmap
    Public bmpLaw3 As Bitmap
    ''' <summary>
    ''' Holds the destination rectangle for the current sprite; it is overwritten on every draw.
    ''' </summary>
    Public rctSprite As Rectangle

#Region "View"

    ''' <summary>
    ''' Must run before any draw function, since those use the bitmaps and attributes created here;
    ''' the Load handler calls it first.
    ''' </summary>
    Public Function GraphicsInit()
        Dim strImageToLoad As String = "z_1dmotion.jpg"

        atrImage = New Imaging.ImageAttributes
        ' Setting the low and high key to the same color makes exactly pure white pixels of a
        ' sprite transparent when drawn with atrImage.
        atrImage.SetColorKey(Color.White, Color.White)

        ' Embedded resources are looked up as the assembly name, a dot, then the file name, so the
        ' resource must be embedded under that exact name.
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strImageToLoad))
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strImageToLoad))
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strImageToLoad))

        bmpLaw1 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z2_law1.PNG"))
        bmpLaw2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z2_law2.PNG"))
        bmpLaw3 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z2_law3.PNG"))
    End Function

    Public Function GraphicsDrawBackgroundAndSpriteFirst() As System.Drawing.Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Copy in background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Draw the first law
        rctSprite.X = 0
        rctSprite.Y = 0
        ' Taking the size from the sprite makes the source and destination rectangles equal, so
        ' the sprite is drawn at 1:1 scale from the top-left corner.
        rctSprite.Width = bmpLaw1.Width
        rctSprite.Height = bmpLaw1.Height

        ' Draw sprite to screen
        objScreenBack.DrawImage(bmpLaw1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Copy into display
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        ' The bitmaps stay alive; only these Graphics wrappers are released.
        objScreenBack.Dispose()
        objDisplay.Dispose()

        ' The same bitmap object is returned on every call, with new contents each time.
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same steps as the first draw function, using the second sprite.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteSecond() As System.Drawing.Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Copy in background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Draw the second law
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpLaw2.Width
        rctSprite.Height = bmpLaw2.Height

        ' Draw sprite to screen
        objScreenBack.DrawImage(bmpLaw2, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Copy into display
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same steps as the first draw function, using the third sprite.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteThird() As System.Drawing.Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Copy in background
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Draw the third law
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpLaw3.Width
        rctSprite.Height = bmpLaw3.Height

        ' Draw sprite to screen
        objScreenBack.DrawImage(bmpLaw3, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Copy into display
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' After this runs, the bitmaps and attributes are unusable until GraphicsInit is called again.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        ' Dispose of all images and graphics objects
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpLaw1.Dispose()
        bmpLaw2.Dispose()
        bmpLaw3.Dispose()
        ' Resets the rectangle to all zeros.
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing
    End Function

#End Region

    Private Sub frmMotionLaws_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))

        ' Button 1 is given no image; the four icons added above map to buttons 0, 2, 3 and 4 in
        ' that order.
        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3

        Call GraphicsInit()
        ' Only SubForm values 1 to 3 draw a sprite at load; any other value leaves the picture box
        ' unchanged.
        If SubForm = 1 Then Call mnuFirst_Click(Nothing, Nothing)
        If SubForm = 2 Then Call mnuSecond_Click(Nothing, Nothing)
        If SubForm = 3 Then Call mnuThird_Click(Nothing, Nothing)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The checks are independent Ifs, but each button matches at most one of them.
        If e.Button Is ToolBarButton1 Then
            Me.Close()
        End If

        If e.Button Is ToolBarButton3 Then
            Call mnuFirst_Click(Nothing, Nothing)
        End If

        If e.Button Is ToolBarButton4 Then
            Call mnuSecond_Click(Nothing, Nothing)
        End If

        If e.Button Is ToolBarButton5 Then
            Call mnuThird_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub frmMotionLaws_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Releases the graphics before handing visibility back to StartForm.
        Call GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub mnuFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFirst.Click
        picMain.Image = GraphicsDrawBackgroundAndSpriteFirst()
    End Sub

    Private Sub mnuSecond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSecond.Click
        picMain.Image = GraphicsDrawBackgroundAndSpriteSecond()
    End Sub

    Private Sub mnuThird_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThird.Click
        picMain.Image = GraphicsDrawBackgroundAndSpriteThird()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' ShowDialog does not dispose a modal form when it closes, so it is disposed here after it
        ' returns.
        Dim objAbout As New PhysicsRef.frmAbout
        objAbout.ShowDialog()
        objAbout.Dispose()
    End Sub

End Class
