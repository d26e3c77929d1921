Namespace WindowsApplication1
    ''' <summary>
    ''' Button used for the detectors, legends, status and sound button.
    ''' </summary>
    Public Class Cbutton
        Inherits System.Windows.Forms.Button
    End Class
End Namespace
