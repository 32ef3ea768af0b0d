Option Strict Off
Option Explicit On

Partial Class frmCircular
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcc As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents txtMass As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents mnuForce As System.Windows.Forms.MenuItem
    Friend WithEvents txtRadius As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtVel As System.Windows.Forms.TextBox
    Friend WithEvents txtAcc As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuCentForce As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.imgTools = New System.Windows.Forms.ImageList()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuAcc = New System.Windows.Forms.MenuItem()
        Me.mnuCentForce = New System.Windows.Forms.MenuItem()
        Me.mnuForce = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.txtAcc = New System.Windows.Forms.TextBox()
        Me.txtVel = New System.Windows.Forms.TextBox()
        Me.txtRadius = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.txtMass = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer()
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
        Me.MenuItem1.MenuItems.Add(Me.mnuAcc)
        Me.MenuItem1.MenuItems.Add(Me.mnuCentForce)
        Me.MenuItem1.MenuItems.Add(Me.mnuForce)
        Me.MenuItem1.Text = "View"
        '
        'mnuAcc
        '
        Me.mnuAcc.Text = "1. Centripetal Acceleration"
        '
        'mnuCentForce
        '
        Me.mnuCentForce.Text = "2. Centripetal Force"
        '
        'mnuForce
        '
        Me.mnuForce.Text = "3. Centripetal Force Demo"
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
        'picMain
        '
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        '
        'txtAcc
        '
        Me.txtAcc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtAcc.Location = New System.Drawing.Point(130, 108)
        Me.txtAcc.Size = New System.Drawing.Size(64, 21)
        Me.txtAcc.Text = ""
        '
        'txtVel
        '
        Me.txtVel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtVel.Location = New System.Drawing.Point(130, 130)
        Me.txtVel.Size = New System.Drawing.Size(64, 21)
        Me.txtVel.Text = ""
        '
        'txtRadius
        '
        Me.txtRadius.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtRadius.Location = New System.Drawing.Point(130, 152)
        Me.txtRadius.Size = New System.Drawing.Size(64, 21)
        Me.txtRadius.Text = ""
        '
        'btnCalc
        '
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnCalc.Location = New System.Drawing.Point(198, 152)
        Me.btnCalc.Size = New System.Drawing.Size(38, 21)
        Me.btnCalc.Text = "Calc"
        '
        'txtMass
        '
        Me.txtMass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtMass.Location = New System.Drawing.Point(130, 86)
        Me.txtMass.Size = New System.Drawing.Size(64, 21)
        Me.txtMass.Text = ""
        '
        'frmCircular
        '
        Me.ClientSize = New System.Drawing.Size(250, 288)
        Me.Controls.Add(Me.txtMass)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.txtRadius)
        Me.Controls.Add(Me.txtVel)
        Me.Controls.Add(Me.txtAcc)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub

End Class
