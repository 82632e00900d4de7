''' <summary>
''' Shows a zone's picture at full size.
''' </summary>
Public Class ZonePictureForm
    Inherits Form

    Public Sub New(image As Image, title As String)
        Dim picture As New PictureBox With {.Image = image, .SizeMode = PictureBoxSizeMode.AutoSize}
        Controls.Add(picture)
        AutoSize = True
        Text = title
    End Sub
End Class
