Partial Class frmCons
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents mnuConsForces As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPotential As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConservation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGrav As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuConsForces = New System.Windows.Forms.MenuItem
        Me.mnuPotential = New System.Windows.Forms.MenuItem
        Me.mnuConservation = New System.Windows.Forms.MenuItem
        Me.mnuGrav = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.imgTools = New System.Windows.Forms.ImageList
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.mnuConsForces)
        Me.MenuItem1.MenuItems.Add(Me.mnuPotential)
        Me.MenuItem1.MenuItems.Add(Me.mnuConservation)
        Me.MenuItem1.MenuItems.Add(Me.mnuGrav)
        Me.MenuItem1.Text = "View"
        Me.mnuConsForces.Text = "1. Conservative Forces"
        Me.mnuPotential.Text = "2. Potential Energy"
        Me.mnuConservation.Text = "3. Energy Conservation"
        Me.mnuGrav.Text = "4. Gravitational Energy Example"
        Me.MenuItem2.MenuItems.Add(Me.mnuHelp)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem2.Text = "Help"
        Me.mnuHelp.Text = "Help"
        Me.MenuItem5.Text = "-"
        Me.mnuAbout.Text = "About"
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        Me.imgTools.ImageSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton1)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton2)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton3)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton4)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton5)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton6)
        Me.ToolBar1.ImageList = Me.imgTools
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ClientSize = New System.Drawing.Size(266, 288)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub

End Class
