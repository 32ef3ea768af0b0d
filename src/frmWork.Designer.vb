Imports Microsoft.WindowsCE.Forms

Partial Class frmWork
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuConstantForce As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVaryingForce As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKineticEnergy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPower As System.Windows.Forms.MenuItem
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents txtTheta As System.Windows.Forms.TextBox
    Friend WithEvents txtForce As System.Windows.Forms.TextBox
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents txtWork As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picMain = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuConstantForce = New System.Windows.Forms.MenuItem
        Me.mnuVaryingForce = New System.Windows.Forms.MenuItem
        Me.mnuKineticEnergy = New System.Windows.Forms.MenuItem
        Me.mnuPower = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.imgTools = New System.Windows.Forms.ImageList
        Me.btnCalc = New System.Windows.Forms.Button
        Me.txtTheta = New System.Windows.Forms.TextBox
        Me.txtForce = New System.Windows.Forms.TextBox
        Me.txtDistance = New System.Windows.Forms.TextBox
        Me.txtWork = New System.Windows.Forms.TextBox
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.mnuConstantForce)
        Me.MenuItem1.MenuItems.Add(Me.mnuVaryingForce)
        Me.MenuItem1.MenuItems.Add(Me.mnuKineticEnergy)
        Me.MenuItem1.MenuItems.Add(Me.mnuPower)
        Me.MenuItem1.Text = "View"
        Me.mnuConstantForce.Text = "1. Work by a Constant Force"
        Me.mnuVaryingForce.Text = "2. Work by a Varying Force"
        Me.mnuKineticEnergy.Text = "3. Work and Kinetic Energy"
        Me.mnuPower.Text = "4. Work and Power"
        Me.MenuItem2.MenuItems.Add(Me.mnuHelp)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem2.Text = "Help"
        Me.mnuHelp.Text = "Help"
        Me.MenuItem4.Text = "-"
        Me.mnuAbout.Text = "About"
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton1)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton2)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton3)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton4)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton5)
        Me.ToolBar1.Buttons.Add(Me.ToolBarButton6)
        Me.ToolBar1.ImageList = Me.imgTools
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.imgTools.ImageSize = New System.Drawing.Size(16, 16)
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnCalc.Location = New System.Drawing.Point(198, 163)
        Me.btnCalc.Size = New System.Drawing.Size(38, 21)
        Me.btnCalc.Text = "Calc"
        Me.txtTheta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtTheta.Location = New System.Drawing.Point(130, 163)
        Me.txtTheta.Size = New System.Drawing.Size(64, 21)
        Me.txtTheta.Text = ""
        Me.txtForce.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtForce.Location = New System.Drawing.Point(130, 141)
        Me.txtForce.Size = New System.Drawing.Size(64, 21)
        Me.txtForce.Text = ""
        Me.txtDistance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtDistance.Location = New System.Drawing.Point(130, 119)
        Me.txtDistance.Size = New System.Drawing.Size(64, 21)
        Me.txtDistance.Text = ""
        Me.txtWork.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtWork.Location = New System.Drawing.Point(130, 97)
        Me.txtWork.Size = New System.Drawing.Size(64, 21)
        Me.txtWork.Text = ""
        Me.ClientSize = New System.Drawing.Size(274, 296)
        Me.Controls.Add(Me.txtWork)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.txtForce)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.txtTheta)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub

End Class
