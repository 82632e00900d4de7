Public Class DeviceTests
    <Fact>
    Public Sub RestoreOfABackupBringsBackChangedZoneAndAdministrationValues()
        Dim controller As Controller = StartDevice("Qt300", "6.7.0")
        Dim device As DeviceController = DeviceFor(controller)
        device.SetZoneVolumes(1, 61, 41, 11, 12, 13, 14)
        device.SetZoneSchedule(1, 2, 300, 1200, 30, 2, 1, 0)
        Dim before As String() = ZoneFields(controller, 1)

        Dim backup As OperationResult = ControllerBackup.Backup(controller)
        Assert.True(backup.Success, backup.ErrorMsg)
        Dim settings As ControllerSetting = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ControllerSetting)(backup.Data)
        Assert.Equal(3, settings.Zones.Count)
        Assert.Equal("QtDevice", settings.AdminValues("val_unitName"))

        device.SetZoneName(1, "Changed zone")
        device.SetZoneVolumes(1, 1, 2, 3, 4, 5, 6)
        device.SetZoneSchedule(1, 2, 0, 0, 5, 0, 0, 0)
        device.SetZoneEqualizerSettings(1, New ZoneEqualizer With {.Masking = "9", .InputA = "9", .InputB = "9"}, device.Version)
        device.ExecuteCommand("cmd.htm?cmd=setSCs1&name=Other&loc=x&iCo=y&iPh=z")

        Dim restore As OperationResult = ControllerBackup.Restore(controller, backup.Data)

        Assert.True(restore.Success, restore.ErrorMsg)
        Assert.Equal(before, ZoneFields(controller, 1))
        Assert.Equal("0,0,0,0,0", CType(device.GetZoneEqualizerSettings(1).Payload, ZoneEqualizer).Masking)
        Assert.Contains("value=""QtDevice""", device.ExecuteCommand("administration.htm").Data)
    End Sub

    <Fact>
    Public Sub RestoreOnFirmwareUpTo661WritesInputLevelsAndRefusesNewerBackups()
        Dim older As Controller = StartDevice("Qt100", "6.6.1")
        Dim device As DeviceController = DeviceFor(older)
        device.SetZoneVolumes(0, 70, 30, 21, 22, "1")
        Dim backup As String = ControllerBackup.Backup(older).Data
        device.SetZoneVolumes(0, 0, 0, 0, 0, "0")

        Assert.True(ControllerBackup.Restore(older, backup).Success)
        Assert.Equal({"70", "30", "21", "22", "1"}, ZoneFields(older, 0).Skip(1).Take(6).Where(Function(f, i) i <> 2))

        Dim newer As Controller = StartDevice("Qt100", "6.7.0")
        Dim refused As OperationResult = ControllerBackup.Restore(older, ControllerBackup.Backup(newer).Data)
        Assert.False(refused.Success)
        Assert.Equal("Cannot Restore Newer Device Settings To An Older Device", refused.ErrorMsg)
    End Sub

    <Fact>
    Public Sub RestoreOfABackupFromAnOlderDeviceFillsBothLevelsOfEachInput()
        Dim older As Controller = StartDevice("Qt100", "6.6.1")
        DeviceFor(older).SetZoneVolumes(0, 70, 30, 21, 22, "1")
        Dim newer As Controller = StartDevice("Qt100", "6.7.0")

        Assert.True(ControllerBackup.Restore(newer, ControllerBackup.Backup(older).Data).Success)

        Assert.Equal({"70", "30", "21", "21", "22", "22"}, ZoneFields(newer, 0).Where(Function(f, i) i = 1 Or i = 2 Or (i >= 29 And i <= 32)))
    End Sub

    <Fact>
    Public Sub ABackupOfAnotherControllerTypeIsRefused()
        Dim backup As String = ControllerBackup.Backup(StartDevice("Qt300", "6.7.0")).Data

        Dim result As OperationResult = ControllerBackup.Restore(StartDevice("Qt600", "6.7.0"), backup)

        Assert.False(result.Success)
        Assert.Equal("Restore Failed: Controller Types Do Not Match", result.ErrorMsg)
    End Sub

    <Fact>
    Public Sub AWrongPasswordCannotAccessTheController()
        Dim controller As Controller = StartDevice("Qt300", "6.7.0")
        controller.UserPassword = "wrong"

        Dim result As OperationResult = ControllerBackup.Backup(controller)

        Assert.False(result.Success)
        Assert.Equal("Cannot Access Controller Settings", result.ErrorMsg)
        Assert.Equal(Net.WebExceptionStatus.ProtocolError, DeviceFor(controller).GetZoneSettings(0).ErrorStatus)
    End Sub

    Private Const AdminHtml As String =
        "<input type=""text"" id=""val_unitName"" value=""R&D #7"">" & vbLf &
        "SelectOption(""val_timeZone"", 'GMT');" & vbLf &
        "var dhcp = '0';" & vbLf

    <Fact>
    Public Sub AdminPageParsesTheValuesAndSendsInvertDstOnlyWhenThePageHasIt()
        Dim keys As String() = {"val_unitLocation", "val_installedCompany", "val_installedPhone", "val_ntpServer", "val_curDay", "val_curwDay", "val_curMonth",
            "val_curYear", "val_curHours", "val_curMinutes", "val_hostName", "val_userName", "val_password", "val_primaryDNS", "val_secondaryDNS",
            "val_ipAddress", "val_netmask", "val_gatewayIp", "val_emailAddress", "val_smtpServer", "val_smtpPort", "val_smtpUsername", "val_smtpPassword",
            "val_dstBegin", "val_dstEnd"}
        Dim rest As String = String.Concat(keys.Select(Function(k) $"<input id=""{k}"" value=""v"">" & vbLf))

        Dim withInvert As Dictionary(Of String, String) = New AdminPage().GetValues(AdminHtml & rest & "var invertCC = '1';")
        Dim without As Dictionary(Of String, String) = New AdminPage().GetValues(rest)

        Assert.Equal({"R&D #7", "GMT", "0", "1"}, {withInvert("val_unitName"), withInvert("val_timeZone"), withInvert("DHCP"), withInvert("invertDST")})
        Assert.Equal("1", without("DHCP"))
        Assert.False(without.ContainsKey("invertDST"))
        Dim page As New AdminPage()
        page.SetValues(withInvert)
        Assert.Contains("cmd.htm?cmd=setDST&timeZone=GMT&dstBegin=v&dstEnd=v&invertDST=1", page.GetUpdateCommands())
        Assert.Contains("cmd.htm?cmd=setSCs1&name=R%26D%20%237&loc=v&iCo=v&iPh=v", page.GetUpdateCommands())
        without("val_unitName") = "u"
        without("val_timeZone") = "z"
        page.SetValues(without)
        Assert.Equal("cmd.htm?cmd=setDST&timeZone=z&dstBegin=v&dstEnd=v", page.GetUpdateCommands().Last())
    End Sub
End Class
