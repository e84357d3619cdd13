<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblNameConcept = New System.Windows.Forms.Label()
        Me.txtConceptName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.txtConceptDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblConceptDescription = New System.Windows.Forms.Label()
        Me.lblDescription2 = New System.Windows.Forms.Label()
        Me.txtInterfaceId = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblInterfaceId = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 55)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(294, 55)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "The restaurant concept name will be used throughout the application."
        '
        'lblNameConcept
        '
        Me.lblNameConcept.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNameConcept.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameConcept.Location = New System.Drawing.Point(0, 0)
        Me.lblNameConcept.Name = "lblNameConcept"
        Me.lblNameConcept.Size = New System.Drawing.Size(300, 15)
        Me.lblNameConcept.TabIndex = 0
        Me.lblNameConcept.Text = "Restaurant concept name"
        Me.lblNameConcept.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConceptName
        '
        Me.txtConceptName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtConceptName.Border.Class = "TextBoxBorder"
        Me.txtConceptName.Location = New System.Drawing.Point(3, 18)
        Me.txtConceptName.MaxLength = 254
        Me.txtConceptName.Name = "txtConceptName"
        Me.txtConceptName.Size = New System.Drawing.Size(294, 23)
        Me.txtConceptName.TabIndex = 1
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 317)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(294, 80)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'txtConceptDescription
        '
        Me.txtConceptDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtConceptDescription.Border.Class = "TextBoxBorder"
        Me.txtConceptDescription.Location = New System.Drawing.Point(3, 131)
        Me.txtConceptDescription.MaxLength = 254
        Me.txtConceptDescription.Name = "txtConceptDescription"
        Me.txtConceptDescription.Size = New System.Drawing.Size(291, 23)
        Me.txtConceptDescription.TabIndex = 5
        '
        'lblConceptDescription
        '
        Me.lblConceptDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceptDescription.Location = New System.Drawing.Point(0, 113)
        Me.lblConceptDescription.Name = "lblConceptDescription"
        Me.lblConceptDescription.Size = New System.Drawing.Size(294, 15)
        Me.lblConceptDescription.TabIndex = 4
        Me.lblConceptDescription.Text = "Restaurant concept description"
        Me.lblConceptDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription2
        '
        Me.lblDescription2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription2.Location = New System.Drawing.Point(3, 169)
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Size = New System.Drawing.Size(294, 80)
        Me.lblDescription2.TabIndex = 6
        Me.lblDescription2.Text = "Describe your restaurant concept.  It is a good practice to use a detailed descri" & _
            "ption that will help others understand which restaurant concept they are managin" & _
            "g in the application."
        '
        'txtInterfaceId
        '
        Me.txtInterfaceId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtInterfaceId.Border.Class = "TextBoxBorder"
        Me.txtInterfaceId.Location = New System.Drawing.Point(6, 271)
        Me.txtInterfaceId.MaxLength = 25
        Me.txtInterfaceId.Name = "txtInterfaceId"
        Me.txtInterfaceId.Size = New System.Drawing.Size(291, 23)
        Me.txtInterfaceId.TabIndex = 8
        '
        'lblInterfaceId
        '
        Me.lblInterfaceId.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterfaceId.Location = New System.Drawing.Point(3, 253)
        Me.lblInterfaceId.Name = "lblInterfaceId"
        Me.lblInterfaceId.Size = New System.Drawing.Size(294, 15)
        Me.lblInterfaceId.TabIndex = 7
        Me.lblInterfaceId.Text = "Alternate concept Id/Interface Id"
        Me.lblInterfaceId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConceptEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtInterfaceId)
        Me.Controls.Add(Me.lblInterfaceId)
        Me.Controls.Add(Me.txtConceptDescription)
        Me.Controls.Add(Me.lblConceptDescription)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtConceptName)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblNameConcept)
        Me.Controls.Add(Me.lblDescription2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterName"
        Me.Size = New System.Drawing.Size(300, 408)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblNameConcept As System.Windows.Forms.Label
    Friend WithEvents txtConceptName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtConceptDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblConceptDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
    Friend WithEvents txtInterfaceId As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblInterfaceId As System.Windows.Forms.Label

End Class
