Partial Public Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(10, 20)
        Me.lblTitle.Size = New System.Drawing.Size(220, 20)
        Me.lblTitle.Text = "PhysicsRef"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(10, 60)
        Me.lblName.Size = New System.Drawing.Size(220, 20)
        '
        'lblCode
        '
        Me.lblCode.Location = New System.Drawing.Point(10, 85)
        Me.lblCode.Size = New System.Drawing.Size(220, 20)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(85, 130)
        Me.btnOK.Size = New System.Drawing.Size(70, 24)
        Me.btnOK.Text = "OK"
        '
        'frmAbout
        '
        Me.ClientSize = New System.Drawing.Size(240, 170)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.btnOK)
        Me.Text = "About"

    End Sub

End Class
