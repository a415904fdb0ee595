''' <summary>
''' Text box that turns yellow while it has focus and white when focus leaves, and paints a grey
''' placeholder string over itself whenever it is empty. The placeholder is drawn after the base
''' control handles each paint message, and changing it forces a repaint.
''' </summary>
Public Class TextBoxEx
    Inherits TextBox
    Public Sub New()
        _placeholder = String.Empty
    End Sub

    Private _placeholder As String
    Public Property Placeholder() As String
        Get
            Return _placeholder
        End Get
        Set(value As String)
            _placeholder = value
            ' Invalidate triggers a paint so the new placeholder appears without waiting for other
            ' input.
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.BackColor = Color.Yellow
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        MyBase.BackColor = Color.White
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base paint runs first so the placeholder is drawn on top of it rather than painted
        ' over.
        MyBase.WndProc(m)

        ' 0xf = WM_PAINT
        If m.Msg = &HF AndAlso String.IsNullOrEmpty(Me.Text) AndAlso Not String.IsNullOrEmpty(Placeholder) Then
            Using g As Graphics = Graphics.FromHwnd(Handle)
                Dim rect As Rectangle = ClientRectangle
                rect.Offset(1, 1)
                TextRenderer.DrawText(g, Placeholder, Me.Font, rect,
                    SystemColors.ControlDark, TextFormatFlags.Default)
            End Using
        End If
    End Sub
End Class
