Namespace WindowsApplication1
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim rs As New resizer
    ''' <summary>
    ''' Holds 100 flags, all off at start; indexes outside 0-99 throw.
    ''' </summary>
    Public alarm As New BitArray(100, False)
    Public hssd_alarm As New BitArray(50, False)
    Public alarm_tang As New BitArray(10, False)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still disposes if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
