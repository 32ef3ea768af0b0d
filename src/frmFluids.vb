' Shows one of four overlay images over a shared background image inside picMain, all loaded from
' resources embedded in the running assembly. Choosing a screen from the menu, the toolbar or the
' SubForm value at load repaints the background into a back buffer, draws the chosen overlay with
' white made transparent, then copies the buffer into the bitmap the picture box shows.
' GraphicsInit must run before any draw method. The draw methods use bitmaps that
' GraphicsDisposeAll releases on closing, so they must not run after it.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Partial Public Class frmFluids
    Inherits System.Windows.Forms.Form

#Region " Graphic Class "

    ''' <summary>
    ''' Color key from White to White, so pure white pixels of an overlay drawn with these
    ''' attributes are left out and the background shows through.
    ''' </summary>
    Public atrImage As ImageAttributes
    Public objDisplay As Graphics
    Public objScreenBack As Graphics
    ''' <summary>
    ''' The same bitmap object is returned by every draw method and shown in picMain; each draw
    ''' overwrites its pixels rather than making a new image.
    ''' </summary>
    Public objDisplayBitmap As Bitmap
    ''' <summary>
    ''' Back buffer built from the same resource as the display; each draw composes into it before
    ''' one copy to objDisplayBitmap.
    ''' </summary>
    Public objScreenBackBitmap As Bitmap
    ''' <summary>
    ''' Untouched copy of the background, redrawn over the back buffer at the start of each draw to
    ''' erase the previous overlay.
    ''' </summary>
    Public objStaticBackground As Bitmap

    ''' <summary>
    ''' Shared destination rectangle, reset by each draw method to the current overlay's size at the
    ''' origin.
    ''' </summary>
    Public rctSprite As Rectangle

    Public bmpScrn1 As Bitmap
    Public bmpScrn2 As Bitmap
    Public bmpScrn3 As Bitmap
    Public bmpScrn4 As Bitmap

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Each resource name is the assembly name, a dot, and the file name. If a resource is not
    ''' found, GetManifestResourceStream returns Nothing and the Bitmap constructor fails.
    ''' </summary>
    Public Function GraphicsInit()

        Dim imageBackground As String

        ' For an assembly named "App" this resolves to "App.z_1dmotion.jpg".
        imageBackground = "z_1dmotion.jpg"

        atrImage = New ImageAttributes
        atrImage.SetColorKey(Color.White, Color.White)

        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & imageBackground))
        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & imageBackground))
        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & imageBackground))

        bmpScrn1 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z9_Screen1.PNG"))
        bmpScrn2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z9_Screen2.PNG"))
        bmpScrn3 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z9_Screen3.PNG"))
        bmpScrn4 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".z9_Screen4.PNG"))

    End Function

    ''' <summary>
    ''' Uses Graphics objects that live only for this call, on the two long-lived bitmaps. The
    ''' overlay is drawn at the origin at its own pixel size: a 100x80 overlay gives rctSprite
    ''' (0,0,100,80) and source rectangle (0,0,100,80), so there is no scaling.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndbmpScrn1() As Image

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        ' Without this redraw, parts of the previous screen would stay visible wherever the new
        ' overlay is white.
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpScrn1.Width
        rctSprite.Height = bmpScrn1.Height

        ' Destination and source rectangles are the same size, so the copy is one to one; atrImage
        ' applies the white color key.
        objScreenBack.DrawImage(bmpScrn1, rctSprite, 0, 0, _
            rctSprite.Width, rctSprite.Height, _
            GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        ' Only the Graphics objects are disposed; the bitmaps stay alive for the next call.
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

        objScreenBack.DrawImage(bmpScrn2, rctSprite, 0, 0, _
            rctSprite.Width, rctSprite.Height, _
            GraphicsUnit.Pixel, atrImage)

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

        objScreenBack.DrawImage(bmpScrn3, rctSprite, 0, 0, _
            rctSprite.Width, rctSprite.Height, _
            GraphicsUnit.Pixel, atrImage)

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

        objScreenBack.DrawImage(bmpScrn4, rctSprite, 0, 0, _
            rctSprite.Width, rctSprite.Height, _
            GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function
    ''' <summary>
    ''' Releases every bitmap and the attributes created by GraphicsInit. objDisplay and
    ''' objScreenBack were already disposed at the end of each draw, so here they are only cleared.
    ''' picMain still refers to the disposed objDisplayBitmap.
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

        ' Rectangle is a value type, so this resets it to an empty rectangle at 0,0.
        rctSprite = Nothing

        objDisplay = Nothing
        objScreenBack = Nothing

    End Function
#End Region

    ''' <summary>
    ''' The five icons are added in order and get image indexes 0 to 4. Buttons 0, 2, 3, 4 and 5
    ''' receive those indexes, and button 1 gets none. GraphicsInit has to come before the screen
    ''' call below. A SubForm value outside 1 to 4 leaves picMain without an image.
    ''' </summary>
    Private Sub frmFluids_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

        GraphicsInit()

        If SubForm = 1 Then
            mnuScrn1_Click(Nothing, Nothing)
        End If
        If SubForm = 2 Then
            mnuScrn2_Click(Nothing, Nothing)
        End If
        If SubForm = 3 Then
            mnuScrn3_Click(Nothing, Nothing)
        End If
        If SubForm = 4 Then
            mnuScrn4_Click(Nothing, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Bitmaps are released before the start form is shown again.
    ''' </summary>
    Private Sub frmFluids_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub mnuScrn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn1.Click
        ' Turns off InputPanel1 before a screen is shown, if it is on.
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn1()
    End Sub

    Private Sub mnuScrn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn2.Click
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn2()
    End Sub


    Private Sub mnuScrn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn3.Click
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn3()
    End Sub

    Private Sub mnuScrn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScrn4.Click
        If InputPanel1.Enabled Then
            InputPanel1.Enabled = False
        End If
        picMain.Image = GraphicsDrawBackgroundAndbmpScrn4()
    End Sub

    ''' <summary>
    ''' ToolBarButton1 closes the form, and ToolBarButton3 to ToolBarButton6 select screens 1 to 4.
    ''' Any other button does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        If e.Button Is ToolBarButton1 Then Me.Close()

        If e.Button Is ToolBarButton3 Then
            mnuScrn1_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton4 Then
            mnuScrn2_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton5 Then
            mnuScrn3_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton6 Then
            mnuScrn4_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' The About box is shown modally and disposed once it is closed.
        Dim AboutBox As New frmAbout
        AboutBox.ShowDialog()
        AboutBox.Dispose()
    End Sub

End Class
