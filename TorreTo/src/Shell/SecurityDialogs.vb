Imports System.Data.SqlClient
Imports TorreTo.Data.Authentication

Namespace Shell

    ''' <summary>A dialog of labelled fields with OK and Cancel; OK runs Apply and closes when it returns True.</summary>
    Public MustInherit Class SecurityEditDialog
        Inherits Form

        ''' <summary>
        ''' Labels take an auto-sized column and fields take the rest. Each AddField call adds a
        ''' label and then a field, so every call fills one row.
        ''' </summary>
        Protected ReadOnly Fields As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8), .AutoScroll = True}

        Protected Sub New(ByVal title As String)
            Text = title
            ClientSize = New Size(440, 460)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            ShowInTaskbar = False
            Fields.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            Fields.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            Dim ok As New Button With {.Text = "OK", .Name = "cmdOK"}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            ' OK has no DialogResult of its own. The form closes only when Apply returns True; on
            ' False it stays open with the entered values.
            AddHandler ok.Click, Sub()
                                     If Apply() Then DialogResult = DialogResult.OK
                                 End Sub
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
            ' Right-to-left flow puts Cancel at the far right, with OK to its left.
            buttons.Controls.AddRange(New Control() {cancel, ok})
            Controls.Add(Fields)
            Controls.Add(buttons)
            AcceptButton = ok
            CancelButton = cancel
        End Sub

        ''' <summary>
        ''' Returns the same control with its own type, so a subclass can create, place and store a
        ''' field in one statement. Passing False for enabled shows the field but disables it, and
        ''' the Apply overrides check Enabled to skip saving disabled lists.
        ''' </summary>
        Protected Function AddField(Of T As Control)(ByVal label As String, ByVal field As T, Optional ByVal enabled As Boolean = True) As T
            ' Anchored to the top, so a label beside a tall list stays level with the list's first
            ' line.
            Fields.Controls.Add(New Label With {.Text = label, .AutoSize = True, .Anchor = AnchorStyles.Left Or AnchorStyles.Top, .Margin = New Padding(3, 6, 3, 3)})
            field.Dock = DockStyle.Fill
            field.Enabled = enabled
            Fields.Controls.Add(field)
            Return field
        End Function

        Protected MustOverride Function Apply() As Boolean

        ''' <summary>Fills a checked list with id/text rows, checking the ids in the selection.</summary>
        Protected Shared Sub FillChoices(ByVal list As CheckedListBox, ByVal choices As DataTable, ByVal selected As DataTable)
            ' Column 0 of the selected rows must be a Guid. The set gives a constant-time check
            ' per choice and collapses duplicate ids.
            Dim ids As New HashSet(Of Guid)(selected.Rows.Cast(Of DataRow).Select(Function(r) CType(r(0), Guid)))
            For Each r As DataRow In choices.Rows
                ' Each choice shows column 1 as its text. It is checked exactly when its id
                ' appears in the selection.
                list.Items.Add(New Choice(CType(r(0), Guid), CStr(r(1))), ids.Contains(CType(r(0), Guid)))
            Next
        End Sub

        ''' <summary>Replaces the (key, id) rows of a link table with the checked ids.</summary>
        Protected Shared Function SaveChoices(ByVal table As String, ByVal keyColumn As String, ByVal key As Guid, ByVal idColumn As String, ByVal list As CheckedListBox) As Boolean
            ' Every existing row for the key is deleted first, then one row is inserted per
            ' checked item, all in one transaction, so unchecked links disappear.
            Dim queries As New List(Of String) From {String.Format("DELETE FROM [{0}] WHERE {1} = @Key", table, keyColumn)}
            Dim parameters As New List(Of Global.System.Data.Common.DbParameter) From {New SqlParameter("@Key", key)}
            For Each c As Choice In list.CheckedItems
                ' @Key is parameter 0, so the number used is the count before adding. With two
                ' checked items this gives DELETE, then INSERT with @Id1, then INSERT with @Id2.
                queries.Add(String.Format("INSERT INTO [{0}] ({1}, {2}) VALUES (@Key, @Id{3})", table, keyColumn, idColumn, parameters.Count))
                parameters.Add(New SqlParameter("@Id" & parameters.Count, c.ID))
            Next
            Return Security.Connection.ExecuteTransaction(queries, parameters.ToArray())
        End Function

        Protected Shared Function Query(ByVal sql As String, ByVal ParamArray parameters() As Global.System.Data.Common.DbParameter) As DataTable
            Return Security.Connection.ExecuteDataTable(sql, parameters)
        End Function

        ''' <summary>
        ''' Pairs the id written back by SaveChoices with the text the list shows through ToString.
        ''' </summary>
        Friend Class Choice
            Public ReadOnly ID As Guid
            Public ReadOnly Text As String

            Public Sub New(ByVal id As Guid, ByVal text As String)
                Me.ID = id
                Me.Text = text
            End Sub

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class
    End Class

    ''' <summary>Creates or edits a user account: name, password, disabled, roles and own rights.</summary>
    Public Class UserAccountDialog
        Inherits SecurityEditDialog

        ''' <summary>
        ''' The account being edited. Apply writes the name, password and disabled flag to it and
        ''' saves it before the role and right links keyed by its ID are written.
        ''' </summary>
        Private ReadOnly m_User As User
        Private ReadOnly txtName As TextBox
        Private ReadOnly txtPassword As TextBox
        Private ReadOnly txtConfirm As TextBox
        Private ReadOnly ckDisabled As CheckBox
        Private ReadOnly lstRoles As CheckedListBox
        Private ReadOnly lstRights As CheckedListBox

        Public Sub New()
            Me.New(New User())
        End Sub

        Public Sub New(ByVal user As User)
            ' An ID of Guid.Empty marks a new account. It selects the title here and, in Apply,
            ' makes a password mandatory.
            MyBase.New(If(user.ID = Guid.Empty, "New User Account", "User Account"))
            m_User = user
            ' The signed-in user's rights decide which fields can be edited. Fields that cannot be
            ' edited still show the stored values.
            Dim cu As User = Security.CurrentUser
            txtName = AddField("User name:", New TextBox With {.Name = "txtName", .Text = user.Name})
            txtPassword = AddField("Password:", New TextBox With {.Name = "txtPassword", .UseSystemPasswordChar = True})
            txtConfirm = AddField("Confirm password:", New TextBox With {.Name = "txtConfirm", .UseSystemPasswordChar = True})
            ' The checkbox is still read in Apply when disabled, but its value is the loaded one,
            ' so the flag is saved unchanged.
            ckDisabled = AddField("", New CheckBox With {.Name = "ckDisabled", .Text = "Account disabled", .Checked = user.Disabled}, cu.HasRight("Admin.DisableUser"))
            lstRoles = AddField("Roles:", New CheckedListBox With {.Name = "lstRoles", .CheckOnClick = True, .Height = 110}, cu.HasRight("Admin.EditUserRoles"))
            lstRights = AddField("Rights:", New CheckedListBox With {.Name = "lstRights", .CheckOnClick = True, .Height = 150}, cu.HasRight("Admin.EditUserRights"))
            Dim id As New SqlParameter("@UserId", user.ID)
            ' The first query lists every role sorted by name; the second returns this user's
            ' current roles, which are checked.
            FillChoices(lstRoles, Query("SELECT RoleId, RoleName FROM [Security.Roles] ORDER BY RoleName"), Query("SELECT RoleId FROM [Security.Users.Roles] WHERE UserId = @UserId", id))
            FillChoices(lstRights, Query("SELECT RightId, RightTitle FROM [Security.Rights] ORDER BY RightTitle"), Query("SELECT RightId FROM [Security.Users.Rights] WHERE UserId = @UserId", id))
        End Sub

        Protected Overrides Function Apply() As Boolean
            If txtName.Text.Trim().Length = 0 Then
                MessageBox.Show(Me, "Enter a user name.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Both entries must match. A new account also needs a non-empty password, while for an
            ' existing account two empty boxes are allowed.
            If txtPassword.Text <> txtConfirm.Text OrElse (m_User.ID = Guid.Empty AndAlso txtPassword.Text.Length = 0) Then
                MessageBox.Show(Me, "Enter the password twice.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            m_User.Name = txtName.Text.Trim()
            ' An empty password leaves the stored password as it is.
            If txtPassword.Text.Length > 0 Then m_User.Password = txtPassword.Text
            m_User.Disabled = ckDisabled.Checked
            m_User.Save()
            ' A list disabled for lack of rights is not written, so the user's existing links stay
            ' untouched.
            If lstRoles.Enabled Then SaveChoices("Security.Users.Roles", "UserId", m_User.ID, "RoleId", lstRoles)
            If lstRights.Enabled Then SaveChoices("Security.Users.Rights", "UserId", m_User.ID, "RightId", lstRights)
            Return True
        End Function
    End Class

    ''' <summary>Creates or edits a security role: name, description, global admin and rights.</summary>
    Public Class SecurityRoleDialog
        Inherits SecurityEditDialog

        ''' <summary>
        ''' Not ReadOnly because Apply assigns a new Guid when creating a role. A second Apply in
        ''' the same dialog then updates that role instead of inserting again.
        ''' </summary>
        Private m_RoleId As Guid
        Private ReadOnly txtName As TextBox
        Private ReadOnly txtDescription As TextBox
        Private ReadOnly ckGlobalAdmin As CheckBox
        Private ReadOnly lstRights As CheckedListBox

        Public Sub New()
            Me.New(Guid.Empty)
        End Sub

        Public Sub New(ByVal roleId As Guid)
            MyBase.New(If(roleId = Guid.Empty, "New Security Role", "Security Role"))
            m_RoleId = roleId
            Dim cu As User = Security.CurrentUser
            Dim role As DataTable = Query("SELECT RoleName, RoleDescription, RoleIsGlobalAdmin FROM [Security.Roles] WHERE RoleId = @RoleId", New SqlParameter("@RoleId", roleId))
            ' No row (as for a new role) leaves the name and description empty and the checkbox
            ' unchecked.
            Dim row As DataRow = If(role.Rows.Count > 0, role.Rows(0), Nothing)
            txtName = AddField("Role name:", New TextBox With {.Name = "txtName", .Text = If(row Is Nothing, "", CStr(row(0)))})
            ' A NULL description is shown as an empty box.
            txtDescription = AddField("Description:", New TextBox With {.Name = "txtDescription", .Text = If(row Is Nothing OrElse IsDBNull(row(1)), "", CStr(row(1)))})
            ckGlobalAdmin = AddField("", New CheckBox With {.Name = "ckGlobalAdmin", .Text = "Global administrator (has every right)", .Checked = row IsNot Nothing AndAlso CBool(row(2))}, cu.HasRight("Admin.EditRoleAdmin"))
            lstRights = AddField("Rights:", New CheckedListBox With {.Name = "lstRights", .CheckOnClick = True, .Height = 260}, cu.HasRight("Admin.EditRoleRights"))
            FillChoices(lstRights, Query("SELECT RightId, RightTitle FROM [Security.Rights] ORDER BY RightTitle"), Query("SELECT RightId FROM [Security.Roles.Rights] WHERE RoleId = @RoleId", New SqlParameter("@RoleId", roleId)))
        End Sub

        Protected Overrides Function Apply() As Boolean
            If txtName.Text.Trim().Length = 0 Then
                MessageBox.Show(Me, "Enter a role name.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Captured before the new Guid is assigned, because m_RoleId is no longer empty after
            ' that.
            Dim isNew As Boolean = (m_RoleId = Guid.Empty)
            If isNew Then m_RoleId = Guid.NewGuid()
            ' Both statements use the same five parameter names, so a single parameter set serves
            ' an insert or an update.
            Security.Connection.ExecuteTransaction(New String() {If(isNew,
                "INSERT INTO [Security.Roles] (RoleId, RoleName, RoleDescription, RoleIsGlobalAdmin) VALUES (@RoleId, @RoleName, @RoleDescription, @RoleIsGlobalAdmin)",
                "UPDATE [Security.Roles] SET RoleName = @RoleName, RoleDescription = @RoleDescription, RoleIsGlobalAdmin = @RoleIsGlobalAdmin WHERE RoleId = @RoleId")},
                New SqlParameter("@RoleId", m_RoleId), New SqlParameter("@RoleName", txtName.Text.Trim()),
                New SqlParameter("@RoleDescription", txtDescription.Text), New SqlParameter("@RoleIsGlobalAdmin", ckGlobalAdmin.Checked))
            ' Rights are saved only when the list was editable, keyed by the role's id, including
            ' a newly created one.
            If lstRights.Enabled Then SaveChoices("Security.Roles.Rights", "RoleId", m_RoleId, "RightId", lstRights)
            Return True
        End Function
    End Class

    ''' <summary>A list of accounts or roles with Add, Edit and Delete as the user's rights allow.</summary>
    Public MustInherit Class SecurityListDialog
        Inherits Form

        ''' <summary>
        ''' Single selection. Each item's Tag holds the row's id, which Edit and Delete cast back to
        ''' a Guid.
        ''' </summary>
        Protected ReadOnly List As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}

        Protected Sub New(ByVal title As String, ByVal canAdd As Boolean, ByVal canEdit As Boolean, ByVal canDelete As Boolean, ByVal ParamArray columns() As String)
            Text = title
            ClientSize = New Size(480, 360)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            ShowInTaskbar = False
            For Each c As String In columns
                ' Every column, whatever its content, starts 200 px wide.
                List.Columns.Add(c, 200)
            Next
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Right, .FlowDirection = FlowDirection.TopDown, .Width = 96}
            ' Add calls Edit with Guid.Empty to create a record, and the list is reloaded only
            ' when Edit reports OK.
            buttons.Controls.Add(MakeButton("&Add...", canAdd, Sub() If Edit(Guid.Empty) Then Reload()))
            ' Edit acts on the first selected item and does nothing when no item is selected.
            Dim cmdEdit As Button = MakeButton("&Edit...", canEdit, Sub() If List.SelectedItems.Count > 0 AndAlso Edit(CType(List.SelectedItems(0).Tag, Guid)) Then Reload())
            buttons.Controls.Add(cmdEdit)
            buttons.Controls.Add(MakeButton("&Delete", canDelete, Sub() DeleteSelected()))
            Dim close As Button = MakeButton("Close", True, Sub() Me.Close())
            buttons.Controls.Add(close)
            ' Close is the cancel button, so Esc closes the list.
            CancelButton = close
            ' Double-click goes through PerformClick, which raises Click only when the button can
            ' be selected, so a disabled Edit button blocks double-click editing too.
            AddHandler List.DoubleClick, Sub() cmdEdit.PerformClick()
            Controls.Add(List)
            Controls.Add(buttons)
        End Sub

        Private Shared Function MakeButton(ByVal text As String, ByVal enabled As Boolean, ByVal click As Action) As Button
            Dim b As New Button With {.Text = text, .Enabled = enabled, .Width = 88}
            AddHandler b.Click, Sub() click()
            Return b
        End Function

        Private Sub DeleteSelected()
            If List.SelectedItems.Count = 0 Then Return
            ' The confirmation names the item by its first visible column.
            If MessageBox.Show(Me, "Delete " & List.SelectedItems(0).Text & "?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Delete(CType(List.SelectedItems(0).Tag, Guid))
                Reload()
            End If
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            ' Filling the list at load rather than in the base constructor calls the overridden
            ' Rows only once the derived object is fully constructed.
            Reload()
        End Sub

        ''' <summary>Fills the list from (id, text, other columns...) rows.</summary>
        Protected Sub Reload()
            List.Items.Clear()
            For Each r As DataRow In Rows().Rows
                ' Column 0 becomes the Tag and the remaining columns become the visible columns in
                ' order. Example: (id, "admin", "Enabled") shows "admin" with "Enabled" in the
                ' second column.
                Dim item As New ListViewItem(r.ItemArray.Skip(1).Select(Function(v) CStr(v)).ToArray()) With {.Tag = r(0)}
                List.Items.Add(item)
            Next
        End Sub

        Protected MustOverride Function Rows() As DataTable
        Protected MustOverride Function Edit(ByVal id As Guid) As Boolean
        Protected MustOverride Sub Delete(ByVal id As Guid)
    End Class

    Public Class UserAccountsDialog
        Inherits SecurityListDialog

        Public Sub New()
            ' Three separate rights enable Add, Edit and Delete. The list has two columns, name
            ' and status.
            MyBase.New("User Accounts", Security.CurrentUser.HasRight("Admin.AddUser"), Security.CurrentUser.HasRight("Admin.EditUser"), Security.CurrentUser.HasRight("Admin.DeleteUser"), "User name", "Status")
        End Sub

        Protected Overrides Function Rows() As DataTable
            ' The CASE expression turns the disabled flag into the Status column's text.
            Return Security.Connection.ExecuteDataTable("SELECT UserId, UserName, CASE WHEN UserDisabled = 1 THEN 'Disabled' ELSE 'Enabled' END FROM [Security.Users.Accounts] ORDER BY UserName")
        End Function

        Protected Overrides Function Edit(ByVal id As Guid) As Boolean
            ' For a new account (an empty id), the User object is created but not loaded.
            Dim user As New User(id)
            If id <> Guid.Empty Then user.Load()
            Using dialog As New UserAccountDialog(user)
                Return dialog.ShowDialog(Me) = DialogResult.OK
            End Using
        End Function

        Protected Overrides Sub Delete(ByVal id As Guid)
            Dim p As New SqlParameter("@UserId", id)
            ' The roles, rights and settings rows are removed before the account row, all in one
            ' transaction.
            Security.Connection.ExecuteTransaction(New String() {"DELETE FROM [Security.Users.Roles] WHERE UserId = @UserId", "DELETE FROM [Security.Users.Rights] WHERE UserId = @UserId",
                "DELETE FROM [Security.Users.Settings] WHERE UserId = @UserId", "DELETE FROM [Security.Users.Accounts] WHERE UserId = @UserId"}, p)
        End Sub
    End Class

    Public Class SecurityRolesDialog
        Inherits SecurityListDialog

        Public Sub New()
            MyBase.New("Security Roles", Security.CurrentUser.HasRight("Admin.AddRole"), Security.CurrentUser.HasRight("Admin.EditRole"), Security.CurrentUser.HasRight("Admin.DeleteRole"), "Role", "Description")
        End Sub

        Protected Overrides Function Rows() As DataTable
            ' RoleDescription fills the second visible column.
            Return Security.Connection.ExecuteDataTable("SELECT RoleId, RoleName, RoleDescription FROM [Security.Roles] ORDER BY RoleName")
        End Function

        Protected Overrides Function Edit(ByVal id As Guid) As Boolean
            ' The dialog loads the role itself, and an empty id creates a new one.
            Using dialog As New SecurityRoleDialog(id)
                Return dialog.ShowDialog(Me) = DialogResult.OK
            End Using
        End Function

        Protected Overrides Sub Delete(ByVal id As Guid)
            Dim p As New SqlParameter("@RoleId", id)
            ' Role rights and user memberships are removed before the role row, in one
            ' transaction.
            Security.Connection.ExecuteTransaction(New String() {"DELETE FROM [Security.Roles.Rights] WHERE RoleId = @RoleId", "DELETE FROM [Security.Users.Roles] WHERE RoleId = @RoleId", "DELETE FROM [Security.Roles] WHERE RoleId = @RoleId"}, p)
        End Sub
    End Class

End Namespace
