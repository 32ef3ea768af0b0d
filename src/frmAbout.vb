''' <summary>
''' Help > About in every form. Shows the registration state that CoolStart set: the owner name
''' and code when registered, "N/A" and "00000" in demo mode.
''' </summary>
Partial Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = "Registered to : " & CoolName
        lblCode.Text = "Registration : " & CoolVal
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
