''' <summary>
''' Shows the Windows folder from the windir environment variable on load, and its button opens the
''' BrandingPos window.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtWindowsDir.Text = Environment.GetEnvironmentVariable("windir")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BrandingPos.Show()
    End Sub

End Class
