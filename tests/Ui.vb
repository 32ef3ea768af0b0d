Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user would: taps, toolbar buttons, timer ticks, and the modal windows
''' that a step opens.
''' </summary>
Module Ui

    ''' <summary>The solvers' two checks, as Answering records them.</summary>
    Public Const Blank As String = "Calculation Error|There must be one blank entry box."
    Public Const NotNumeric As String = "Calculation Error|One or more fields contain non-numeric entries."

    ''' <summary>
    ''' Runs the step while a timer answers the modal windows it opens: each message box is recorded
    ''' as "title|text" and closed; any other modal form is handed to onDialog, which closes it.
    ''' </summary>
    Public Function Answering(ByVal stepToRun As Action, Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If answered.Contains(f) Then Continue For
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       answered.Add(f)
                                       seen.Add(f.Text & "|" & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                       f.Close()
                                   ElseIf f.Modal AndAlso onDialog IsNot Nothing Then
                                       answered.Add(f)
                                       onDialog(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            stepToRun()
        Finally
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Starts the program as mdlInitial.main does, with this owner name (Nothing for none) and no Reg.dat.</summary>
    Public Function Launch(Optional ByVal ownerName As String = Nothing) As List(Of String)
        For Each leftOver As Form In Application.OpenForms.Cast(Of Form).ToList()
            leftOver.Dispose()
        Next
        Environment.SetEnvironmentVariable("OWNER_NAME", ownerName)
        File.Delete(Path.Combine(GetCurrentPath(), "Reg.dat"))
        StartForm = New Launcher
        Return Answering(Sub() StartForm.Show())
    End Function

    ''' <summary>A form's Friend control or Private field, by name.</summary>
    Public Function Member(ByVal frm As Object, ByVal name As String) As Object
        Const Flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim prop = frm.GetType().GetProperty(name, Flags)
        If prop IsNot Nothing Then Return prop.GetValue(frm)
        Return frm.GetType().GetField(name, Flags).GetValue(frm)
    End Function

    Private Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    Public Sub Tap(ByVal pic As Control, ByVal x As Integer, ByVal y As Integer)
        Raise(pic, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Public Sub Press(ByVal bar As ToolBar, ByVal index As Integer)
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(bar.Buttons(index)))
    End Sub

    Public Sub Tick(ByVal clock As Timer, Optional ByVal times As Integer = 1)
        For i As Integer = 1 To times
            Raise(clock, "OnTick", EventArgs.Empty)
        Next
    End Sub

    ''' <summary>Opens a topic form as the launcher does: SubForm first, then Show.</summary>
    Public Function Open(ByVal topic As Type, ByVal page As Integer) As Form
        SubForm = page
        Dim frm = DirectCast(Activator.CreateInstance(topic), Form)
        frm.Show()
        Return frm
    End Function

    Public Function Open(Of T As Form)(ByVal page As Integer) As T
        Return DirectCast(Open(GetType(T), page), T)
    End Function

    ''' <summary>True once a frame's Graphics has been disposed: GDI+ then refuses it.</summary>
    Public Function Released(ByVal g As Graphics) As Boolean
        Try
            Dim clipEmpty = g.IsClipEmpty
            Return False
        Catch ex As ArgumentException
            Return True
        End Try
    End Function

End Module
