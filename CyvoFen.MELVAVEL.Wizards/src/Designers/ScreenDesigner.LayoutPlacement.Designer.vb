Namespace Designers
Partial Class ScreenDesigner

	' InitializeComponent calls Parts 2 to 7 in turn. Part 2 configures the ribbon, its items and
	' the column styles of screenLayout; Part 7 its row styles and the form. Part 3 places
	' screenLayout on the form (below the ribbon, above the status bar); Parts 4 to 6 have nothing
	' left to configure.

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart3()
		Me.screenLayout.Dock = System.Windows.Forms.DockStyle.Fill
		Me.screenLayout.Location = New System.Drawing.Point(4, 157)
		Me.screenLayout.Margin = New System.Windows.Forms.Padding(0)
		Me.screenLayout.Name = "screenLayout"
	End Sub

	Private Sub InitializeComponentPart4()
	End Sub

	Private Sub InitializeComponentPart5()
	End Sub

	Private Sub InitializeComponentPart6()
	End Sub

End Class
End Namespace
