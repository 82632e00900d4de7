Imports System.Net
Imports System.Net.Sockets
Imports DeviceStandIn

' The forms and the database are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    ''' <summary>
    ''' Starts a device stand-in on a free loopback port and returns a controller row for it.
    ''' </summary>
    Friend Function StartDevice(type As String, firmware As String, Optional city As String = "Paris") As Controller
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Call New Device(port, firmware, "admin", "secret").Start()
        Return New Controller With {.City = city, .Building = "HQ", .Floor = "1", .Section = type & " " & port, .Type = type,
            .UserName = "admin", .UserPassword = "secret", .MACAddress = "00:11:22:33:44:55", .IPAddress = "127.0.0.1:" & port}
    End Function

    Friend Function DeviceFor(controller As Controller) As DeviceController
        Return New DeviceController With {.Username = controller.UserName, .Password = controller.UserPassword, .IPAddress = controller.IPAddress}
    End Function

    Friend Function ZoneFields(controller As Controller, zone As Integer) As String()
        Return DeviceFor(controller).GetZoneSettings(zone).Data.Split("|"c)
    End Function

    ''' <summary>
    ''' Empties the Controllers table, then stores the given controllers.
    ''' </summary>
    Friend Sub StoreControllers(ParamArray controllers() As Controller)
        Dim db As DataContext = DataContextFactory.GetDataContext()
        db.Database.ExecuteSqlCommand("DELETE FROM Controllers")
        db.Controllers.AddRange(controllers)
        db.SaveChanges()
    End Sub

    ''' <summary>
    ''' Answers each dialog the code under test shows, as a user would, until disposed: Yes to a
    ''' question, fileName in a file dialog, OK (closing) to a message.
    ''' </summary>
    Friend Function AnswerMessageBoxes(Optional fileName As String = Nothing) As IDisposable
        Dim timer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                    Dim answer As Button = dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes" OrElse b.Text = "Open")
                    If answer Is Nothing Then dialog.Close() : Continue For
                    If answer.Text = "Open" Then dialog.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = fileName
                    answer.PerformClick()
                Next
            End Sub
        Return timer
    End Function

    Friend Function ZoneNode(form As MainForm, controller As Controller, zone As Integer) As TreeNode
        Return form.TreeViewControlers.Nodes(0).Nodes(controller.City).Nodes(controller.Building).Nodes(controller.Floor).Nodes(controller.Section).Nodes(zone)
    End Function
End Module
