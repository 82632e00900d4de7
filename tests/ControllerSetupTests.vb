Public Class ControllerSetupTests
    ''' <summary>
    ''' Fills a row of the grid with the controller's values, as typed by a user.
    ''' </summary>
    Private Shared Sub AddRow(form As ControllerSetupForm, controller As Controller)
        Dim row As DataGridViewRow = form.DataGrid.Rows(form.DataGrid.Rows.Add())
        For Each field In GetType(Controller).GetProperties().Where(Function(f) f.Name <> "Id")
            row.Cells(field.Name).Value = field.GetValue(controller)
        Next
    End Sub

    <Fact>
    Public Sub SavedRowsAreStoredAndShownWhenTheWindowReopens()
        StoreControllers(StartDevice("Qt300", "6.7.0"))
        Using form As New ControllerSetupForm
            form.Show()
            AddRow(form, StartDevice("Qt600", "6.7.0", "Oslo"))
            form.DataGrid.Rows(0).Cells("City").Value = "Bergen"
            form.btnSave.PerformClick()
        End Using
        Using db As New DataContext
            Assert.Equal({"Bergen Qt300", "Oslo Qt600"}, db.Controllers.Select(Function(c) c.City & " " & c.Type).ToArray())
        End Using
        Using form As New ControllerSetupForm
            form.Show()
            Assert.Equal({"Bergen", "Oslo", Nothing}, form.DataGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("City").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ARejectedSaveLeavesNothingBehindOnceTheWindowCloses()
        StoreControllers(StartDevice("Qt300", "6.7.0"))
        Using AnswerMessageBoxes()
            Using form As New ControllerSetupForm
                form.Show()
                AddRow(form, New Controller With {.City = "Oslo", .Building = "B", .Floor = "1", .Section = "S", .UserName = "u", .UserPassword = "p", .MACAddress = "m"})
                form.DataGrid.Rows(0).Cells("City").Value = "Bergen"
                form.btnSave.PerformClick()
                form.btnClose.PerformClick()
            End Using
            Using form As New ControllerSetupForm
                form.Show()
                AddRow(form, StartDevice("Qt100", "6.7.0", "Lyon"))
                form.btnSave.PerformClick()
                form.btnClose.PerformClick()
            End Using
        End Using
        Using db As New DataContext
            Assert.Equal({"Paris", "Lyon"}, db.Controllers.Select(Function(c) c.City).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ExportImportsBackAsTheSameControllers()
        Dim controllers As New List(Of Controller) From {StartDevice("Qt300", "6.7.0"), StartDevice("Qt100", "6.6.1", "Lyon")}
        controllers(0).Notes = "line one" & vbCrLf & "line two"
        Dim settings As New Settings()
        Dim export As String = ExportManager.ExportData(settings(SettingsKeys.CurrentDbVersion), controllers)

        Assert.StartsWith("2" & vbCrLf, export)
        Dim imported As List(Of Controller) = ExportManager.ImportData(export)
        Assert.Equal(2, imported.Count)
        Assert.Equal(Newtonsoft.Json.JsonConvert.SerializeObject(controllers), Newtonsoft.Json.JsonConvert.SerializeObject(imported))
    End Sub

    <Fact>
    Public Sub AnOldCsvFileImportsItsRowsOfSeventeenColumns()
        Dim csv As String = "Id,City,Building,Floor,Section,Type,User,Password,MAC,IP,I1,I2,I3,I4,I5,I6,Notes" & vbCrLf &
            "1,""Rome"",Forum,2,South,Qt300,admin,secret,00:aa,10.0.0.5,a.jpg,,,,,,""old, notes""" & vbCrLf &
            "2,Short,Row" & vbCrLf

        Dim imported As List(Of Controller) = ExportManager.ImportData(csv)

        Dim controller As Controller = Assert.Single(imported)
        Assert.Equal({"Rome", "South", "Qt300", "10.0.0.5", "a.jpg", "old, notes"},
                     {controller.City, controller.Section, controller.Type, controller.IPAddress, controller.ImageZone1, controller.Notes})
    End Sub

    <Fact>
    Public Sub AnImportThatCannotBeStoredKeepsTheStoredControllers()
        StoreControllers(StartDevice("Qt300", "6.7.0"))
        Dim header As String = "Id,City,Building,Floor,Section,Type,User,Password,MAC,IP,I1,I2,I3,I4,I5,I6,Notes" & vbCrLf
        Dim noAddress As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(noAddress, header & "1,Rome,Forum,2,South,Qt300,admin,secret,00:aa,,,,,,,,")
        Dim complete As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(complete, header & "1,Oslo,Port,1,North,Qt100,admin,secret,00:bb,10.0.0.6,,,,,,,")
        Using form As New ControllerSetupForm
            form.Show()
            For Each file In {noAddress, complete}
                Using AnswerMessageBoxes(file)
                    form.btnImport.PerformClick()
                    ' The import goes on after its file is read, through the form's message loop.
                    Dim until As Date = Now.AddSeconds(2)
                    While Now < until
                        Application.DoEvents()
                    End While
                End Using
                Using db As New DataContext
                    Assert.Equal(If(file = noAddress, "Paris", "Oslo"), db.Controllers.Single().City)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AFileWithNoControllersImportsNone()
        Assert.Empty(ExportManager.ImportData(""))
        Assert.Empty(ExportManager.ImportData("2" & vbCrLf & "[]"))
    End Sub
End Class
