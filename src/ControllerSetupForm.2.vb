Imports System.IO
Partial Public Class ControllerSetupForm
    ''' <summary>
    ''' Async Sub event handler: any failure inside the Try, including the awaited write, ends in
    ''' the generic message instead of escaping.
    ''' </summary>
    Private Async Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        Try
            ' The default file name carries the current time to the minute.
            Dim _fileName As String = String.Format("QtCC-EXPORT-{0:yy-MM-dd_hh-mm}.qtd", DateTime.Now)
            Dim myDialog As New SaveFileDialog
            myDialog.InitialDirectory = _settings(SettingsKeys.ImagesPath)
            myDialog.FileName = _fileName
            myDialog.Filter = "QT-CC Export files (*.qtd)|*.qtd|All files (*.*)|*.*"
            Dim result As DialogResult = myDialog.ShowDialog
            If result = DialogResult.OK Then
                ' Controllers are loaded only after a file is chosen, so cancelling reads nothing.
                Dim _controllers As List(Of Controller) = _db.Controllers.ToList
                Dim _exportData As String = ExportManager.ExportData(_settings(SettingsKeys.CurrentDbVersion), _controllers)
                ' False overwrites an existing file rather than appending to it.
                Using writer As New StreamWriter(myDialog.FileName, False)
                    Await writer.WriteAsync(_exportData)
                End Using
                Dim _qty As Integer = _controllers.Count
                MessageBox.Show([String].Concat(_qty.ToString(), " Controllers settings Exported successfully."))
            End If
        Catch
            MessageBox.Show("Unable export data")
        End Try
    End Sub

    Private Async Sub ImportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportToolStripMenuItem.Click
        ' Declining this warning leaves everything untouched.
        Dim userResponse As DialogResult = MessageBox.Show("Importing data will remove your existing controllers setup. You can make a backup (export) of existing data before proceed." & ControlChars.CrLf & "Do you want to continue with Import?", "Warning", MessageBoxButtons.YesNo)
        If userResponse = DialogResult.Yes Then
            Try
                Dim myDialog As New OpenFileDialog
                myDialog.InitialDirectory = _settings(SettingsKeys.ImagesPath)
                myDialog.Filter = "QT-CC Export files (*.qtd)|*.qtd|QT-CC version 2 or erlier (*.csv)|*.csv|All files (*.*)|*.*"
                Dim result As DialogResult = myDialog.ShowDialog
                If result = DialogResult.OK Then
                    Using reader As New StreamReader(myDialog.FileName)
                        Dim _data As String = Await reader.ReadToEndAsync
                        Dim _contoller = ExportManager.ImportData(_data)
                        ' Returns before the delete, so an empty or unreadable import keeps the
                        ' existing controllers.
                        If _contoller Is Nothing OrElse _contoller.Count = 0 Then
                            MessageBox.Show("There is no controller setup to import")
                            Return
                        End If
                        ' The delete must run before the adds, or the newly imported rows would be
                        ' removed too.
                        _db.Database.ExecuteSqlCommand("DELETE FROM Controllers")
                        For Each item In _contoller
                            _db.Controllers.Add(item)
                        Next
                        _db.SaveChanges()
                        ' Refreshes only after SaveChanges, so the grid shows the stored rows.
                        RefreshGrid()
                        Dim _qty As Integer = _contoller.Count
                        MessageBox.Show([String].Concat(_qty.ToString(), " Controllers settings Imported successfully."))
                    End Using
                End If
            Catch
                MessageBox.Show("Unable import data")
            End Try
        End If
    End Sub
End Class
