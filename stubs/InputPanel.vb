' Stand-in for the device's soft input panel (Microsoft.WindowsCE.Forms.InputPanel), which exists
' only on Windows CE. The desktop has a real keyboard, so this only keeps the Enabled state that
' the forms set and read; no panel is shown.
Namespace Global.Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Public Property Enabled As Boolean
    End Class
End Namespace
