Option Compare Text

Imports System.Windows.Forms

Public Class WaterMarkTextBox : Inherits TextBox

#Region " Declaration "
    ''' <summary>
    ''' Child label drawn over the text area acts as the watermark; showing or hiding it is the only
    ''' way the watermark appears or disappears.
    ''' </summary>
    Friend WithEvents _label As New Label
#End Region

#Region " Constructor "
    Public Sub New()
        _label.Location = New System.Drawing.Point(1, 0)
        Controls.Add(_label)
    End Sub
#End Region

#Region " Property "

    Public Property WatermarkText As String
        Get
            Return _label.Text
        End Get
        Set(value As String)
            _label.Text = value
        End Set
    End Property

    Public Property WatermarkColor As Color
        Get
            Return _label.ForeColor
        End Get
        Set(value As Color)
            _label.ForeColor = value
        End Set
    End Property
#End Region

#Region " Method "

    Private Sub WaterMarkTextBox_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' Shows the label only while the box is empty, so clearing the text, even while focused,
        ' brings the watermark back.
        _label.Visible = Text = ""
    End Sub
    Private Sub WaterMarkTextBox_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        _label.Visible = False
    End Sub

    Private Sub WaterMarkTextBox_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Sizing the label to the whole control lets it cover the text area, so clicks on the
        ' watermark reach the label instead of the box.
        _label.Size = New Size(Me.Size.Width, Me.Size.Height)
    End Sub

    Private Sub Label_Click(sender As System.Object, e As System.EventArgs) Handles _label.Click
        ' Forwards label clicks as focus, which raises Enter and hides the label.
        Me.Focus()
    End Sub

    Private Sub WaterMarkTextBox_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        If Text = "" Then
            _label.Visible = True
        End If
    End Sub

#End Region

End Class
