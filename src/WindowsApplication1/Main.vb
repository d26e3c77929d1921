' Declares part of a designer-generated Windows Forms form, adding event-bound controls and public
' flag and text fields that any code holding a reference to the form can read or change.
Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to this control's events, and the field is
    ''' Nothing until assigned.
    ''' </summary>
    Friend WithEvents HSSD5 As System.Windows.Forms.Button
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label

#Region "Var_declare"
    ''' <summary>
    ''' Public Boolean fields start False until some code sets them.
    ''' </summary>
    Public systemalarm As Boolean
    Public alarmtang1 As Boolean
    Public alarmtang2 As Boolean
    Public alarmtang3 As Boolean
    Public alarmtang4 As Boolean
    Public alarmtang5 As Boolean

    ''' <summary>
    ''' String fields start as Nothing, so readers must allow for Nothing before any assignment.
    ''' </summary>
    Public DataInCom As String

    Public logtext As String

    Public mute As Boolean
    Public first_alarm As Boolean

#End Region

End Class
End Namespace
