''' <summary>Input to a control as Mono delivers a user's.</summary>
Public Class UserInput

    ''' <summary>Clicks the centre of an area of a control with a left-button down and up message, as Mono delivers a user's click.</summary>
    Public Shared Sub MouseClick(ByVal target As System.Windows.Forms.Control, ByVal area As Drawing.Rectangle)
        System.Windows.Forms.Application.DoEvents()
        Dim lParam As New IntPtr(((area.Y + area.Height \ 2) << 16) Or (area.X + area.Width \ 2))
        For Each message As Integer In {&H201, &H202}
            GetType(System.Windows.Forms.Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target,
                New Object() {System.Windows.Forms.Message.Create(target.Handle, message, New IntPtr(If(message = &H201, 1, 0)), lParam)})
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>Presses a key on a control as the message loop hands it over: to its pre-processing first, else to the control.</summary>
    Public Shared Sub Key(ByVal target As System.Windows.Forms.Control, ByVal key As System.Windows.Forms.Keys)
        Dim down = System.Windows.Forms.Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If Not target.PreProcessMessage(down) Then GetType(System.Windows.Forms.Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {down})
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class
