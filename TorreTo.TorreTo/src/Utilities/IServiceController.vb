Namespace Utilities

    ''' <summary>
    ''' An interface that requires the implementation of a ShowSettings method and 3 images RunningImage, PausedImage and StoppedImage
    ''' </summary>
    Public Interface IServiceController

        ''' <summary>
        ''' Shows the settings UI for the object
        ''' </summary>
        Function ShowSettings(ByVal Parent As System.Windows.Forms.Form) As System.Windows.Forms.DialogResult

        ''' <summary>
        ''' Indicate the running state
        ''' </summary>
        ReadOnly Property RunningImage() As System.Drawing.Image

        ''' <summary>
        ''' Indicate the paused state
        ''' </summary>
        ReadOnly Property PausedImage() As System.Drawing.Image

        ''' <summary>
        ''' Indicate the stopped state
        ''' </summary>
        ReadOnly Property StoppedImage() As System.Drawing.Image

    End Interface

End Namespace
