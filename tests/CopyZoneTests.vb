Public Class CopyZoneTests
    <Fact>
    Public Sub TheSelectorListsEveryZoneUnderTheLevelNamesAndReturnsTheTickedOnes()
        Dim qt300 As Controller = StartDevice("Qt300", "6.7.0")
        StoreControllers(qt300, StartDevice("Qt100", "6.7.0", "Lyon"))
        Using selector As New ZoneSelector(qt300.Id, 0)
            selector.Show()
            Assert.Equal(4, selector.dgvZones.Rows.Count)
            Assert.Equal({"City", "Building", "Floor", "Section"}, Enumerable.Range(1, 4).Select(Function(i) selector.dgvZones.Columns(i).HeaderCell.Value))

            selector.dgvZones.ClearSelection()
            selector.dgvZones.Rows(1).Selected = True
            selector.dgvZones.Rows(3).Selected = True
            selector.btnSelect.PerformClick()

            Assert.Equal("Zone Selector (2/4)", selector.Text)
            Assert.Equal({"Zone 1", "Zone 3"}, selector.SelectedZones.Select(Function(z) z.Zone))
            Assert.Equal({qt300.Id, qt300.Id}, selector.SelectedZones.Select(Function(z) z.ControllerId))

            selector.dgvZones.ClearSelection()
            selector.dgvZones.Rows(3).Selected = True
            selector.btnUnselect.PerformClick()
            Assert.Equal({"Zone 1"}, selector.SelectedZones.Select(Function(z) z.Zone))
        End Using
    End Sub

    <Fact>
    Public Sub APastedZoneReadsBackWithTheCopiedSettings()
        Dim source As Controller = StartDevice("Qt300", "6.7.0")
        Dim target As Controller = StartDevice("Qt300", "6.7.0", "Lyon")
        StoreControllers(source, target)
        Dim device As DeviceController = DeviceFor(source)
        device.SetZoneName(0, "Lobby")
        device.SetZoneVolumes(0, 80, 20, 11, 12, 13, 14)
        device.SetZoneEqualizerSettings(0, New ZoneEqualizer With {.Masking = "1,2", .InputA = "3,4", .InputB = "5,6"}, device.Version)
        Using form As New MainForm
            form.Show()
            form.TreeViewControlers.SelectedNode = ZoneNode(form, source, 0)
            form.mnuCopyZone.PerformClick()

            For Each zone As Integer In {1, 2}
                form.TreeViewControlers.SelectedNode = ZoneNode(form, target, zone)
                form.mnuPasteZone.PerformClick()
                Assert.Equal(ZoneFields(source, 0), ZoneFields(target, zone))
                Assert.Equal("5,6", CType(DeviceFor(target).GetZoneEqualizerSettings(zone).Payload, ZoneEqualizer).InputB)
            Next
            Assert.Equal("Lobby", form.txtZoneName.Text)
        End Using
    End Sub
End Class
