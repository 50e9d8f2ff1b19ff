' Tests whether the form's whole rectangle lies within a given screen's bounds.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Function IsWithinScreen(s As Screen) As Boolean
        ' Partial overlap returns False, while a form exactly filling the screen returns True.
        Return s.Bounds.Contains(Me.Bounds)
    End Function
End Class
