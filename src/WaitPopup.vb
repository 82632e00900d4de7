''' <summary>
''' A small window that asks the user to wait while a long controller operation runs.
''' </summary>
Public Class WaitPopup
    Inherits Form

    Public Sub New()
        Dim message As New Label With {.Text = "Please wait...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Controls.Add(message)
        ClientSize = New Size(240, 80)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        Text = "SynoDex"
    End Sub
End Class
