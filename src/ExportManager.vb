''' <summary>
''' ExportData writes a version line followed by all controllers as JSON on the next line.
''' ImportData reads the first line as that version: below 2 it parses the rest as one CSV
''' controller per line, otherwise it deserializes the second line as JSON.
''' </summary>
Class ExportManager
    Friend Shared Function ExportData(version As String, controllers As List(Of Controller)) As String
        Dim data As String = Newtonsoft.Json.JsonConvert.SerializeObject(controllers)

        Return version & vbCrLf & data
    End Function

    Friend Shared Function ImportData(data As String) As List(Of Controller)
        ' Splitting only on vbCr leaves a line feed at the start of each later line. JSON parsing
        ' skips it, and in CSV rows it falls into values(0), which is never read.
        Dim lines() As String = data.Split(vbCr)

        Dim exportVersion As Integer = Utils.StringToInteger(lines(0))
        ' Zero, negative and 1 all select the CSV format.
        If exportVersion < 2 Then exportVersion = 1

        If exportVersion = 1 Then Return ImportCSV(lines)

        ' Only the second line is read, because ExportData writes the JSON on a single line.
        Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of Controller))(lines(1))
    End Function

    Private Shared Function ImportCSV(lines As String()) As List(Of Controller)
        Dim result As New List(Of Controller)

        For index As Integer = 1 To lines.Length - 1
            ' A comma splits only outside double quotes, so a quoted field may hold one. Rows with
            ' fewer than 17 fields are skipped.
            Dim values() As String = Text.RegularExpressions.Regex.Split(lines(index), ",(?=(?:[^""]*""[^""]*"")*[^""]*$)")

            ' Fields 1–16 map in order onto the controller. Every double quote is stripped,
            ' including any inside a field.
            If values.Length >= 17 Then
                Dim data As New Controller With {
                    .City = values(1).Replace("""", ""),
                    .Building = values(2).Replace("""", ""),
                    .Floor = values(3).Replace("""", ""),
                    .Section = values(4).Replace("""", ""),
                    .Type = values(5).Replace("""", ""),
                    .UserName = values(6).Replace("""", ""),
                    .UserPassword = values(7).Replace("""", ""),
                    .MACAddress = values(8).Replace("""", ""),
                    .IPAddress = values(9).Replace("""", ""),
                    .ImageZone1 = values(10).Replace("""", ""),
                    .ImageZone2 = values(11).Replace("""", ""),
                    .ImageZone3 = values(12).Replace("""", ""),
                    .ImageZone4 = values(13).Replace("""", ""),
                    .ImageZone5 = values(14).Replace("""", ""),
                    .ImageZone6 = values(15).Replace("""", ""),
                    .Notes = values(16).Replace("""", "")
                }

                result.Add(data)
            End If
        Next

        Return result
    End Function
End Class
