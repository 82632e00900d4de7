' Backup reads every zone's settings and equalizer data plus the administration page from a device
' and returns them as JSON, while Restore reads that JSON back, checks it against the target
' controller and writes it zone by zone through RestoreZone, then sends the admin commands. Both
' build a DeviceController from the Controller's credentials and IP address, and both stop at the
' first failed step. Because of Option Compare Text, every firmware check here compares strings
' character by character without regard to case, not as numbers.
Option Compare Text

Class ControllerBackup
    Friend Shared Function Backup(controller As Controller) As OperationResult
        Dim result As New OperationResult
        ' Every early return relies on the result starting out as failed.
        result.Success = False

        Dim settings As New ControllerSetting
        settings.Type = controller.Type

        Dim devController As New DeviceController
        devController.Username = controller.UserName
        devController.Password = controller.UserPassword
        devController.IPAddress = controller.IPAddress

        settings.Zones = New List(Of ZoneSetting)
        ' The zone count comes from the controller type. If it is 0, the loop never runs and ok
        ' stays False, so the backup reports it cannot access settings.
        Dim count As Integer = Utils.ControllerTypeToCount(controller.Type)
        Dim ok As Boolean = False
        For zone As Integer = 0 To count - 1
            Dim zoneSetting As New ZoneSetting

            Dim gresult As OperationResult = devController.GetZoneSettings(zone)
            ok = gresult.Success
            If Not ok Then Exit For
            zoneSetting.ZoneData = gresult.Data

            gresult = devController.GetZoneEqualizerSettings(zone)
            ok = gresult.Success
            If Not ok Then Exit For
            ' The zone fields come from Data but the equalizer comes from Payload of its own
            ' result.
            zoneSetting.EqualizerData = gresult.Payload

            settings.Zones.Add(zoneSetting)
        Next
        ' Zones collected before a failure are discarded along with the whole backup.
        If Not ok Then
            result.ErrorMsg = "Cannot Access Controller Settings"
            Return result
        End If

        Dim gaResult As OperationResult = devController.ExecuteCommand("administration.htm")
        If Not gaResult.Success Then
            result.ErrorMsg = "Restore Failed: Administration Settings Page"
            Return result
        End If
        Dim adminPage As New AdminPage
        settings.AdminValues = adminPage.GetValues(gaResult.Data)

        result.Success = True
        ' This JSON string is exactly what Restore expects as its data argument.
        result.Data = Newtonsoft.Json.JsonConvert.SerializeObject(settings)

        Return result
    End Function

    Friend Shared Function Restore(controller As Controller, data As String) As OperationResult
        Dim result As New OperationResult
        result.Success = False

        Dim settings As ControllerSetting = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ControllerSetting)(data)

        ' The types must match so that the zone count here agrees with the number of zones saved
        ' in settings.Zones, which the loop indexes directly.
        If settings.Type <> controller.Type Then
            result.ErrorMsg = "Restore Failed: Controller Types Do Not Match"
            Return result
        End If

        Dim devController As New DeviceController
        devController.Username = controller.UserName
        devController.Password = controller.UserPassword
        devController.IPAddress = controller.IPAddress

        Dim ok As Boolean = False

        Dim count As Integer = Utils.ControllerTypeToCount(controller.Type)

        Dim firmware As String

        ' This is replaced by the backup's firmware when zone 0 is processed.
        firmware = "6.0.0"

        For zone = 0 To count - 1
            Dim zoneData As String = settings.Zones(zone).ZoneData

            If zone = 0 Then
                ' The result is ignored. The call is made for its effect on devController.Version,
                ' which the next check reads.
                devController.GetZoneSettings(zone)

                ' The firmware read from zone 0's saved data is then used for every zone.
                firmware = devController.FirmwareVersion(zoneData)
                ' As text, a backup of "6.6.2" against a device at "6.6.1" differs first at '2' >
                ' '1', so the restore is refused.
                If firmware > devController.Version Then
                    result.ErrorMsg = "Cannot Restore Newer Device Settings To An Older Device"
                    Return result
                End If
            End If

            ok = RestoreZone(devController, zone, zoneData, settings.Zones(zone).EqualizerData, firmware).Success
            If Not ok Then Exit For
        Next
        If Not ok Then
            result.ErrorMsg = "Cannot Update Zone Data"
            Return result
        End If

        Dim adminPage As New AdminPage
        adminPage.SetValues(settings.AdminValues)
        Dim ignoreValue As String = "&invertDST=0"
        Dim commands As List(Of String) = adminPage.GetUpdateCommands

        For Each command As String In commands
            ' Example: on a device at "6.6.2t" restoring a "6.6.1" backup, both version tests
            ' pass, so a setDST command gets "&invertDST=0" appended. All other commands are sent
            ' unchanged.
            If devController.Version >= "6.6.2t" And devController.Version > firmware And command.Contains("cmd.htm?cmd=setDST&timeZone=") Then
                command = command & ignoreValue
            End If

            ' Only spaces are encoded before sending.
            Dim commandResult As OperationResult = devController.ExecuteCommand(command.Replace(" ", "%20"))
            If Not commandResult.Success Then
                result.ErrorMsg = "Restore Failed: Administration Settings Page"
                Return result
            End If
        Next

        result.Success = True

        Return result
    End Function

    ''' <summary>
    ''' Writes one zone's backed-up fields and equalizer to the device. devController.Version must be
    ''' the device's firmware (GetZoneSettings sets it) and firmware the one that produced zoneData.
    ''' Stops at the first failed command and returns its result.
    ''' </summary>
    Friend Shared Function RestoreZone(devController As DeviceController, zone As Integer, zoneData As String, equalizer As ZoneEqualizer, firmware As String) As OperationResult
        ' zoneData is pipe-delimited, and which index holds which field depends on the firmware
        ' that wrote it. Indexes up to 39 are read below.
        Dim items() As String = zoneData.Split("|")
        Dim defaultScheduleDate As String

        defaultScheduleDate = "2020-01-00"

        Dim rResult As OperationResult = devController.SetZoneName(zone, items(0))
        If Not rResult.Success Then Return rResult

        ' There are three layouts. A newer device with a newer backup takes six volumes from 1, 2
        ' and 29–32. A newer device with an older backup repeats items 4 and 5. An older device
        ' uses the five-argument overload with items(6) passed as a string.
        If devController.Version > "6.6.1" Then
            If firmware > "6.6.1" Then
                rResult = devController.SetZoneVolumes(
                    zone, CInt(items(1)), CInt(items(2)), CInt(items(29)), CInt(items(30)), CInt(items(31)), CInt(items(32)))
            Else
                rResult = devController.SetZoneVolumes(
                    zone, CInt(items(1)), CInt(items(2)), CInt(items(4)), CInt(items(4)), CInt(items(5)), CInt(items(5)))
            End If
        Else
            rResult = devController.SetZoneVolumes(zone, CInt(items(1)), CInt(items(2)), CInt(items(4)), CInt(items(5)), items(6))
        End If
        If Not rResult.Success Then Return rResult

        ' When this is skipped, rResult still holds the volume result, which has already passed
        ' its check.
        If firmware > "6.5.1" Then
            rResult = devController.SetZoneEmitterSpectrum(zone, CInt(items(14)), CInt(items(15)))
        End If
        If Not rResult.Success Then Return rResult

        ' For backups newer than 6.0.0, percent, min and max sit at 10–12. Older layouts have no
        ' percent, so it is fixed at 1 and min and max are read from 10 and 11.
        Dim percent, min, max As Integer
        If firmware > "6.0.0" Then
            percent = CInt(items(10))
            min = CInt(items(11))
            max = CInt(items(12))
        Else
            percent = 1
            min = CInt(items(10))
            max = CInt(items(11))
        End If

        ' Schedule 0 is written first. Schedules 1 and 2 below reuse its percent, min and max.
        rResult = devController.SetZoneSchedule(zone, 0, CInt(items(7)), CInt(items(8)), CInt(items(9)), percent, min, max)
        If Not rResult.Success Then Return rResult

        If items.Length > 17 And
            devController.Version > "6.6.1" Then
            ' Any exception here, such as a missing or non-numeric items(39), triggers a retry
            ' that derives the offset instead.
            Try
                rResult = devController.SetZoneAutoRampSettings(
                    zone, devController.Version, CInt(items(16)), CInt(items(39)), CInt(items(17)), CInt(items(18)), CInt(items(19)),
                    items(20), items(21), items(22), items(23), items(24), items(25),
                    CInt(items(26)), CInt(items(27)), CInt(items(28)))
            Catch ex As Exception
                ' Example: if items(20) is "2020-01-00" the offset is 0; any other value gives 1.
                Dim defaultOffset As Integer = If(items(20) = defaultScheduleDate, 0, 1)
                rResult = devController.SetZoneAutoRampSettings(
                    zone, devController.Version, CInt(items(16)), defaultOffset, CInt(items(17)), CInt(items(18)), CInt(items(19)),
                    items(20), items(21), items(22), items(23), items(24), items(25),
                    CInt(items(26)), CInt(items(27)), CInt(items(28)))
            End Try
            If Not rResult.Success Then Return rResult

            ' Schedules 1 and 2 take their times from items 33–38.
            rResult = devController.SetZoneSchedule(zone, 1, CInt(items(33)), CInt(items(34)), CInt(items(37)), percent, min, max)
            If Not rResult.Success Then Return rResult

            rResult = devController.SetZoneSchedule(zone, 2, CInt(items(35)), CInt(items(36)), CInt(items(38)), percent, min, max)
            If Not rResult.Success Then Return rResult
        End If

        ' Backups older than 6.6.1 hold only one schedule, so on a device at 6.6.1 or later
        ' schedules 1 and 2 copy schedule 0's values.
        If firmware < "6.6.1" And devController.Version >= "6.6.1" Then
            rResult = devController.SetZoneSchedule(zone, 1, CInt(items(7)), CInt(items(8)), CInt(items(9)), percent, min, max)
            rResult = devController.SetZoneSchedule(zone, 2, CInt(items(7)), CInt(items(8)), CInt(items(9)), percent, min, max)
        End If

        ' The equalizer is written last, and its result becomes this method's result.
        Return devController.SetZoneEqualizerSettings(zone, equalizer, devController.Version)
    End Function
End Class
