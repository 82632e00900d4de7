Option Compare Text
Imports System.IO

Partial Public Class ControllerSetupForm

    Private _db As DataContext = DataContextFactory.GetDataContext()
    Private _settings As New Settings()

    Private Sub ControllerSetupForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Binds the grid to the stored controllers; the rows the user adds are new Controllers with Id 0.
    ''' </summary>
    Private Sub RefreshGrid()
        ControllerSetupBindingSource.DataSource = New SortableBindingList(Of Controller)(_db.Controllers.ToList())
        ' Bound again so that the grid builds its columns for the new list, which Mono's grid does
        ' not do on the binding source's change alone.
        DataGrid.DataSource = Nothing
        DataGrid.DataSource = ControllerSetupBindingSource
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            For Each controller As Controller In ControllerSetupBindingSource.List
                ' A new row left blank is not stored: Mono's grid adds one each time its new row is
                ' entered, where the grid on Windows drops it.
                Dim blank As Boolean = String.Concat(controller.City, controller.Building, controller.Floor, controller.Section, controller.Type,
                                                     controller.UserName, controller.UserPassword, controller.MACAddress, controller.IPAddress) = ""
                If controller.Id = 0 AndAlso Not blank Then _db.Controllers.Add(controller)
            Next
            _db.SaveChanges()
        Catch ex As Entity.Validation.DbEntityValidationException
            MessageBox.Show(String.Join(vbCrLf, ex.EntityValidationErrors.SelectMany(Function(v) v.ValidationErrors).Select(Function(v) v.ErrorMessage)))
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Async Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Try
            Dim fileName = $"QtCC-EXPORT-{DateTime.Now:yy-MM-dd_hh-mm}.qtd"
            Dim sfd = New SaveFileDialog
            sfd.InitialDirectory = _settings(SettingsKeys.ImagesPath)
            sfd.FileName = fileName
            sfd.Filter = "QT-CC Export files (*.qtd)|*.qtd|All files (*.*)|*.*"
            Dim loadResult = sfd.ShowDialog()
            If loadResult <> DialogResult.OK Then Exit Sub
            ' Read only after a file is chosen, so cancelling runs no query; the same list gives
            ' the count reported below.
            Dim data = _db.Controllers.ToList()
            Dim exportString = ExportManager.ExportData(_settings(SettingsKeys.CurrentDbVersion), data)
            Using outputFileWriter = New StreamWriter(sfd.FileName, False)
                Await outputFileWriter.WriteAsync(exportString)
            End Using

            Dim numEntries = data.Count
            MessageBox.Show($"{numEntries.ToString} Controllers settings Exported successfully.")
        Catch
            MessageBox.Show("Unable export data")
        End Try
    End Sub
    Private Async Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim userConfirmation = MessageBox.Show("Importing data will remove your existing controllers setup. You can make a backup (export) of existing data before proceed." & vbCrLf &
                                               "Do you want to continue with Import?", "Warning", MessageBoxButtons.YesNo)
        ' Any answer but Yes ends here, before a file is chosen.
        If userConfirmation <> DialogResult.Yes Then Exit Sub

        Try
            Dim ofd = New OpenFileDialog
            ofd.InitialDirectory = _settings(SettingsKeys.ImagesPath)
            ofd.Filter = "QT-CC Export files (*.qtd)|*.qtd|QT-CC version 2 or erlier (*.csv)|*.csv|All files (*.*)|*.*"
            Dim loadResult = ofd.ShowDialog()
            If loadResult <> DialogResult.OK Then Exit Sub
            Dim data As IList(Of Controller)
            Using inputFileReader = New StreamReader(ofd.FileName)
                Dim exportString = Await inputFileReader.ReadToEndAsync()
                data = ExportManager.ImportData(exportString)

                ' A file that yields no controllers stops here, before the delete, so the existing
                ' setup is kept.
                If data Is Nothing OrElse data.Count = 0 Then
                    MessageBox.Show("There is no controller setup to import")
                    Exit Sub
                End If
                ' ExecuteSqlCommand runs at once, apart from the change tracker; the imported rows
                ' are written only by SaveChanges below.
                _db.Database.ExecuteSqlCommand("DELETE FROM Controllers")
                For Each item In data
                    _db.Controllers.Add(item)
                Next
                _db.SaveChanges()
                RefreshGrid()

                Dim numEntries = data.Count
                MessageBox.Show($"{numEntries.ToString} Controllers settings Imported successfully.")
            End Using
        Catch
            ' Any failure while reading, parsing or saving shows only this message.
            MessageBox.Show("Unable import data")

        End Try

    End Sub
End Class
