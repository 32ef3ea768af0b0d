Partial Class Launcher
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents picMain As System.Windows.Forms.PictureBox
	Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1D As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLaws As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLaw1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLaw2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLaw3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1D1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMech As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1D2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1D3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCirc As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWork As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2D5 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCirc1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCirc2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCirc3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWork1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWork2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWork3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWork4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCons As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCons1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCons2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCons3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCons4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMomt As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMomt1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMomt2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMomt3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuMomt4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOsc As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOsc1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOsc2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOsc4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGrav1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGrav As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGrav2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGrav3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFluid1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFluid2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFluid3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFluid4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFluid As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWave1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWave2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWave3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWave4 As System.Windows.Forms.MenuItem

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuMech = New System.Windows.Forms.MenuItem
		Me.mnuLaws = New System.Windows.Forms.MenuItem
		Me.mnuLaw1 = New System.Windows.Forms.MenuItem
		Me.mnuLaw2 = New System.Windows.Forms.MenuItem
		Me.mnuLaw3 = New System.Windows.Forms.MenuItem
		Me.MenuItem10 = New System.Windows.Forms.MenuItem
		Me.mnu1D = New System.Windows.Forms.MenuItem
		Me.mnu1D1 = New System.Windows.Forms.MenuItem
		Me.mnu1D2 = New System.Windows.Forms.MenuItem
		Me.mnu1D3 = New System.Windows.Forms.MenuItem
		Me.mnu2D = New System.Windows.Forms.MenuItem
		Me.mnu2D1 = New System.Windows.Forms.MenuItem
		Me.mnu2D2 = New System.Windows.Forms.MenuItem
		Me.mnu2D3 = New System.Windows.Forms.MenuItem
		Me.MenuItem14 = New System.Windows.Forms.MenuItem
		Me.mnu2D4 = New System.Windows.Forms.MenuItem
		Me.mnu2D5 = New System.Windows.Forms.MenuItem
		Me.mnuCirc = New System.Windows.Forms.MenuItem
		Me.mnuCirc1 = New System.Windows.Forms.MenuItem
		Me.mnuCirc2 = New System.Windows.Forms.MenuItem
		Me.mnuCirc3 = New System.Windows.Forms.MenuItem
		Me.MenuItem11 = New System.Windows.Forms.MenuItem
		Me.mnuWork = New System.Windows.Forms.MenuItem
		Me.mnuWork1 = New System.Windows.Forms.MenuItem
		Me.mnuWork2 = New System.Windows.Forms.MenuItem
		Me.mnuWork3 = New System.Windows.Forms.MenuItem
		Me.mnuWork4 = New System.Windows.Forms.MenuItem
		Me.mnuCons = New System.Windows.Forms.MenuItem
		Me.mnuCons1 = New System.Windows.Forms.MenuItem
		Me.mnuCons2 = New System.Windows.Forms.MenuItem
		Me.mnuCons3 = New System.Windows.Forms.MenuItem
		Me.mnuCons4 = New System.Windows.Forms.MenuItem
		Me.mnuMomt = New System.Windows.Forms.MenuItem
		Me.mnuMomt1 = New System.Windows.Forms.MenuItem
		Me.mnuMomt2 = New System.Windows.Forms.MenuItem
		Me.mnuMomt3 = New System.Windows.Forms.MenuItem
		Me.mnuMomt4 = New System.Windows.Forms.MenuItem
		Me.mnuOsc = New System.Windows.Forms.MenuItem
		Me.mnuOsc1 = New System.Windows.Forms.MenuItem
		Me.mnuOsc2 = New System.Windows.Forms.MenuItem
		Me.MenuItem13 = New System.Windows.Forms.MenuItem
		Me.mnuOsc4 = New System.Windows.Forms.MenuItem
		Me.mnuGrav = New System.Windows.Forms.MenuItem
		Me.mnuGrav1 = New System.Windows.Forms.MenuItem
		Me.mnuGrav2 = New System.Windows.Forms.MenuItem
		Me.mnuGrav3 = New System.Windows.Forms.MenuItem
		Me.mnuFluid = New System.Windows.Forms.MenuItem
		Me.mnuFluid1 = New System.Windows.Forms.MenuItem
		Me.mnuFluid2 = New System.Windows.Forms.MenuItem
		Me.mnuFluid3 = New System.Windows.Forms.MenuItem
		Me.mnuFluid4 = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.mnuUnits = New System.Windows.Forms.MenuItem
		Me.MenuItem12 = New System.Windows.Forms.MenuItem
		Me.mnuUnits1 = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.mnuUnits2 = New System.Windows.Forms.MenuItem
		Me.mnuUnits3 = New System.Windows.Forms.MenuItem
		Me.mnuUnits4 = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.MenuItem4 = New System.Windows.Forms.MenuItem
		Me.mnuAbout = New System.Windows.Forms.MenuItem
		Me.picMain = New System.Windows.Forms.PictureBox
		Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
		Me.Timer1 = New System.Windows.Forms.Timer
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.mnuWave1 = New System.Windows.Forms.MenuItem
		Me.mnuWave2 = New System.Windows.Forms.MenuItem
		Me.mnuWave3 = New System.Windows.Forms.MenuItem
		Me.mnuWave4 = New System.Windows.Forms.MenuItem
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
		Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
		'
		'MenuItem1
		'
		Me.MenuItem1.MenuItems.Add(Me.mnuMech)
		Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
		Me.MenuItem1.MenuItems.Add(Me.MenuItem9)
		Me.MenuItem1.MenuItems.Add(Me.mnuUnits)
		Me.MenuItem1.Text = "View"
		'
		'mnuMech
		'
		Me.mnuMech.MenuItems.Add(Me.mnuLaws)
		Me.mnuMech.MenuItems.Add(Me.MenuItem10)
		Me.mnuMech.MenuItems.Add(Me.mnu1D)
		Me.mnuMech.MenuItems.Add(Me.mnu2D)
		Me.mnuMech.MenuItems.Add(Me.mnuCirc)
		Me.mnuMech.MenuItems.Add(Me.MenuItem11)
		Me.mnuMech.MenuItems.Add(Me.mnuWork)
		Me.mnuMech.MenuItems.Add(Me.mnuCons)
		Me.mnuMech.MenuItems.Add(Me.mnuMomt)
		Me.mnuMech.MenuItems.Add(Me.mnuOsc)
		Me.mnuMech.MenuItems.Add(Me.mnuGrav)
		Me.mnuMech.MenuItems.Add(Me.mnuFluid)
		Me.mnuMech.Text = "Mechanics"
		'
		'mnuLaws
		'
		Me.mnuLaws.MenuItems.Add(Me.mnuLaw1)
		Me.mnuLaws.MenuItems.Add(Me.mnuLaw2)
		Me.mnuLaws.MenuItems.Add(Me.mnuLaw3)
		Me.mnuLaws.Text = "Newton's Laws"
		'
		'mnuLaw1
		'
		Me.mnuLaw1.Text = "First Law"
		'
		'mnuLaw2
		'
		Me.mnuLaw2.Text = "Second Law"
		'
		'mnuLaw3
		'
		Me.mnuLaw3.Text = "Third Law"
		'
		'MenuItem10
		'
		Me.MenuItem10.Text = "-"
		'
		'mnu1D
		'
		Me.mnu1D.MenuItems.Add(Me.mnu1D1)
		Me.mnu1D.MenuItems.Add(Me.mnu1D2)
		Me.mnu1D.MenuItems.Add(Me.mnu1D3)
		Me.mnu1D.Text = "1D Motion"
		'
		'mnu1D1
		'
		Me.mnu1D1.Text = "Velocity"
		'
		'mnu1D2
		'
		Me.mnu1D2.Text = "Acceleration"
		'
		'mnu1D3
		'
		Me.mnu1D3.Text = "Kinematic Equations"
		'
		'mnu2D
		'
		Me.mnu2D.MenuItems.Add(Me.mnu2D1)
		Me.mnu2D.MenuItems.Add(Me.mnu2D2)
		Me.mnu2D.MenuItems.Add(Me.mnu2D3)
		Me.mnu2D.MenuItems.Add(Me.MenuItem14)
		Me.mnu2D.MenuItems.Add(Me.mnu2D4)
		Me.mnu2D.MenuItems.Add(Me.mnu2D5)
		Me.mnu2D.Text = "2D Motion"
		'
		'mnu2D1
		'
		Me.mnu2D1.Text = "Velocity"
		'
		'mnu2D2
		'
		Me.mnu2D2.Text = "Acceleration"
		'
		'mnu2D3
		'
		Me.mnu2D3.Text = "Kinematic Equations"
		'
		'MenuItem14
		'
		Me.MenuItem14.Text = "-"
		'
		'mnu2D4
		'
		Me.mnu2D4.Text = "Projectile Motion"
		'
		'mnu2D5
		'
		Me.mnu2D5.Text = "Projectile Motion Demo"
		'
		'mnuCirc
		'
		Me.mnuCirc.MenuItems.Add(Me.mnuCirc1)
		Me.mnuCirc.MenuItems.Add(Me.mnuCirc2)
		Me.mnuCirc.MenuItems.Add(Me.mnuCirc3)
		Me.mnuCirc.Text = "Circular Motion"
		'
		'mnuCirc1
		'
		Me.mnuCirc1.Text = "Centripetal Acceleration"
		'
		'mnuCirc2
		'
		Me.mnuCirc2.Text = "Centripetal Force"
		'
		'mnuCirc3
		'
		Me.mnuCirc3.Text = "Centripetal Force Demo"
		'
		'MenuItem11
		'
		Me.MenuItem11.Text = "-"
		'
		'mnuWork
		'
		Me.mnuWork.MenuItems.Add(Me.mnuWork1)
		Me.mnuWork.MenuItems.Add(Me.mnuWork2)
		Me.mnuWork.MenuItems.Add(Me.mnuWork3)
		Me.mnuWork.MenuItems.Add(Me.mnuWork4)
		Me.mnuWork.Text = "Work and Energy"
		'
		'mnuWork1
		'
		Me.mnuWork1.Text = "Work by a Constant Force"
		'
		'mnuWork2
		'
		Me.mnuWork2.Text = "Work by a Varying Force"
		'
		'mnuWork3
		'
		Me.mnuWork3.Text = "Work and Kinetic Energy"
		'
		'mnuWork4
		'
		Me.mnuWork4.Text = "Work and Power"
		'
		'mnuCons
		'
		Me.mnuCons.MenuItems.Add(Me.mnuCons1)
		Me.mnuCons.MenuItems.Add(Me.mnuCons2)
		Me.mnuCons.MenuItems.Add(Me.mnuCons3)
		Me.mnuCons.MenuItems.Add(Me.mnuCons4)
		Me.mnuCons.Text = "Energy and Conservation"
		'
		'mnuCons1
		'
		Me.mnuCons1.Text = "Conservative Forces"
		'
		'mnuCons2
		'
		Me.mnuCons2.Text = "Potential Energy"
		'
		'mnuCons3
		'
		Me.mnuCons3.Text = "Energy Conservation"
		'
		'mnuCons4
		'
		Me.mnuCons4.Text = "Gravitational Energy Example"
		'
		'mnuMomt
		'
		Me.mnuMomt.MenuItems.Add(Me.mnuMomt1)
		Me.mnuMomt.MenuItems.Add(Me.mnuMomt2)
		Me.mnuMomt.MenuItems.Add(Me.mnuMomt3)
		Me.mnuMomt.MenuItems.Add(Me.mnuMomt4)
		Me.mnuMomt.Text = "Momentum"
		'
		'mnuMomt1
		'
		Me.mnuMomt1.Text = "Linear Momentum"
		'
		'mnuMomt2
		'
		Me.mnuMomt2.Text = "Momentum Conservation"
		'
		'mnuMomt3
		'
		Me.mnuMomt3.Text = "Inelastic Collisions"
		'
		'mnuMomt4
		'
		Me.mnuMomt4.Text = "Elastic Collisions"
		'
		'mnuOsc
		'
		Me.mnuOsc.MenuItems.Add(Me.mnuOsc1)
		Me.mnuOsc.MenuItems.Add(Me.mnuOsc2)
		Me.mnuOsc.MenuItems.Add(Me.MenuItem13)
		Me.mnuOsc.MenuItems.Add(Me.mnuOsc4)
		Me.mnuOsc.Text = "Ocillatory Motion"
		'
		'mnuOsc1
		'
		Me.mnuOsc1.Text = "Oscillatory Motion"
		'
		'mnuOsc2
		'
		Me.mnuOsc2.Text = "Types of Oscillations"
		'
		'MenuItem13
		'
		Me.MenuItem13.Text = "-"
		'
		'mnuOsc4
		'
		Me.mnuOsc4.Text = "Spring Demo"
		'
		'mnuGrav
		'
		Me.mnuGrav.MenuItems.Add(Me.mnuGrav1)
		Me.mnuGrav.MenuItems.Add(Me.mnuGrav2)
		Me.mnuGrav.MenuItems.Add(Me.mnuGrav3)
		Me.mnuGrav.Text = "Gravitational Force"
		'
		'mnuGrav1
		'
		Me.mnuGrav1.Text = "Law of Gravity"
		'
		'mnuGrav2
		'
		Me.mnuGrav2.Text = "Kepler's Laws"
		'
		'mnuGrav3
		'
		Me.mnuGrav3.Text = "Gravitational Potential"
		'
		'mnuFluid
		'
		Me.mnuFluid.MenuItems.Add(Me.mnuFluid1)
		Me.mnuFluid.MenuItems.Add(Me.mnuFluid2)
		Me.mnuFluid.MenuItems.Add(Me.mnuFluid3)
		Me.mnuFluid.MenuItems.Add(Me.mnuFluid4)
		Me.mnuFluid.Text = "Fluid Mechanics"
		'
		'mnuFluid1
		'
		Me.mnuFluid1.Text = "Fluid Density and Pressure"
		'
		'mnuFluid2
		'
		Me.mnuFluid2.Text = "Pascal's Law"
		'
		'mnuFluid3
		'
		Me.mnuFluid3.Text = "Archimedes Principle"
		'
		'mnuFluid4
		'
		Me.mnuFluid4.Text = "Fluid Dynamics"
		'
		'MenuItem9
		'
		Me.MenuItem9.Text = "-"
		'
		'mnuUnits
		'
		Me.mnuUnits.MenuItems.Add(Me.MenuItem12)
		Me.mnuUnits.Text = "Reference"
		'
		'MenuItem12
		'
		Me.MenuItem12.MenuItems.Add(Me.mnuUnits1)
		Me.MenuItem12.MenuItems.Add(Me.MenuItem8)
		Me.MenuItem12.MenuItems.Add(Me.mnuUnits2)
		Me.MenuItem12.MenuItems.Add(Me.mnuUnits3)
		Me.MenuItem12.MenuItems.Add(Me.mnuUnits4)
		Me.MenuItem12.Text = "Units"
		'
		'mnuUnits1
		'
		Me.mnuUnits1.Text = "Unit Converter"
		'
		'MenuItem8
		'
		Me.MenuItem8.Text = "-"
		'
		'mnuUnits2
		'
		Me.mnuUnits2.Text = "Base SI Units"
		'
		'mnuUnits3
		'
		Me.mnuUnits3.Text = "Derived SI Units"
		'
		'mnuUnits4
		'
		Me.mnuUnits4.Text = "SI Prefixes"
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
		'Timer1
		'
		Me.Timer1.Interval = 250
		'
		'MenuItem3
		'
		Me.MenuItem3.MenuItems.Add(Me.mnuWave1)
		Me.MenuItem3.MenuItems.Add(Me.mnuWave2)
		Me.MenuItem3.MenuItems.Add(Me.mnuWave3)
		Me.MenuItem3.MenuItems.Add(Me.mnuWave4)
		Me.MenuItem3.Text = "Waves"
		'
		'mnuWave1
		'
		Me.mnuWave1.Text = "1D Waves"
		'
		'mnuWave2
		'
		Me.mnuWave2.Text = "Wave Superposition"
		'
		'mnuWave3
		'
		Me.mnuWave3.Text = "Harmonic Waves"
		'
		'mnuWave4
		'
		Me.mnuWave4.Text = "Sound Waves"
		'
		'Launcher
		'
		Me.ClientSize = New System.Drawing.Size(250, 296)
		Me.Controls.Add(Me.picMain)
		Me.Menu = Me.MainMenu1
		Me.Text = "PhysicsRef"

	End Sub

End Class
