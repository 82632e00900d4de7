''' <summary>
''' Drives MainForm through its controls against controllers created by StartDevice and stored with
''' StoreControllers before each form opens. Each test shows the form, selects zone nodes found by
''' ZoneNode, and acts on the panel. It then checks the stored fields through ZoneFields, or checks
''' what the tree, panel and status bar show.
''' </summary>
Public Class MainFormTests
    <Fact>
    Public Sub TheTreeShowsTheStoredControllersByLevelWithTheirZonesAndFilters()
        Dim paris As Controller = StartDevice("Qt300", "6.7.0")
        Dim lyon As Controller = StartDevice("Qt100", "6.7.0", "Lyon")
        StoreControllers(paris, lyon)
        Using form As New MainForm
            form.Show()
            Dim root As TreeNode = form.TreeViewControlers.Nodes(0)
            ' Paris is stored first, yet Lyon is expected first, so the cities are listed by name.
            Assert.Equal({"Lyon", "Paris"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' Follows the first child down four levels and expects each level's tooltip to name
            ' that level.
            Assert.Equal({"City", "Building", "Floor", "Section"}, {root.Nodes(0), root.Nodes(0).Nodes(0), root.Nodes(0).Nodes(0).Nodes(0),
                         root.Nodes(0).Nodes(0).Nodes(0).Nodes(0)}.Select(Function(n) n.ToolTipText))
            ' The Qt300 section holds three zones and the Qt100 section holds one.
            Assert.Equal(3, ZoneNode(form, paris, 0).Parent.Nodes.Count)
            Assert.Equal(1, ZoneNode(form, lyon, 0).Parent.Nodes.Count)

            ' The lower-case city still matches the upper-case filter text.
            form.txtFilterTree.Text = "LYO"
            Assert.Equal("Lyon", Assert.Single(form.TreeViewControlers.Nodes(0).Nodes.Cast(Of TreeNode)).Text)
        End Using
    End Sub

    ''' <summary>
    ''' The Input A value sits in field 29 on firmware 6.7.0 but in field 4 on 6.6.1.
    ''' </summary>
    <Theory>
    <InlineData("6.7.0", 29)>
    <InlineData("6.6.1", 4)>
    Public Sub SaveWritesThePanelToTheZoneAndReadingItAgainShowsIt(firmware As String, inputAField As Integer)
        Dim controller As Controller = StartDevice("Qt300", firmware)
        StoreControllers(controller)
        Using form As New MainForm
            form.Show()
            form.TreeViewControlers.SelectedNode = ZoneNode(form, controller, 2)
            form.TrackBarDay.Value = 77
            form.TrackBarInputA.Value = 33
            form.TrackBarInputAMax.Value = 33
            form.spinDayHours.Value = 7
            form.spinDayMinutes.Value = 15
            form.ComboBoxSunday.SelectedIndex = 2
            form.ComboBoxAutoRamp.SelectedIndex = 1
            form.BtnSaveToControler.PerformClick()

            Dim fields As String() = ZoneFields(controller, 2)
            ' The 7:15 start is stored as minutes, 7 × 60 + 15 = 435. The auto-ramp index moves
            ' from field 16 to field 6 on the older firmware.
            Assert.Equal({"77", "33", "435", "2", "1"}, {fields(1), fields(inputAField), fields(7), fields(12), fields(If(firmware = "6.7.0", 16, 6))})
            form.cbScheduleType.SelectedIndex = 1
            ' Switching the schedule type away and back must keep the hours and minutes entered.
            form.cbScheduleType.SelectedIndex = 0
            Assert.Equal({7, 15}, {form.spinDayHours.Value, form.spinDayMinutes.Value})
            form.TreeViewControlers.SelectedNode = ZoneNode(form, controller, 1)
            ' Selecting another zone and coming back reloads the panel with the saved values.
            form.TreeViewControlers.SelectedNode = ZoneNode(form, controller, 2)
            Assert.Equal({77, 7, 15}, {form.TrackBarDay.Value, form.spinDayHours.Value, form.spinDayMinutes.Value})
        End Using
    End Sub

    <Fact>
    Public Sub MuteSendsZeroVolumesAndUnmuteThePanelsAgain()
        Dim controller As Controller = StartDevice("Qt100", "6.7.0")
        StoreControllers(controller)
        Using form As New MainForm
            form.Show()
            form.TreeViewControlers.SelectedNode = ZoneNode(form, controller, 0)

            form.btnMute.PerformClick()
            ' Mute zeroes fields 29 to 32 and field 1.
            Assert.Equal({"0", "0", "0", "0"}, ZoneFields(controller, 0).Skip(29).Take(4))
            Assert.Equal("0", ZoneFields(controller, 0)(1))

            form.btnMute.PerformClick()
            ' The second click restores the values that were there before muting, which the test
            ' never set itself.
            Assert.Equal({"60", "40", "50", "50"}, ZoneFields(controller, 0).Skip(1).Take(2).Concat(ZoneFields(controller, 0).Skip(29).Take(2)))
        End Using
    End Sub

    <Fact>
    Public Sub AControllerThatDoesNotAnswerIsReportedInTheStatusBar()
        Dim controller As Controller = StartDevice("Qt100", "6.7.0")
        ' Loopback port 1 is the address this test expects no answer from.
        controller.IPAddress = "127.0.0.1:1"
        StoreControllers(controller)
        Using form As New MainForm
            form.Show()
            form.TreeViewControlers.SelectedNode = ZoneNode(form, controller, 0)

            Assert.StartsWith("Controller 127.0.0.1:1 does not answer", form.ToolStripMessage.Text)
            ' The settings panel stays disabled when the controller cannot be read.
            Assert.False(form.PanelSettings.Enabled)
        End Using
    End Sub
End Class
