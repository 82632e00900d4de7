Imports System.Net

''' <summary>
''' Talks to one controller over its web interface: each call is one GET of
''' http://{IPAddress}/{command} with basic authentication. Failures come back in the
''' OperationResult, never as an exception. Zone data is the pipe-separated list of
''' Zone_Data_Param_Index_Names; a setter sends each field it changes as f{index}={value}.
''' </summary>
Public Class DeviceController
    Public Property Username As String
    Public Property Password As String
    Public Property IPAddress As String
    ''' <summary>
    ''' The firmware version of the zone that GetZoneSettings read last.
    ''' </summary>
    Public Property Version As String

    Public Function ExecuteCommand(command As String) As OperationResult
        Dim result As New OperationResult
        Try
            Using client As New WebClient
                Dim credentials As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Username & ":" & Password))
                client.Headers(HttpRequestHeader.Authorization) = "Basic " & credentials
                result.Data = client.DownloadString($"http://{IPAddress}/{command}")
            End Using
            result.Success = True
        Catch ex As Exception
            result.ErrorMsg = ex.Message
            If TypeOf ex Is WebException Then result.ErrorStatus = CType(ex, WebException).Status
        End Try
        Return result
    End Function

    Public Function FirmwareVersion(zoneData As String) As String
        Return zoneData.Split("|"c)(Zone_Data_Param_Index_Names.ZONE_DATA_INDEX_FIRMWARE_VERSION)
    End Function

    Public Function GetZoneSettings(zone As Integer) As OperationResult
        Dim result As OperationResult = ExecuteCommand($"cmd.htm?cmd=getZoneData&zone={zone}")
        If result.Success Then Version = FirmwareVersion(result.Data)
        Return result
    End Function

    ''' <summary>
    ''' Payload is a ZoneEqualizer read from the answer "masking|inputA|inputB".
    ''' </summary>
    Public Function GetZoneEqualizerSettings(zone As Integer) As OperationResult
        Dim result As OperationResult = ExecuteCommand($"cmd.htm?cmd=getZoneEq&zone={zone}")
        If result.Success Then
            Dim parts() As String = result.Data.Split("|"c)
            result.Payload = New ZoneEqualizer With {.Masking = parts(0), .InputA = parts(1), .InputB = parts(2)}
        End If
        Return result
    End Function

    Public Function SetZoneEqualizerSettings(zone As Integer, equalizer As ZoneEqualizer, version As String) As OperationResult
        Return ExecuteCommand($"cmd.htm?cmd=setZoneEq&zone={zone}&masking={Uri.EscapeDataString(equalizer.Masking)}" &
                              $"&inputA={Uri.EscapeDataString(equalizer.InputA)}&inputB={Uri.EscapeDataString(equalizer.InputB)}")
    End Function

    Public Function SetZoneName(zone As Integer, name As String) As OperationResult
        Return SetZoneFields("setZoneName", zone, {0}, name)
    End Function

    ''' <summary>
    ''' Firmware up to 6.6.1: one level per input and the auto ramping flag.
    ''' </summary>
    Public Function SetZoneVolumes(zone As Integer, day As Integer, night As Integer, inputA As Integer, inputB As Integer, autoRamp As String) As OperationResult
        Return SetZoneFields("setZoneVolumes", zone, {1, 2, 4, 5, 6}, day, night, inputA, inputB, autoRamp)
    End Function

    ''' <summary>
    ''' Firmware above 6.6.1: day and night levels of input A (music) and input B (paging).
    ''' </summary>
    Public Function SetZoneVolumes(zone As Integer, day As Integer, night As Integer, inputAMax As Integer, inputAMin As Integer, inputBMax As Integer, inputBMin As Integer) As OperationResult
        Return SetZoneFields("setZoneVolumes", zone, {1, 2, 29, 30, 31, 32}, day, night, inputAMax, inputAMin, inputBMax, inputBMin)
    End Function

    Public Function SetZoneEmitterSpectrum(zone As Integer, emitterType As Integer, spectrumType As Integer) As OperationResult
        Return SetZoneFields("setZoneEmitter", zone, {14, 15}, emitterType, spectrumType)
    End Function

    ''' <summary>
    ''' Schedule 0 is masking, 1 input A and 2 input B; the Friday, Saturday and Sunday schedules
    ''' are shared by all three.
    ''' </summary>
    Public Function SetZoneSchedule(zone As Integer, schedule As Integer, dayStart As Integer, nightStart As Integer, interval As Integer,
                                    friday As Integer, saturday As Integer, sunday As Integer) As OperationResult
        Dim fields()() As Integer = {({7, 8, 9, 10, 11, 12}), ({33, 34, 37, 10, 11, 12}), ({35, 36, 38, 10, 11, 12})}
        Return SetZoneFields("setZoneSchedule", zone, fields(schedule), dayStart, nightStart, interval, friday, saturday, sunday)
    End Function

    Public Function SetZoneAutoRampSettings(zone As Integer, version As String, enable As Integer, datesSet As Integer, level0 As Integer, level1 As Integer, level2 As Integer,
                                            startDate As String, date2 As String, date3 As String, date4 As String, date5 As String, date6 As String,
                                            excludeFriday As Integer, excludeSaturday As Integer, excludeSunday As Integer) As OperationResult
        Return SetZoneFields("setZoneAutoRamp", zone, {16, 39, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28}, enable, datesSet, level0, level1, level2,
                             startDate, date2, date3, date4, date5, date6, excludeFriday, excludeSaturday, excludeSunday)
    End Function

    Private Function SetZoneFields(command As String, zone As Integer, indexes() As Integer, ParamArray values() As Object) As OperationResult
        Dim query As String = $"cmd.htm?cmd={command}&zone={zone}"
        For i As Integer = 0 To indexes.Length - 1
            query &= $"&f{indexes(i)}={Uri.EscapeDataString(CStr(values(i)))}"
        Next
        Return ExecuteCommand(query)
    End Function
End Class
