''' <summary>
''' Shows a zone's picture at full size.
''' </summary>
Public Class ZonePictureForm
    Inherits Form

    Public Sub New(image As Image, title As String)
        ' With no border, libgdiplus under Mono leaves a 24-bit picture drawn unscaled blank.
        Dim picture As New PictureBox With {.Image = image, .SizeMode = PictureBoxSizeMode.AutoSize, .BorderStyle = BorderStyle.FixedSingle}
        Controls.Add(picture)
        AutoSize = True
        Text = title
    End Sub
End Class
