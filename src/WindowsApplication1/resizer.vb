Namespace WindowsApplication1
    ''' <summary>
    ''' Records every control's bounds and font size against the form's client size
    ''' (FindAllControls) and scales them with the form when it is resized (ResizeAllControls).
    ''' </summary>
    Public Class resizer
        Private startSize As Size
        ''' <summary>
        ''' Entries are keyed by control, so calling FindAllControls again overwrites a control's
        ''' recorded bounds instead of adding a second entry; nested controls get entries of their
        ''' own through the recursion.
        ''' </summary>
        Private ReadOnly startBounds As New Dictionary(Of Control, Rectangle)
        Private ReadOnly startFont As New Dictionary(Of Control, Single)

        Public Sub FindAllControls(ByVal parent As Control)
            ' Only a call on a Form resets the baseline and empties both dictionaries; a call on
            ' any other parent adds or overwrites entries and keeps the form's startSize.
            If TypeOf parent Is Form Then
                startSize = parent.ClientSize
                startBounds.Clear()
                startFont.Clear()
            End If
            For Each c As Control In parent.Controls
                startBounds(c) = c.Bounds
                startFont(c) = c.Font.Size
                FindAllControls(c)
            Next
        End Sub

        Public Sub ResizeAllControls(ByVal form As Control)
            ' Returns early if FindAllControls has not yet recorded a form size, or if the form
            ' now has zero width or height; this avoids dividing by zero and shrinking every
            ' control to nothing.
            If startSize.Width = 0 OrElse startSize.Height = 0 OrElse form.ClientSize.Width = 0 OrElse form.ClientSize.Height = 0 Then Return
            ' Example: the form is recorded at 800 wide and is now 1000 wide, so rx is 1.25, and a
            ' control at X 40 with width 80 moves to X 50 with width 100.
            Dim rx As Single = CSng(form.ClientSize.Width / startSize.Width)
            Dim ry As Single = CSng(form.ClientSize.Height / startSize.Height)
            For Each kv In startBounds
                Dim r = kv.Value
                kv.Key.SetBounds(CInt(r.X * rx), CInt(r.Y * ry), CInt(r.Width * rx), CInt(r.Height * ry))
                Dim f = kv.Key.Font
                ' The new size is always the recorded size times the smaller ratio, so repeated
                ' resizes do not compound. Example: rx 1.25 and ry 1.5 turn 10 pt into 12.5 pt.
                kv.Key.Font = New Font(f.FontFamily, startFont(kv.Key) * Math.Min(rx, ry), f.Style, f.Unit)
            Next
        End Sub
    End Class
End Namespace
