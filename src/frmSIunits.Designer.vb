Partial Class frmSIunits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents mnuSIunits As System.Windows.Forms.MenuItem
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents VScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents mnuBase As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConverter As System.Windows.Forms.MenuItem
    Friend WithEvents SIPrefixes As System.Windows.Forms.MenuItem
    Friend WithEvents cboTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboFrom As System.Windows.Forms.ComboBox
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents imgTools As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuConverter = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuBase = New System.Windows.Forms.MenuItem()
        Me.mnuSIunits = New System.Windows.Forms.MenuItem()
        Me.SIPrefixes = New System.Windows.Forms.MenuItem()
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
        Me.VScroll = New System.Windows.Forms.VScrollBar()
        Me.cboTo = New System.Windows.Forms.ComboBox()
        Me.cboFrom = New System.Windows.Forms.ComboBox()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.picMain.Size = New System.Drawing.Size(240, 268)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.mnuConverter)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.MenuItems.Add(Me.mnuBase)
        Me.MenuItem1.MenuItems.Add(Me.mnuSIunits)
        Me.MenuItem1.MenuItems.Add(Me.SIPrefixes)
        Me.MenuItem1.Text = "View"
        Me.mnuConverter.Text = "1. Unit Converter"
        Me.MenuItem5.Text = "-"
        Me.mnuBase.Text = "2. Base SI Units"
        Me.mnuSIunits.Text = "3. Derived SI Units"
        Me.SIPrefixes.Text = "4. SI Prefixes"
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
        Me.VScroll.Location = New System.Drawing.Point(224, 0)
        Me.VScroll.Maximum = 91
        Me.VScroll.Size = New System.Drawing.Size(17, 269)
        Me.cboTo.Location = New System.Drawing.Point(8, 80)
        Me.cboTo.Size = New System.Drawing.Size(160, 22)
        Me.cboFrom.Location = New System.Drawing.Point(8, 32)
        Me.cboFrom.Size = New System.Drawing.Size(160, 22)
        Me.txtValue.Location = New System.Drawing.Point(8, 112)
        Me.txtValue.Size = New System.Drawing.Size(160, 22)
        Me.txtValue.Text = ""
        Me.txtResult.Location = New System.Drawing.Point(8, 160)
        Me.txtResult.Size = New System.Drawing.Size(160, 22)
        Me.txtResult.Text = ""
        Me.btnClear.Location = New System.Drawing.Point(8, 138)
        Me.btnClear.Size = New System.Drawing.Size(72, 18)
        Me.btnClear.Text = "Clear"
        Me.btnCalc.Location = New System.Drawing.Point(88, 138)
        Me.btnCalc.Size = New System.Drawing.Size(80, 18)
        Me.btnCalc.Text = "Convert"
        Me.ClientSize = New System.Drawing.Size(266, 311)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.cboFrom)
        Me.Controls.Add(Me.cboTo)
        Me.Controls.Add(Me.VScroll)
        Me.Controls.Add(Me.picMain)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Text = "PhysicsRef"

    End Sub
End Class
