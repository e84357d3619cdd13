Namespace Shell

    ''' <summary>
    ''' Asks for a user name and password and signs the user in on OK (Security.CurrentUser is
    ''' then set, valid or not). "Remember me" keeps a valid login for the next start.
    ''' </summary>
    Public Class LoginDialog
        Inherits Form

        Private ReadOnly txtUserName As New TextBox With {.Width = 200}
        Private ReadOnly txtPassword As New TextBox With {.Width = 200, .UseSystemPasswordChar = True}
        Private ReadOnly ckRemember As New CheckBox With {.Name = "ckRemember", .Text = "Remember me", .AutoSize = True}
        Private ReadOnly cmdOK As New Button With {.Text = "OK"}
        ''' <summary>
        ''' Only Cancel carries a DialogResult. OK sets it itself in OK_Click, so a failed sign-in
        ''' keeps the dialog open.
        ''' </summary>
        Private ReadOnly cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Login"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(320, 150)
            Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(10)}
            grid.Controls.Add(New Label With {.Text = "User name:", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 0)
            grid.Controls.Add(txtUserName, 1, 0)
            grid.Controls.Add(New Label With {.Text = "Password:", .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, 1)
            grid.Controls.Add(txtPassword, 1, 1)
            grid.Controls.Add(ckRemember, 1, 2)
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
            ' With right-to-left flow, the first control added (Cancel) sits at the far right, and
            ' OK sits to its left.
            buttons.Controls.AddRange(New Control() {cmdCancel, cmdOK})
            Controls.Add(grid)
            Controls.Add(buttons)
            ' Enter triggers OK_Click through the accept button, and Esc triggers Cancel.
            AcceptButton = cmdOK
            CancelButton = cmdCancel
            AddHandler cmdOK.Click, AddressOf OK_Click
        End Sub

        Public Property UserName() As String
            Get
                Return txtUserName.Text
            End Get
            Set(ByVal value As String)
                txtUserName.Text = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return txtPassword.Text
            End Get
            Set(ByVal value As String)
                txtPassword.Text = value
            End Set
        End Property

        Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The wait cursor covers the database sign-in; Finally restores the default cursor on
            ' every path, including the error return.
            Cursor = Cursors.WaitCursor
            Try
                RememberUserLogin.SignIn(UserName, Password)
                ' The login is saved only after SignIn returns without throwing, so a connection
                ' or settings error never writes the remembered file.
                If ckRemember.Checked Then RememberUserLogin.Save(UserName, Password)
            Catch ex As Exception
                ' Mono lets an error of the Enter key's click escape the dialog's loop; .NET hands it to ThreadException.
                Application.OnThreadException(ex)
                ' Returning here skips setting DialogResult, so the dialog remains open for
                ' another attempt.
                Return
            Finally
                Cursor = Cursors.Default
            End Try
            ' Setting DialogResult ends ShowDialog with OK, which the caller uses to continue.
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
