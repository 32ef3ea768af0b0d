''' <summary>
''' Starts the program by running a Launcher form as the main window and keeps it in StartForm, so
''' KillCrap can dispose it and force a garbage collection. CoolStart sets the registration state in
''' CoolName, CoolVal and CoolBeans. An empty owner string or short name gives the demo values
''' "N/A", "00000" and False, plus notices. Otherwise, the first five characters of Reg.dat's first
''' line are compared with GetUserValue; the stored line must be at least five characters long. A
''' match stores the short name and code with CoolBeans True; a mismatch falls back to the demo
''' values and shows the unregistered notice.
''' </summary>
Module mdlInitial
    Public StartForm As Launcher

    Public Sub main()
        StartForm = New Launcher
        Application.Run(StartForm)
    End Sub

    Public Function KillCrap()
        StartForm.Dispose()
        GC.Collect()

    End Function

    Public Function CoolStart()
        Dim Texter As String

        If GetUserID() = "" Then
            CoolVal = "00000"
            CoolBeans = False
            CoolName = "N/A"
            MsgBox("You must enter a user name under 'Settings/Owner Information' before this software can be registered.", MsgBoxStyle.Information, "Notice")
            MsgBox("This software is not registered and is running in DEMO mode!  NOTE : The Circular, Oscillatory, 1D, Conservation and Fluid Mechanics modules are unavailable.  The unit converter will also be limited to 4 input characters.  Please register to unlock all modules.", MsgBoxStyle.Exclamation, "UNREGISTERED!")

        ElseIf GetUserNameShort() = "" Then
            CoolVal = "00000"
            CoolBeans = False
            CoolName = "N/A"
            MsgBox("You must enter a user name under 'Settings/Owner Information' before this software can be registered.", MsgBoxStyle.Information, "Notice")
            MsgBox("This software is not registered and is running in DEMO mode!  NOTE : The Circular, Oscillatory, 1D, Conservation and Fluid Mechanics modules are unavailable.  The unit converter will also be limited to 4 input characters.  Please register to unlock all modules.", MsgBoxStyle.Exclamation, "UNREGISTERED!")

        Else

            Texter = ReadFileValue()

            If Texter.Substring(0, 5) = GetUserValue() Then
                CoolName = GetUserNameShort()
                CoolVal = GetUserValue()
                CoolBeans = True

            Else
                CoolName = "N/A"
                CoolVal = "00000"
                CoolBeans = False
                MsgBox("This software is not registered and is running in DEMO mode!  NOTE : The Circular, Oscillatory, 1D, Conservation and Fluid Mechanics modules are unavailable.  The unit converter will also be limited to 4 input characters.  Please register to unlock all modules.", MsgBoxStyle.Exclamation, "UNREGISTERED!")
            End If

        End If

    End Function
End Module
