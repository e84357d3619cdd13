Namespace Licensing

    ''' <summary>
    ''' Shows the site licence manager (CyvoFen.LicenseGUI) in a dialog, for the licence files in the
    ''' program's folder.
    ''' </summary>
    Public Class LicenseActivationController
        Implements IDisposable

        Private m_Form As New Form With {.Text = "License Activation", .FormBorderStyle = FormBorderStyle.FixedDialog, .AutoSize = True, .MaximizeBox = False, .MinimizeBox = False, .StartPosition = FormStartPosition.CenterParent}

        Public Sub ShowActivation()
            If m_Form.Controls.Count = 0 Then
                m_Form.Controls.Add(New Global.CyvoFen.LicenseGUI With {.PathForLicense = AppDomain.CurrentDomain.BaseDirectory})
            End If
            m_Form.ShowDialog()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Form.Dispose()
        End Sub

    End Class

End Namespace
