' Kombinationsfeld mit selbst gezeichneten Einträgen (DrawMode OwnerDrawFixed): zeichnet den Text jedes Eintrags.
Public Class EnableItemComboBox
    Inherits ComboBox

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 Then
            TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub
End Class
