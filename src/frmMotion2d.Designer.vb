<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMotion2d
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVelocity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProjectile As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents txtAcc As System.Windows.Forms.TextBox
    Friend WithEvents txt2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents txtGrav As System.Windows.Forms.TextBox
    Friend WithEvents mnuProjDemo As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txttheta As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtvo As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.imgTools = New System.Windows.Forms.ImageList
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuVelocity = New System.Windows.Forms.MenuItem
        Me.mnuAcc = New System.Windows.Forms.MenuItem
        Me.mnuKin = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuProjectile = New System.Windows.Forms.MenuItem
        Me.mnuProjDemo = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.txtAcc = New System.Windows.Forms.TextBox
        Me.txt2 = New System.Windows.Forms.TextBox
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.txt1 = New System.Windows.Forms.TextBox
        Me.btnCalc = New System.Windows.Forms.Button
        Me.txtGrav = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.txttheta = New System.Windows.Forms.NumericUpDown
        Me.txtvo = New System.Windows.Forms.NumericUpDown
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton1)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton2)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton3)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton4)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton5)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton6)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton7)
        Me.ToolBar1.ImageList = Me.imgTools
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'imgTools
        '
        Me.imgTools.ImageSize = New System.Drawing.Size(16, 16)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuVelocity)
        Me.MenuItem1.MenuItems.Add(Me.mnuAcc)
        Me.MenuItem1.MenuItems.Add(Me.mnuKin)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem1.MenuItems.Add(Me.mnuProjectile)
        Me.MenuItem1.MenuItems.Add(Me.mnuProjDemo)
        Me.MenuItem1.Text = "View"
        '
        'mnuVelocity
        '
        Me.mnuVelocity.Text = "1. Velocity"
        '
        'mnuAcc
        '
        Me.mnuAcc.Text = "2. Acceleration"
        '
        'mnuKin
        '
        Me.mnuKin.Text = "3. Kinematics Equations"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'mnuProjectile
        '
        Me.mnuProjectile.Text = "4. Projectile Motion"
        '
        'mnuProjDemo
        '
        Me.mnuProjDemo.Text = "5. Projectile Motion Demo"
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
        'picMain
        '
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        '
        'txtAcc
        '
        Me.txtAcc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtAcc.Location = New System.Drawing.Point(128, 165)
        Me.txtAcc.Size = New System.Drawing.Size(64, 21)
        Me.txtAcc.Text = ""
        '
        'txt2
        '
        Me.txt2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txt2.Location = New System.Drawing.Point(128, 143)
        Me.txt2.Size = New System.Drawing.Size(64, 21)
        Me.txt2.Text = ""
        '
        'txtTime
        '
        Me.txtTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtTime.Location = New System.Drawing.Point(32, 164)
        Me.txtTime.Size = New System.Drawing.Size(64, 21)
        Me.txtTime.Text = ""
        '
        'txt1
        '
        Me.txt1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txt1.Location = New System.Drawing.Point(32, 142)
        Me.txt1.Size = New System.Drawing.Size(64, 21)
        Me.txt1.Text = ""
        '
        'btnCalc
        '
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnCalc.Location = New System.Drawing.Point(197, 164)
        Me.btnCalc.Size = New System.Drawing.Size(38, 21)
        Me.btnCalc.Text = "Calc"
        '
        'txtGrav
        '
        Me.txtGrav.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtGrav.Location = New System.Drawing.Point(128, 121)
        Me.txtGrav.Size = New System.Drawing.Size(64, 21)
        Me.txtGrav.Text = "9.80"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'txttheta
        '
        Me.txttheta.Location = New System.Drawing.Point(152, 192)
        Me.txttheta.Size = New System.Drawing.Size(56, 20)
        Me.txttheta.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'txtvo
        '
        Me.txtvo.Location = New System.Drawing.Point(152, 214)
        Me.txtvo.Size = New System.Drawing.Size(56, 20)
        Me.txtvo.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'frmMotion2d
        '
        Me.ClientSize = New System.Drawing.Size(258, 297)
        Me.Controls.Add(Me.txtvo)
        Me.Controls.Add(Me.txttheta)
        Me.Controls.Add(Me.txtGrav)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.txtAcc)
        Me.Controls.Add(Me.txt2)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.txt1)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub
End Class
