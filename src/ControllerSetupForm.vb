Option Compare Text
Imports System.IO

Partial Public Class ControllerSetupForm

    Private _db As DataContext = DataContextFactory.GetDataContext()
    Private _settings As New Settings()
    Private Shared ReadOnly ControllerFields As Reflection.PropertyInfo() = GetType(Controller).GetProperties()

    Private Sub ControllerSetupForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Fills the grid with the stored controllers, one row each with its Controller in the row's Tag.
    ''' </summary>
    Private Sub RefreshGrid()
        ' Rows rather than a bound list: bound, Mono's grid adds two list items each time its new row
        ' is entered and drops the row being typed once one of its cells is left.
        DataGrid.DataSource = Nothing
        If DataGrid.Columns.Count = 0 Then
            For Each field In ControllerFields
                DataGrid.Columns.Add(field.Name, field.Name)
            Next
        End If
        DataGrid.Rows.Clear()
        For Each controller In _db.Controllers.ToList()
            DataGrid.Rows(DataGrid.Rows.Add(ControllerFields.Select(Function(field) field.GetValue(controller)).ToArray())).Tag = controller
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            DataGrid.EndEdit()
            For Each row As DataGridViewRow In DataGrid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)
                Dim controller As Controller = If(row.Tag, New Controller)
                For Each field In ControllerFields.Where(Function(f) f.PropertyType Is GetType(String))
                    field.SetValue(controller, row.Cells(field.Name).Value?.ToString())
                Next
                If row.Tag Is Nothing Then _db.Controllers.Add(controller)
                row.Tag = controller
            Next
            _db.SaveChanges()
        Catch ex As Entity.Validation.DbEntityValidationException
            MessageBox.Show(String.Join(vbCrLf, ex.EntityValidationErrors.SelectMany(Function(v) v.ValidationErrors).Select(Function(v) v.ErrorMessage)))
        End Try
    End Sub

    Private Sub ControllerSetupForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The context is shared: what this window added and did not store leaves it, unsaved edits are undone.
        For Each entry In _db.ChangeTracker.Entries().Where(Function(en) en.State <> Entity.EntityState.Unchanged).ToList()
            If entry.State = Entity.EntityState.Added Then entry.State = Entity.EntityState.Detached Else entry.Reload()
        Next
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

            MessageBox.Show($"{data.Count} Controllers settings Exported successfully.")
        Catch
            MessageBox.Show("Unable export data")
        End Try
    End Sub
    Private Async Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim userConfirmation = MessageBox.Show("Importing data will remove your existing controllers setup. You can make a backup (export) of existing data before proceed." & vbCrLf &
                                               "Do you want to continue with Import?", "Warning", MessageBoxButtons.YesNo)
        ' Any answer but Yes ends here, before a file is chosen.
        If userConfirmation <> DialogResult.Yes Then Exit Sub

        Dim data As IList(Of Controller) = Nothing
        Try
            Dim ofd = New OpenFileDialog
            ofd.InitialDirectory = _settings(SettingsKeys.ImagesPath)
            ofd.Filter = "QT-CC Export files (*.qtd)|*.qtd|QT-CC version 2 or erlier (*.csv)|*.csv|All files (*.*)|*.*"
            Dim loadResult = ofd.ShowDialog()
            If loadResult <> DialogResult.OK Then Exit Sub
            Using inputFileReader = New StreamReader(ofd.FileName)
                Dim exportString = Await inputFileReader.ReadToEndAsync()
                data = ExportManager.ImportData(exportString)

                ' A file that yields no controllers stops here, before the delete, so the existing
                ' setup is kept.
                If data Is Nothing OrElse data.Count = 0 Then
                    MessageBox.Show("There is no controller setup to import")
                    Exit Sub
                End If
                ' The delete and the imported rows are stored together or not at all: leaving the
                ' Using without Commit rolls the delete back.
                Using transaction = _db.Database.BeginTransaction()
                    _db.Database.ExecuteSqlCommand("DELETE FROM Controllers")
                    For Each item In data
                        _db.Controllers.Add(item)
                    Next
                    _db.SaveChanges()
                    transaction.Commit()
                End Using
                RefreshGrid()

                MessageBox.Show($"{data.Count} Controllers settings Imported successfully.")
            End Using
        Catch
            ' Any failure while reading, parsing or saving shows only this message; the stored
            ' controllers stay and the rows of the failed import leave the shared context.
            data?.ToList().ForEach(Sub(item) _db.Entry(item).State = Entity.EntityState.Detached)
            MessageBox.Show("Unable import data")

        End Try

    End Sub
End Class
