Namespace Shell.Wizard

    ''' <summary>
    ''' The wizard window: a header (image, title, the page's titles), the WizardFrame holding the
    ''' pages, and Back, Next (Finish on the last page) and Cancel buttons.
    ''' </summary>
    Public Class AeroWizard
        Inherits Form

        ''' <summary>Arguments of BackButtonClicked; set Cancel to stay on the page.</summary>
        Public Class CancelEventArgs
            Inherits System.ComponentModel.CancelEventArgs
        End Class

        Public Event BackButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs)

        Private ReadOnly m_Frame As New WizardFrame() With {.Dock = DockStyle.Fill}
        Private ReadOnly m_Header As New Panel() With {.Dock = DockStyle.Top, .Height = 64, .BackColor = Color.White}
        Private ReadOnly m_Image As New PictureBox() With {.Location = New Point(8, 8), .Size = New Size(48, 48), .SizeMode = PictureBoxSizeMode.Zoom}
        Private ReadOnly m_TitleLabel As New Label() With {.Location = New Point(64, 8), .AutoSize = True, .Font = New Font("Segoe UI", 12.0!)}
        Private ReadOnly m_HeaderLabel As New Label() With {.Location = New Point(64, 36), .AutoSize = True}
        Private ReadOnly m_Buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Private ReadOnly m_Cancel As New Button() With {.Text = "Cancel"}
        Private ReadOnly m_Next As New Button() With {.Text = "Next"}
        Private ReadOnly m_Back As New Button() With {.Text = "Back"}
        Private m_Title As String = String.Empty

        Public Sub New()
            Size = New Size(640, 520)
            StartPosition = FormStartPosition.CenterParent
            Font = New Font("Segoe UI", 9.0!)
            ShowInTaskbar = False
            MinimizeBox = False
            m_Header.Controls.AddRange(New Control() {m_Image, m_TitleLabel, m_HeaderLabel})
            m_Buttons.Controls.AddRange(New Control() {m_Cancel, m_Next, m_Back})
            Controls.Add(m_Frame)
            Controls.Add(m_Buttons)
            Controls.Add(m_Header)
            CancelButton = m_Cancel
            AddHandler m_Frame.PageChanged, AddressOf Frame_PageChanged
            AddHandler m_Back.Click, AddressOf Back_Click
            AddHandler m_Next.Click, AddressOf Next_Click
            AddHandler m_Cancel.Click, Sub() m_Frame.Cancel()
        End Sub

        Public ReadOnly Property Frame As WizardFrame
            Get
                Return m_Frame
            End Get
        End Property

        Public Property Title As String
            Get
                Return m_Title
            End Get
            Set(ByVal value As String)
                m_Title = value
                Text = value
                UpdateHeader()
            End Set
        End Property

        Public Property HeaderImage As Image
            Get
                Return m_Image.Image
            End Get
            Set(ByVal value As Image)
                m_Image.Image = value
            End Set
        End Property

        ''' <summary>
        ''' Escape in an open drop-down list goes on to the combo box, which closes the list, as on
        ''' .NET; Mono's ComboBox leaves it to the form, whose Cancel button closed the wizard.
        ''' </summary>
        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            Dim active As Control = ActiveControl
            Do While TypeOf active Is ContainerControl
                active = DirectCast(active, ContainerControl).ActiveControl
            Loop
            If keyData = Keys.Escape AndAlso TypeOf active Is ComboBox AndAlso DirectCast(active, ComboBox).DroppedDown Then Return False
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Private Sub Frame_PageChanged(ByVal sender As Object, ByVal e As EventArgs)
            UpdateHeader()
        End Sub

        Private Sub UpdateHeader()
            Dim page As WizardPage = m_Frame.CurrentPage
            m_TitleLabel.Text = If(page IsNot Nothing AndAlso Not String.IsNullOrEmpty(page.Title), page.Title, m_Title)
            m_HeaderLabel.Text = If(page IsNot Nothing, page.HeaderTitle, String.Empty)
            m_Back.Enabled = m_Frame.CanGoBack
            m_Next.Text = If(page IsNot Nothing AndAlso page.NextPage Is Nothing, "Finish", "Next")
        End Sub

        ''' <summary>
        ''' Back and Next take the focus first, as a click gives it on .NET: Mono's grid commits its
        ''' pending edit as the focus leaves it and hides its editing control, and the form then kept
        ''' no focus, so the next page's first click took none.
        ''' </summary>
        Private Sub Back_Click(ByVal sender As Object, ByVal e As EventArgs)
            m_Back.Focus()
            Dim args As New CancelEventArgs()
            RaiseEvent BackButtonClicked(Me, args)
            If Not args.Cancel Then m_Frame.GoBack()
        End Sub

        Private Sub Next_Click(ByVal sender As Object, ByVal e As EventArgs)
            m_Next.Focus()
            Dim page As WizardPage = m_Frame.CurrentPage
            If page Is Nothing Then Return
            If page.MustValidateForm AndAlso Not page.ValidateForm() Then Return
            If page.NextPage Is Nothing Then
                m_Frame.Finish()
            Else
                m_Frame.Go(page.NextPage)
            End If
        End Sub

    End Class

End Namespace
