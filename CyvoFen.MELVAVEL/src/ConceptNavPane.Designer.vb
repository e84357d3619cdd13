<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptNavPane
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Node1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5")
        Dim Node2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node6")
        Dim Node3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node1", New System.Windows.Forms.TreeNode() {Node1, Node2})
        Dim Node4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2")
        Dim Node5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim Node6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim Node7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node0", New System.Windows.Forms.TreeNode() {Node3, Node4, Node5, Node6})
        Me.expConceptTop = New DevComponents.DotNetBar.ExpandablePanel
        Me.expConceptBrowser = New DevComponents.DotNetBar.ExpandablePanel
        Me.tvConcept = New System.Windows.Forms.TreeView
        Me.expConceptBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'expConceptTop
        '
        Me.expConceptTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.expConceptTop.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.expConceptTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.expConceptTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.expConceptTop.Expanded = False
        Me.expConceptTop.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 277, 122)
        Me.expConceptTop.ExpandOnTitleClick = True
        Me.expConceptTop.Location = New System.Drawing.Point(0, 0)
        Me.expConceptTop.Name = "expConceptTop"
        Me.expConceptTop.Size = New System.Drawing.Size(277, 26)
        Me.expConceptTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.expConceptTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.expConceptTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.expConceptTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.expConceptTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.expConceptTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.expConceptTop.Style.GradientAngle = 90
        Me.expConceptTop.TabIndex = 0
        Me.expConceptTop.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.expConceptTop.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.expConceptTop.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.expConceptTop.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.expConceptTop.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.expConceptTop.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.expConceptTop.TitleStyle.GradientAngle = 90
        Me.expConceptTop.TitleText = "Search Concept"
        Me.expConceptTop.Visible = False
        '
        'expConceptBrowser
        '
        Me.expConceptBrowser.CanvasColor = System.Drawing.SystemColors.Control
        Me.expConceptBrowser.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.expConceptBrowser.Controls.Add(Me.tvConcept)
        Me.expConceptBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.expConceptBrowser.ExpandButtonVisible = False
        Me.expConceptBrowser.Location = New System.Drawing.Point(0, 26)
        Me.expConceptBrowser.Name = "expConceptBrowser"
        Me.expConceptBrowser.Size = New System.Drawing.Size(277, 597)
        Me.expConceptBrowser.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.expConceptBrowser.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.expConceptBrowser.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.expConceptBrowser.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.expConceptBrowser.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.expConceptBrowser.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.expConceptBrowser.Style.GradientAngle = 90
        Me.expConceptBrowser.TabIndex = 1
        Me.expConceptBrowser.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.expConceptBrowser.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.expConceptBrowser.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.expConceptBrowser.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.expConceptBrowser.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.expConceptBrowser.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.expConceptBrowser.TitleStyle.GradientAngle = 90
        Me.expConceptBrowser.TitleText = "Concept Browser"
        '
        'tvConcept
        '
        Me.tvConcept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvConcept.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvConcept.FullRowSelect = True
        Me.tvConcept.HideSelection = False
        Me.tvConcept.Indent = 10
        Me.tvConcept.LineColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.tvConcept.Location = New System.Drawing.Point(0, 26)
        Me.tvConcept.Name = "tvConcept"
        Node1.Name = "Node5"
        Node1.Text = "Node5"
        Node2.Name = "Node6"
        Node2.Text = "Node6"
        Node3.Name = "Node1"
        Node3.Text = "Node1"
        Node4.Name = "Node2"
        Node4.Text = "Node2"
        Node5.Name = "Node3"
        Node5.Text = "Node3"
        Node6.Name = "Node4"
        Node6.Text = "Node4"
        Node7.Name = "Node0"
        Node7.Text = "Node0"
        Me.tvConcept.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node7})
        Me.tvConcept.ShowLines = False
        Me.tvConcept.Size = New System.Drawing.Size(277, 571)
        Me.tvConcept.TabIndex = 1
        '
        'ConceptNavPane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.expConceptBrowser)
        Me.Controls.Add(Me.expConceptTop)
        Me.Name = "ConceptNavPane"
        Me.Size = New System.Drawing.Size(277, 623)
        Me.expConceptBrowser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents expConceptTop As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents expConceptBrowser As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents tvConcept As System.Windows.Forms.TreeView
End Class
