Namespace Designers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebPage
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebPage))
        Me.ribbonMain = New DevComponents.DotNetBar.RibbonControl()
        Me.startButton = New DevComponents.DotNetBar.Office2007StartButton()
        Me.itcStartMenuMain = New DevComponents.DotNetBar.ItemContainer()
        Me.itcStartMenuFooter = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdExitDesigner = New DevComponents.DotNetBar.ButtonItem()
        Me.barSpacer = New DevComponents.DotNetBar.Bar()
        Me.lblScreenStatus = New DevComponents.DotNetBar.LabelItem()
        Me.sdToolTip = New DevComponents.DotNetBar.SuperTooltip()
        Me.wbBrowser = New System.Windows.Forms.WebBrowser()
        CType(Me.barSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ribbonMain
        '
        Me.ribbonMain.CanCustomize = False
        Me.ribbonMain.CaptionVisible = True
        Me.ribbonMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.ribbonMain.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ribbonMain.Location = New System.Drawing.Point(4, 1)
        Me.ribbonMain.Name = "ribbonMain"
        Me.ribbonMain.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ribbonMain.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.startButton})
        Me.ribbonMain.Size = New System.Drawing.Size(992, 60)
        Me.ribbonMain.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ribbonMain.TabGroupHeight = 14
        Me.ribbonMain.TabIndex = 4
        '
        'startButton
        '
        Me.startButton.AutoExpandOnClick = True
        Me.startButton.CanCustomize = False
        Me.startButton.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.startButton.Image = CType(resources.GetObject("startButton.Image"), System.Drawing.Image)
        Me.startButton.ImagePaddingHorizontal = 2
        Me.startButton.ImagePaddingVertical = 2
        Me.startButton.Name = "startButton"
        Me.startButton.ShowSubItems = False
        Me.startButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcStartMenuMain})
        Me.startButton.Text = "&File"
        '
        'itcStartMenuMain
        '
        Me.itcStartMenuMain.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.itcStartMenuMain.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcStartMenuMain.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcStartMenuMain.Name = "itcStartMenuMain"
        Me.itcStartMenuMain.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcStartMenuFooter})
        '
        'itcStartMenuFooter
        '
        Me.itcStartMenuFooter.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.itcStartMenuFooter.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.itcStartMenuFooter.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcStartMenuFooter.Name = "itcStartMenuFooter"
        Me.itcStartMenuFooter.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdExitDesigner})
        '
        'cmdExitDesigner
        '
        Me.cmdExitDesigner.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdExitDesigner.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExitDesigner.Image = CType(resources.GetObject("cmdExitDesigner.Image"), System.Drawing.Image)
        Me.cmdExitDesigner.Name = "cmdExitDesigner"
        Me.cmdExitDesigner.SubItemsExpandWidth = 24
        Me.sdToolTip.SetSuperTooltip(Me.cmdExitDesigner, New DevComponents.DotNetBar.SuperTooltipInfo("Exit", "", "Exit this window.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdExitDesigner.Text = "E&xit"
        '
        'barSpacer
        '
        Me.barSpacer.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barSpacer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barSpacer.Enabled = False
        Me.barSpacer.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblScreenStatus})
        Me.barSpacer.Location = New System.Drawing.Point(4, 579)
        Me.barSpacer.Name = "barSpacer"
        Me.barSpacer.Size = New System.Drawing.Size(992, 19)
        Me.barSpacer.Stretch = True
        Me.barSpacer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barSpacer.TabIndex = 5
        Me.barSpacer.TabStop = False
        '
        'lblScreenStatus
        '
        Me.lblScreenStatus.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblScreenStatus.Name = "lblScreenStatus"
        Me.lblScreenStatus.Text = "lblScreenStatus"
        '
        'sdToolTip
        '
        Me.sdToolTip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'wbBrowser
        '
        Me.wbBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbBrowser.IsWebBrowserContextMenuEnabled = False
        Me.wbBrowser.Location = New System.Drawing.Point(4, 61)
        Me.wbBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBrowser.Name = "wbBrowser"
        Me.wbBrowser.ScrollBarsEnabled = False
        Me.wbBrowser.Size = New System.Drawing.Size(992, 518)
        Me.wbBrowser.TabIndex = 6
        Me.wbBrowser.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        Me.wbBrowser.WebBrowserShortcutsEnabled = False
        '
        'WebPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.wbBrowser)
        Me.Controls.Add(Me.ribbonMain)
        Me.Controls.Add(Me.barSpacer)
        Me.EnableGlass = False
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "WebPage"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Web View"
        CType(Me.barSpacer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ribbonMain As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents startButton As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents itcStartMenuMain As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents itcStartMenuFooter As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cmdExitDesigner As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents barSpacer As DevComponents.DotNetBar.Bar
    Friend WithEvents sdToolTip As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents lblScreenStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents wbBrowser As System.Windows.Forms.WebBrowser

End Class
End Namespace
