' Shows a work and energy screen whose picture is built by drawing one of four sprite images over
' a shared background, and whose text boxes solve a formula for whichever single field is left
' blank. The load handler loads every bitmap through GraphicsInit before any draw method runs, and
' the closing handler releases them through GraphicsDisposeAll. Menu items and toolbar buttons set
' intScreenMode, show or hide the entry boxes and redraw the picture. btnCalc_Click then reads
' intScreenMode to choose which formula to apply.
Imports System.Drawing.Imaging
Imports System.drawing
Imports Microsoft.WindowsCE.Forms

Public Class frmWork

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The colour key runs from white to white, so only pure white sprite pixels are skipped when
    ''' drawn and the background shows through them.
    ''' </summary>
    Public atrImage As ImageAttributes
    ''' <summary>
    ''' Each draw method creates both Graphics objects afresh and disposes them before it returns,
    ''' so between calls these fields hold disposed objects.
    ''' </summary>
    Public objDisplay, objScreenBack As Graphics
    ''' <summary>
    ''' The display, back buffer and static background bitmaps are three separate loads of the same
    ''' JPEG, so drawing on the back buffer never changes the static copy used to clear it.
    ''' </summary>
    Public objDisplayBitmap, objScreenBackBitmap, objStaticBackground, bmpWorkConst, _
           bmpWorkVary, bmpKinetic, bmpPower As Bitmap
    Public rctSprite As Rectangle
    ''' <summary>
    ''' Stays 0 until a mode handler runs, and is then 1 to 4; btnCalc_Click acts only on modes 1
    ''' and 3.
    ''' </summary>
    Private intScreenMode As Integer

    Public Function GraphicsInit()

        Dim strFilename As String

        strFilename = "z_1dmotion.jpg"
        atrImage = New ImageAttributes
        atrImage.SetColorKey(System.Drawing.Color.White, System.Drawing.Color.White)

        ' The manifest resource name is the assembly name, a dot, then the file name;
        ' GetManifestResourceStream returns Nothing when no resource has that name.
        objDisplayBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strFilename))

        objScreenBackBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strFilename))

        objStaticBackground = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "." & strFilename))

        bmpWorkConst = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z4_Work_Const.PNG"))

        bmpWorkVary = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z4_Work_Vary.PNG"))

        bmpKinetic = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z4_Kinetic.PNG"))

        bmpPower = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".z4_Power.PNG"))

    End Function

    ''' <summary>
    ''' Clears the back buffer with the static background, overlays the sprite at the top left at
    ''' its own size, then copies the result to the display bitmap. The same objDisplayBitmap object
    ''' is returned on every call, with its pixels overwritten.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteConstantWork() As Image

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpWorkConst.Width
        rctSprite.Height = bmpWorkConst.Height
        ' Destination and source rectangles are the same size, so the sprite is not scaled; this
        ' overload is used because it accepts the ImageAttributes colour key.
        objScreenBack.DrawImage(bmpWorkConst, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' The display bitmap is only updated once composition is finished, so it never holds the
        ' background without its sprite.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Same three steps as GraphicsDrawBackgroundAndSpriteConstantWork, using bmpWorkVary as the
    ''' sprite.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteVaryWork() As Image

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpWorkVary.Width
        rctSprite.Height = bmpWorkVary.Height
        objScreenBack.DrawImage(bmpWorkVary, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Same three steps, using bmpKinetic as the sprite.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteKinetic() As Image

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpKinetic.Width
        rctSprite.Height = bmpKinetic.Height
        objScreenBack.DrawImage(bmpKinetic, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Same three steps, using bmpPower as the sprite.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpritePower() As Image

        objScreenBack = Graphics.FromImage(objScreenBackBitmap)
        objDisplay = Graphics.FromImage(objDisplayBitmap)

        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpPower.Width
        rctSprite.Height = bmpPower.Height
        objScreenBack.DrawImage(bmpPower, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()

        Return objDisplayBitmap

    End Function

    ''' <summary>
    ''' Needs GraphicsInit to have run first, because it calls Dispose on every field. No draw
    ''' method may be called after it, since they all draw from these bitmaps.
    ''' </summary>
    Public Function GraphicsDisposeAll()

        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()
        bmpWorkConst.Dispose()
        bmpWorkVary.Dispose()
        bmpKinetic.Dispose()
        bmpPower.Dispose()
        ' Rectangle is a structure, so assigning Nothing resets it to an empty rectangle rather
        ' than a null reference.
        rctSprite = Nothing
        objDisplay = Nothing
        objScreenBack = Nothing

    End Function

    Private Sub frmWork_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'add images to ToolBar
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))
        imgTools.Images.Add(GetIcon("back4"))
        ' Images 0 to 4 go to buttons 0, 2, 3, 4 and 5; button 1 receives no image.
        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3
        ToolBar1.Buttons(5).ImageIndex = 4

        ' Must come before the mode calls below, because each of them draws with the bitmaps
        ' loaded here.
        GraphicsInit()

        ' SubForm picks the starting mode. Any value outside 1 to 4 leaves intScreenMode at 0 and
        ' draws nothing.
        If SubForm = 1 Then mnuConstantForce_Click(Nothing, Nothing)
        If SubForm = 2 Then mnuVaryingForce_Click(Nothing, Nothing)
        If SubForm = 3 Then mnuKineticEnergy_Click(Nothing, Nothing)
        If SubForm = 4 Then mnuPower_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Releases the bitmaps before making StartForm visible again.
    ''' </summary>
    Private Sub frmWork_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The menu handlers use neither sender nor e, so they are called here with Nothing.
        If e.Button Is ToolBarButton1 Then
            Me.Close()
        End If
        If e.Button Is ToolBarButton3 Then
            mnuConstantForce_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton4 Then
            mnuVaryingForce_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton5 Then
            mnuKineticEnergy_Click(Nothing, Nothing)
        End If
        If e.Button Is ToolBarButton6 Then
            mnuPower_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 shows all four entry boxes and the calculate button and enables the input panel.
    ''' </summary>
    Private Sub mnuConstantForce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConstantForce.Click
        intScreenMode = 1
        InputPanel1.Enabled = True
        txtWork.Visible = True
        txtDistance.Visible = True
        txtForce.Visible = True
        txtTheta.Visible = True
        btnCalc.Visible = True
        picMain.Image = GraphicsDrawBackgroundAndSpriteConstantWork()
    End Sub

    ''' <summary>
    ''' Mode 2 hides every entry box and the button, so this screen only shows its picture.
    ''' </summary>
    Private Sub mnuVaryingForce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVaryingForce.Click
        intScreenMode = 2
        InputPanel1.Enabled = False
        txtWork.Visible = False
        txtDistance.Visible = False
        txtForce.Visible = False
        txtTheta.Visible = False
        btnCalc.Visible = False
        picMain.Image = GraphicsDrawBackgroundAndSpriteVaryWork()
    End Sub

    ''' <summary>
    ''' Mode 3 hides txtWork; the mode 3 branch of btnCalc_Click never reads it.
    ''' </summary>
    Private Sub mnuKineticEnergy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuKineticEnergy.Click
        intScreenMode = 3
        InputPanel1.Enabled = True
        txtWork.Visible = False
        txtDistance.Visible = True
        txtForce.Visible = True
        txtTheta.Visible = True
        btnCalc.Visible = True
        picMain.Image = GraphicsDrawBackgroundAndSpriteKinetic()
    End Sub

    ''' <summary>
    ''' Mode 4 hides inputs the same way as mode 2.
    ''' </summary>
    Private Sub mnuPower_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPower.Click
        intScreenMode = 4
        InputPanel1.Enabled = False
        txtWork.Visible = False
        txtDistance.Visible = False
        txtForce.Visible = False
        txtTheta.Visible = False
        btnCalc.Visible = False
        picMain.Image = GraphicsDrawBackgroundAndSpritePower()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim strWork As String = txtWork.Text
        Dim strDistance As String = txtDistance.Text
        Dim strForce As String = txtForce.Text
        Dim strTheta As String = txtTheta.Text
        Dim intNumberWrong, intNumberBlank As Integer

        ' Exactly one box must be blank, and that check is reported before the numeric check.
        Select Case intScreenMode
            Case 1
                If strWork = "" Then intNumberBlank = intNumberBlank + 1
                If strDistance = "" Then intNumberBlank = intNumberBlank + 1
                If strForce = "" Then intNumberBlank = intNumberBlank + 1
                If strTheta = "" Then intNumberBlank = intNumberBlank + 1
                ' NumericCheck runs on all four fields, including the blank one.
                If NumericCheck(strWork) = False Then intNumberWrong = intNumberWrong + 1
                If NumericCheck(strDistance) = False Then intNumberWrong = intNumberWrong + 1
                If NumericCheck(strForce) = False Then intNumberWrong = intNumberWrong + 1
                If NumericCheck(strTheta) = False Then intNumberWrong = intNumberWrong + 1
                If intNumberBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                Else
                    If intNumberWrong > 0 Then
                        MsgBox("One or more fields contain non-numeric entries.", _
                          MsgBoxStyle.Exclamation, "Calculation Error")
                    Else
                        ' For example, force 10, distance 2 and angle 60 give 10 × 2 × cos 60° =
                        ' 10 × 2 × 0.5 = 10. The angle is entered in degrees and converted to
                        ' radians by multiplying by π/180.
                        If strWork = "" Then txtWork.Text = CDbl(strForce) * CDbl(strDistance) * Math.Cos(CDbl(strTheta) * (Math.PI / 180))
                        ' Each inverse divides by the cosine of the angle, so distance and force
                        ' come from work / force / cos θ and work / distance / cos θ.
                        If strDistance = "" Then txtDistance.Text = CDbl(strWork) / CDbl(strForce) / Math.Cos(CDbl(strTheta) * (Math.PI / 180))
                        If strForce = "" Then txtForce.Text = CDbl(strWork) / CDbl(strDistance) / Math.Cos(CDbl(strTheta) * (Math.PI / 180))
                        ' Acos returns radians between 0 and π, which dividing by π/180 turns into
                        ' degrees. With work 10, force 10 and distance 2 the ratio is 0.5, giving
                        ' 60; a ratio outside −1 to 1 gives NaN.
                        If strTheta = "" Then txtTheta.Text = Math.Acos(CDbl(strWork) / CDbl(strForce) / CDbl(strDistance)) / (Math.PI / 180)
                    End If
                End If

            Case 3
                If strDistance = "" Then intNumberBlank = intNumberBlank + 1
                If strForce = "" Then intNumberBlank = intNumberBlank + 1
                If strTheta = "" Then intNumberBlank = intNumberBlank + 1
                If NumericCheck(strDistance) = False Then intNumberWrong = intNumberWrong + 1
                If NumericCheck(strForce) = False Then intNumberWrong = intNumberWrong + 1
                If NumericCheck(strTheta) = False Then intNumberWrong = intNumberWrong + 1

                If intNumberBlank <> 1 Then
                    MsgBox("There must be one blank entry box.", MsgBoxStyle.Exclamation, "Calculation Error")
                Else
                    If intNumberWrong > 0 Then
                        MsgBox("One or more fields contain non-numeric entries.", _
                          MsgBoxStyle.Exclamation, "Calculation Error")
                    Else
                        ' Distance = 0.5 × force × theta². For example, force 4 and theta 3 give
                        ' 0.5 × 4 × 9 = 18.
                        If strDistance = "" Then txtDistance.Text = 0.5 * CDbl(strForce) * CDbl(strTheta) ^ 2
                        ' Force = 2 × distance / theta², so distance 18 and theta 3 give 36 / 9 =
                        ' 4.
                        If strForce = "" Then txtForce.Text = 2 * CDbl(strDistance) / CDbl(strTheta) ^ 2
                        ' Theta = (2 × distance / force) to the power 0.5, so distance 18 and
                        ' force 4 give √9 = 3.
                        If strTheta = "" Then txtTheta.Text = (2 * CDbl(strDistance) / CDbl(strForce)) ^ 0.5
                    End If
                End If
        End Select

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ' Shown modally, then disposed once the dialog closes.
        Dim objAbout As New frmAbout
        objAbout.ShowDialog()
        objAbout.Dispose()
    End Sub

End Class
