''' <summary>Input to a control as Mono delivers a user's.</summary>
Public Class UserInput

    ''' <summary>Clicks the centre of an area of a control with a left-button (or right-button) down and up message, as Mono delivers a user's click.</summary>
    Public Shared Sub MouseClick(ByVal target As System.Windows.Forms.Control, ByVal area As Drawing.Rectangle, Optional ByVal right As Boolean = False)
        System.Windows.Forms.Application.DoEvents()
        Dim lParam As New IntPtr(((area.Y + area.Height \ 2) << 16) Or (area.X + area.Width \ 2))
        Dim down As Integer = If(right, &H204, &H201)
        Dim send = Sub(message As Integer, buttons As Integer) GetType(System.Windows.Forms.Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target,
            New Object() {System.Windows.Forms.Message.Create(target.Handle, message, New IntPtr(buttons), lParam)})
        ' The up message waits in the queue while the down message is handled, as a user's click comes.
        target.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() send(down + 1, 0)))
        send(down, If(right, 2, 1))
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>Presses a key on a control as the message loop hands it over: to its pre-processing first, else to the control.</summary>
    Public Shared Sub Key(ByVal target As System.Windows.Forms.Control, ByVal key As System.Windows.Forms.Keys)
        Dim down = System.Windows.Forms.Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If Not target.PreProcessMessage(down) Then GetType(System.Windows.Forms.Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {down})
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class
