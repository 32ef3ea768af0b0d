Option Explicit On 

Imports System.Reflection
Public Class frmGrav
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Define these in the main form because my functions require no such variables as parameter.
    Public atrImage As System.Drawing.Imaging.ImageAttributes
    Public objDisplay As Graphics
    Public objScreenBack As Graphics
    Public objDisplayBitmap As Bitmap
    Public objScreenBackBitmap As Bitmap
    Public objStaticBackground As Bitmap
    Public rctSprite As Rectangle
    Public bmpScrn1 As Bitmap
    Public bmpScrn2 As Bitmap
    Public bmpScrn3 As Bitmap

    ''' <summary>
    ''' Each resource name is the assembly name, a dot, then the file name. For example, an assembly
    ''' named PhysicsRef gives "PhysicsRef.z8_Screen1.PNG". If a name does not match,
    ''' GetManifestResourceStream returns Nothing and the Bitmap constructor fails.
    ''' </summary>
    Public Function GraphicsInit()
        Dim strFilename As String = "z_1dmotion.jpg"

        ' Set up the image attributes so that white is set to transparent.
        atrImage = New System.Drawing.Imaging.ImageAttributes()
        ' Pure white pixels become transparent, but only in DrawImage calls that pass atrImage.
        ' The background draws do not pass it, so their white stays.
        atrImage.SetColorKey(Color.White, Color.White)

        ' create a new bitmap and load the image using GetManifestResourceStream, it is slightly
        ' different thaen using GetType but works the same. If you set the Build Action to Embeded
        ' Resource then this method works, otherwise use the Bitmap(GetType(),String) method.
        ' This allows the resources to be in-lined when compiled so they are stored within
        ' the assembly DLL not placed on the target filesystem!

        objDisplayBitmap = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        ' Three separate bitmaps come from the same resource. objStaticBackground is never drawn
        ' on, so each page draw can start from an unmarked copy. objScreenBackBitmap holds the
        ' composite, and objDisplayBitmap is the one handed to picMain.
        objScreenBackBitmap = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        objStaticBackground = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & "." & strFilename))
        bmpScrn1 = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & ".z8_Screen1.PNG"))
        bmpScrn2 = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & ".z8_Screen2.PNG"))
        bmpScrn3 = New Bitmap( _
        Assembly.GetExecutingAssembly.GetManifestResourceStream( _
        Assembly.GetExecutingAssembly.GetName.Name & ".z8_Screen3.PNG"))

    End Function

    Public Function GraphicsDrawBackgroundAndbmpScrn1() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Draw the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Define the bmpScrn1 sprite to be the size of the bmpScrn1 and starting at 0,0
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width
        rctSprite.Height = bmpScrn1.Height

        ' Draw the bmpScrn1, using the rctSprite constructed above
        objScreenBack.DrawImage(bmpScrn1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Draw the background of the scene
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        ' return the scene bitmap for rendering
        Return objDisplayBitmap
    End Function

    Public Function GraphicsDrawBackgroundAndbmpScrn2() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Draw the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Define the bmpScrn2 sprite to be the size of the bmpScrn2 and starting at 0,0
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn2.Width
        rctSprite.Height = bmpScrn2.Height

        ' Draw the bmpScrn2, using the rctSprite constructed above
        objScreenBack.DrawImage(bmpScrn2, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Draw the background of the scene
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        ' return the scene bitmap for rendering
        Return objDisplayBitmap
    End Function

    Public Function GraphicsDrawBackgroundAndbmpScrn3() As Image
        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Draw the background.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        ' Define the bmpScrn3 sprite to be the size of the bmpScrn3 and starting at 0,0
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn3.Width
        rctSprite.Height = bmpScrn3.Height

        ' Draw the bmpScrn3, using the rctSprite constructed above
        objScreenBack.DrawImage(bmpScrn3, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Draw the background of the scene
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        ' return the scene bitmap for rendering
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' After this runs, the bitmaps are disposed and none of the draw functions may be called
    ''' again.
    ''' </summary>
    Public Function GraphicsDisposeAll()

        atrImage.Dispose()
        atrImage = Nothing

        'Dispose of bitmap objects from memory
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpScrn1.Dispose()
        bmpScrn2.Dispose()
        bmpScrn3.Dispose()
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing

    End Function

    Private Sub frmGrav_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Icons must be added in this order, because the ImageIndex values below refer to their
        ' positions 0 to 3.
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))

        ToolBar1.Buttons(0).ImageIndex = 0

        ' Buttons(1) is the separator and takes no image. Buttons 2 to 4 are ToolBarButton3 to
        ' ToolBarButton5, which select the three pages.
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3

        ' This must run before any page is selected, because the draw functions use these bitmaps.
        GraphicsInit()

        ' Any SubForm value other than 1, 2 or 3 leaves picMain with no image until a page is
        ' chosen.
        If SubForm = 1 Then Call mnuScrn1_Click(Nothing, Nothing)
        If SubForm = 2 Then Call mnuScrn2_Click(Nothing, Nothing)
        If SubForm = 3 Then Call mnuScrn3_Click(Nothing, Nothing)
    End Sub

    Private Sub frmGrav_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub mnuScrn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn1.Click
        If InputPanel1.Enabled = True Then InputPanel1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
    End Sub

    Private Sub mnuScrn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn2.Click
        If InputPanel1.Enabled = True Then InputPanel1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
    End Sub

    Private Sub mnuScrn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn3.Click
        If InputPanel1.Enabled = True Then InputPanel1.Enabled = False
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
    End Sub


    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is ToolBarButton1 Then Me.Close()
        If e.Button Is ToolBarButton3 Then Call mnuScrn1_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton4 Then Call mnuScrn2_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton5 Then Call mnuScrn3_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Dim objAbout As New frmAbout
        objAbout.ShowDialog()
        objAbout.Dispose()
    End Sub
End Class
