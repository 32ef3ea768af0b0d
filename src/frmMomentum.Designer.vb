Partial Class frmMomentum
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuColInel As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtM1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtM2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtV1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mnuMomentum As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCons As System.Windows.Forms.MenuItem
    Friend WithEvents txtV2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents mnuColElas As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuMomentum = New System.Windows.Forms.MenuItem()
        Me.mnuCons = New System.Windows.Forms.MenuItem()
        Me.mnuColInel = New System.Windows.Forms.MenuItem()
        Me.mnuColElas = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.imgTools = New System.Windows.Forms.ImageList()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.txtM1 = New System.Windows.Forms.NumericUpDown()
        Me.txtM2 = New System.Windows.Forms.NumericUpDown()
        Me.txtV1 = New System.Windows.Forms.NumericUpDown()
        Me.txtV2 = New System.Windows.Forms.NumericUpDown()
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.mnuMomentum)
        Me.MenuItem1.MenuItems.Add(Me.mnuCons)
        Me.MenuItem1.MenuItems.Add(Me.mnuColInel)
        Me.MenuItem1.MenuItems.Add(Me.mnuColElas)
        Me.MenuItem1.Text = "View"
        Me.mnuMomentum.Text = "1. Linear Momentum"
        Me.mnuCons.Text = "2. Momentum Conservation"
        Me.mnuColInel.Text = "3. Inelastic Collisions"
        Me.mnuColElas.Text = "4. Elastic Collisions"
        Me.MenuItem2.MenuItems.Add(Me.mnuHelp)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem2.Text = "Help"
        Me.mnuHelp.Text = "Help"
        Me.MenuItem4.Text = "-"
        Me.mnuAbout.Text = "About"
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
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        Me.Timer1.Interval = 200
        Me.txtM1.Location = New System.Drawing.Point(24, 194)
        Me.txtM1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtM1.Size = New System.Drawing.Size(48, 20)
        Me.txtM1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtM2.Location = New System.Drawing.Point(96, 194)
        Me.txtM2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtM2.Size = New System.Drawing.Size(48, 20)
        Me.txtM2.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtV1.Location = New System.Drawing.Point(24, 224)
        Me.txtV1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtV1.Size = New System.Drawing.Size(48, 20)
        Me.txtV1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtV2.Location = New System.Drawing.Point(96, 224)
        Me.txtV2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtV2.Size = New System.Drawing.Size(48, 20)
        Me.txtV2.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.ClientSize = New System.Drawing.Size(290, 312)
        Me.Controls.Add(Me.txtV2)
        Me.Controls.Add(Me.txtV1)
        Me.Controls.Add(Me.txtM2)
        Me.Controls.Add(Me.txtM1)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub
#End Region

End Class
