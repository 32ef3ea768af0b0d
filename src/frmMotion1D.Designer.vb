Partial Class frmMotion1D
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVelocity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcc As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents txtXstart As System.Windows.Forms.TextBox
    Friend WithEvents txtVstart As System.Windows.Forms.TextBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents txtXend As System.Windows.Forms.TextBox
    Friend WithEvents txtVend As System.Windows.Forms.TextBox
    Friend WithEvents txtAcc As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents mnuHelpmain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuKin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.imgTools = New System.Windows.Forms.ImageList
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuVelocity = New System.Windows.Forms.MenuItem
        Me.mnuAcc = New System.Windows.Forms.MenuItem
        Me.mnuKin = New System.Windows.Forms.MenuItem
        Me.mnuHelpmain = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.txtXstart = New System.Windows.Forms.TextBox
        Me.txtVstart = New System.Windows.Forms.TextBox
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.txtXend = New System.Windows.Forms.TextBox
        Me.txtVend = New System.Windows.Forms.TextBox
        Me.txtAcc = New System.Windows.Forms.TextBox
        Me.btnCalc = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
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
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton5)
        Me.ToolBar1.ImageList = Me.imgTools
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.mnuView)
        Me.MainMenu1.MenuItems.Add(Me.mnuHelpmain)
        '
        'mnuView
        '
        Me.mnuView.MenuItems.Add(Me.mnuVelocity)
        Me.mnuView.MenuItems.Add(Me.mnuAcc)
        Me.mnuView.MenuItems.Add(Me.mnuKin)
        Me.mnuView.Text = "View"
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
        Me.mnuKin.Text = "3. Kinematic Equations"
        '
        'mnuHelpmain
        '
        Me.mnuHelpmain.MenuItems.Add(Me.mnuHelp)
        Me.mnuHelpmain.MenuItems.Add(Me.MenuItem7)
        Me.mnuHelpmain.MenuItems.Add(Me.mnuAbout)
        Me.mnuHelpmain.Text = "Help"
        '
        'mnuHelp
        '
        Me.mnuHelp.Text = "Help"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "About"
        '
        'picMain
        '
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        '
        'txtXstart
        '
        Me.txtXstart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtXstart.Location = New System.Drawing.Point(32, 120)
        Me.txtXstart.Size = New System.Drawing.Size(64, 21)
        Me.txtXstart.Text = ""
        '
        'txtVstart
        '
        Me.txtVstart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtVstart.Location = New System.Drawing.Point(32, 142)
        Me.txtVstart.Size = New System.Drawing.Size(64, 21)
        Me.txtVstart.Text = ""
        '
        'txtTime
        '
        Me.txtTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtTime.Location = New System.Drawing.Point(32, 164)
        Me.txtTime.Size = New System.Drawing.Size(64, 21)
        Me.txtTime.Text = ""
        '
        'txtXend
        '
        Me.txtXend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtXend.Location = New System.Drawing.Point(128, 120)
        Me.txtXend.Size = New System.Drawing.Size(64, 21)
        Me.txtXend.Text = ""
        '
        'txtVend
        '
        Me.txtVend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtVend.Location = New System.Drawing.Point(128, 142)
        Me.txtVend.Size = New System.Drawing.Size(64, 21)
        Me.txtVend.Text = ""
        '
        'txtAcc
        '
        Me.txtAcc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtAcc.Location = New System.Drawing.Point(128, 164)
        Me.txtAcc.Size = New System.Drawing.Size(64, 21)
        Me.txtAcc.Text = ""
        '
        'btnCalc
        '
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnCalc.Location = New System.Drawing.Point(197, 164)
        Me.btnCalc.Size = New System.Drawing.Size(38, 21)
        Me.btnCalc.Text = "Calc"
        '
        'frmMotion1D
        '
        Me.ClientSize = New System.Drawing.Size(298, 361)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.txtAcc)
        Me.Controls.Add(Me.txtVend)
        Me.Controls.Add(Me.txtXend)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.txtVstart)
        Me.Controls.Add(Me.txtXstart)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub
End Class
