''' <summary>
''' When the About form loads, its version label shows "Version " followed by the version stored in
''' My.Settings.
''' </summary>
Public Class Form_About
    Private Sub Form_About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_Version.Text = "Version " & My.Settings.version
    End Sub
End Class
