Partial Class frmOsc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTypes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOscMotion As System.Windows.Forms.MenuItem
    Friend WithEvents txtM As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtK As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHarmonic As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents txtA As System.Windows.Forms.NumericUpDown
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.imgTools = New System.Windows.Forms.ImageList
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuOscMotion = New System.Windows.Forms.MenuItem
        Me.mnuTypes = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuHarmonic = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.txtM = New System.Windows.Forms.NumericUpDown
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.txtK = New System.Windows.Forms.NumericUpDown
        Me.txtA = New System.Windows.Forms.NumericUpDown
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        '
        'picMain
        '
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        '
        'imgTools
        '
        Me.imgTools.ImageSize = New System.Drawing.Size(16, 16)
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton1)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton2)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton3)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton4)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton6)
        Me.ToolBar1.ImageList = Me.imgTools
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuOscMotion)
        Me.MenuItem1.MenuItems.Add(Me.mnuTypes)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem1.MenuItems.Add(Me.mnuHarmonic)
        Me.MenuItem1.Text = "View"
        '
        'mnuOscMotion
        '
        Me.mnuOscMotion.Text = "1. Oscillatory Motion"
        '
        'mnuTypes
        '
        Me.mnuTypes.Text = "2. Types of Oscillations"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "-"
        '
        'mnuHarmonic
        '
        Me.mnuHarmonic.Text = "3. Spring Demo "
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.mnuHelp)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem2.Text = "Help"
        '
        'mnuHelp
        '
        Me.mnuHelp.Text = "Help"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "About"
        '
        'txtM
        '
        Me.txtM.Location = New System.Drawing.Point(153, 94)
        Me.txtM.Size = New System.Drawing.Size(56, 20)
        Me.txtM.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'txtK
        '
        Me.txtK.Location = New System.Drawing.Point(153, 115)
        Me.txtK.Size = New System.Drawing.Size(56, 20)
        Me.txtK.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(153, 136)
        Me.txtA.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.txtA.Size = New System.Drawing.Size(56, 20)
        Me.txtA.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'frmOsc
        '
        Me.ClientSize = New System.Drawing.Size(258, 311)
        Me.Controls.Add(Me.txtA)
        Me.Controls.Add(Me.txtK)
        Me.Controls.Add(Me.txtM)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub

End Class
