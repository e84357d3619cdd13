Namespace Shell

    ''' <summary>A window that shows the SQL the data connection runs (-sqldebug).</summary>
    Public Class ConsoleOutput
        Inherits Form

        ''' <summary>
        ''' Monospaced, read-only and unwrapped, so each SQL statement keeps its own layout and long
        ''' lines scroll sideways instead of breaking.
        ''' </summary>
        Private ReadOnly txtOutput As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}

        Public Sub New()
            Text = "SQL Debug Console"
            Size = New Size(700, 400)
            Controls.Add(txtOutput)
            ' SqlExecuting is a Shared event on the Connection type, so this window receives every
            ' statement run by any connection until OnFormClosed detaches the handler.
            AddHandler Global.TorreTo.Data.Connectivity.Connection.SqlExecuting, AddressOf SqlExecuting
        End Sub

        Private Sub SqlExecuting(ByVal sender As Object, ByVal sql As String)
            AppendLine(sql)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            ' A Shared event's delegate holds a reference to this form, so detaching here stops a
            ' closed form from being kept alive and from receiving further statements.
            RemoveHandler Global.TorreTo.Data.Connectivity.Connection.SqlExecuting, AddressOf SqlExecuting
            MyBase.OnFormClosed(e)
        End Sub

        Private Sub AppendLine(ByVal text As String)
            ' The event is raised on whichever thread runs the SQL. BeginInvoke posts the append
            ' to the UI thread without making that thread wait for the text box.
            If InvokeRequired Then
                BeginInvoke(New Action(Of String)(AddressOf AppendLine), text)
            Else
                txtOutput.AppendText(text & Environment.NewLine)
            End If
        End Sub
    End Class

End Namespace
