''' <summary>
''' Shows one of four fixed picture screens in picMain, each painted over a shared background image,
''' with the menu items and toolbar buttons choosing which screen to show. GraphicsInit loads every
''' bitmap from the assembly's embedded resources once, and each GraphicsDrawBackgroundAndbmpScrnN
''' composes the background and one screen in an off-screen bitmap, copies it into a display bitmap
''' and returns that bitmap for the picture box. The load handler must run GraphicsInit before any
''' draw call, since the draw methods use the shared bitmaps and color key it creates. Closing
''' disposes all of them and shows StartForm again.
''' </summary>
Public Class frmCons

    ''' <summary>
    ''' Color key built in GraphicsInit that makes pure white pixels of a screen bitmap transparent,
    ''' so the background shows through them.
    ''' </summary>
    Public atrImage As System.Drawing.Imaging.ImageAttributes
    Public objDisplay As System.Drawing.Graphics
    ''' <summary>
    ''' Back-buffer drawing surface, created and disposed anew on each draw call.
    ''' </summary>
    Public objScreenBack As System.Drawing.Graphics
    ''' <summary>
    ''' The one bitmap returned by every draw method; picMain holds this same object, so each draw
    ''' repaints it in place.
    ''' </summary>
    Public objDisplayBitmap As System.Drawing.Bitmap
    Public objScreenBackBitmap As System.Drawing.Bitmap
    ''' <summary>
    ''' Clean copy of the background, drawn first on every call to wipe the previous screen from the
    ''' back buffer.
    ''' </summary>
    Public objStaticBackground As System.Drawing.Bitmap
    Public bmpScrn1 As System.Drawing.Bitmap
    Public bmpScrn2 As System.Drawing.Bitmap
    Public bmpScrn3 As System.Drawing.Bitmap
    Public bmpScrn4 As System.Drawing.Bitmap
    ''' <summary>
    ''' Source and destination rectangle for a screen bitmap, always anchored at 0,0 and sized to
    ''' that bitmap.
    ''' </summary>
    Public rctSprite As System.Drawing.Rectangle

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Start Generic Graphics Routines Section ------------------------

    Public Function GraphicsInit()
        Dim strName As String

        ' All three background bitmaps load from this one resource, so they start identical.
        strName = "z_1dmotion.jpg"

        atrImage = New System.Drawing.Imaging.ImageAttributes()
        atrImage.SetColorKey(Color.White, Color.White)
        ' Embedded resource names are the assembly name, a dot and the file name, and the lookup
        ' is case-sensitive, so a renamed or mis-cased file fails here.
        objDisplayBitmap = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strName))
        objScreenBackBitmap = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strName))
        objStaticBackground = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & strName))
        bmpScrn1 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z5_Cons_Forces.PNG"))
        bmpScrn2 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z5_Potential.PNG"))
        bmpScrn3 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z5_Conservation.PNG"))
        bmpScrn4 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z5_Grav.PNG"))

    End Function
    ''' <summary>
    ''' Draw order matters: background, then the screen with transparency, then a full copy to the
    ''' display bitmap, so the display never shows a half-drawn frame.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn1() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        ' Without this step, white areas of the new screen would reveal the previously drawn
        ' screen.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width
        rctSprite.Height = bmpScrn1.Height
        ' Copies the screen pixel for pixel at its own size, with white made transparent by
        ' atrImage; a screen larger than the background is clipped at the background's edges.
        objScreenBack.DrawImage(bmpScrn1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        ' The Graphics objects are disposed here, but the bitmaps they drew on stay alive for the
        ' next call.
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function
    ''' <summary>
    ''' Same steps as GraphicsDrawBackgroundAndbmpScrn1, using bmpScrn2.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn2() As Image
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
    ''' Same steps as GraphicsDrawBackgroundAndbmpScrn1, using bmpScrn3.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn3() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn3.Width
        rctSprite.Height = bmpScrn3.Height
        objScreenBack.DrawImage(bmpScrn3, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same steps as GraphicsDrawBackgroundAndbmpScrn1, using bmpScrn4.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn4() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn4.Width
        rctSprite.Height = bmpScrn4.Height
        objScreenBack.DrawImage(bmpScrn4, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Frees every bitmap and the color key; any draw call after this needs GraphicsInit to run
    ''' again.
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
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing
    End Function

    ' End Generic Graphics Routines Section ------------------------

    Private Sub frmCons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The order of these Add calls fixes the image indexes that the toolbar assignments below
        ' rely on.
        imgTools.Images.Add(GetIcon("back"))        'Index 0
        imgTools.Images.Add(GetIcon("back1"))        'Index 1
        imgTools.Images.Add(GetIcon("back2"))        'Index 2
        imgTools.Images.Add(GetIcon("back3"))        'Index 3
        imgTools.Images.Add(GetIcon("back4"))        'Index 4
        ' Toolbar button 1 gets no image; buttons 0 and 2 to 5 map to images 0 to 4.
        ToolBar1.Buttons.Item(0).ImageIndex = 0
        ToolBar1.Buttons.Item(2).ImageIndex = 1
        ToolBar1.Buttons.Item(3).ImageIndex = 2
        ToolBar1.Buttons.Item(4).ImageIndex = 3
        ToolBar1.Buttons.Item(5).ImageIndex = 4

        ' Must run before the SubForm checks, because each of them draws using the bitmaps loaded
        ' here.
        GraphicsInit()
        ' SubForm picks the first screen to show; for any value other than 1 to 4 nothing is drawn
        ' until the user picks a screen.
        If SubForm = 1 Then mnuConsForces_Click(Nothing, Nothing)
        If SubForm = 2 Then mnuPotential_Click(Nothing, Nothing)
        If SubForm = 3 Then mnuConservation_Click(Nothing, Nothing)
        If SubForm = 4 Then mnuGrav_Click(Nothing, Nothing)

    End Sub

    Private Sub mnuConsForces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConsForces.Click
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
    End Sub

    Private Sub mnuPotential_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPotential.Click
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
    End Sub

    Private Sub mnuConservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConservation.Click
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
    End Sub

    Private Sub mnuGrav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrav.Click
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
    End Sub

    Private Sub frmCons_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close, including the one started by the toolbar's first button.
        GraphicsDisposeAll()
        ' Shows StartForm again.
        StartForm.Visible = True
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The checks are independent Ifs, not an ElseIf chain, but a clicked button can match at
        ' most one of them.
        If e.Button Is ToolBarButton1 Then
            Me.Close()
        End If
        If e.Button Is ToolBarButton3 Then
            mnuConsForces_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton4 Then
            mnuPotential_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton5 Then
            mnuConservation_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton6 Then
            mnuGrav_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' The About form is shown modally, so Dispose runs only after the user closes it.
        Dim About As New frmAbout
        About.ShowDialog()
        About.Dispose()
    End Sub
End Class
