''' <summary>
''' Form whose Load event handler is wired up but runs no code.
''' </summary>
Public Class Form3
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
