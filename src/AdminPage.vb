' Scrapes a device admin page's HTML into a key/value dictionary, then turns that dictionary into
' an ordered list of cmd.htm query strings. GetValues fills the instance's _values, or SetValues
' replaces it. GetUpdateCommands reads whichever dictionary is current, so one of the other two
' must run first.
Imports System.Text.RegularExpressions


Class AdminPage

  Dim deviceController = New DeviceController
  Dim _values As New Dictionary(Of String, String)
  Dim Shared _versionRx As New System.Text.RegularExpressions.Regex("var version = (.*?);", RegexOptions.IgnoreCase)
  ''' <summary>
  ''' The dot does not match line breaks and the leading .+ is greedy, so each line yields at most
  ''' one pair. With several inputs on a line, the match lands on later attributes rather than the
  ''' first.
  ''' </summary>
  Dim Shared _inputRx As New System.Text.RegularExpressions.Regex("<input.+id=""(.*?)"".+value=""(.*?)""", RegexOptions.IgnoreCase)
  Dim Shared _optionRx As New System.Text.RegularExpressions.Regex("SelectOption\(""(.*?)"",\s*'(.*?)'", RegexOptions.IgnoreCase)
  Dim Shared _dhcpRx As New System.Text.RegularExpressions.Regex("var dhcp = (.*?);", RegexOptions.IgnoreCase)
  Dim Shared _invertDSTRx As New System.Text.RegularExpressions.Regex("var invertCC = (.*?);", RegexOptions.IgnoreCase)

  ''' <summary>
  ''' Pairs are added in this order: input id/value, SelectOption name/value, DHCP, then invertDST.
  ''' Dictionary.Add throws ArgumentException when a key is already present, so a repeated id in the
  ''' HTML fails, and so does a second call on the same instance.
  ''' </summary>
  Friend Function GetValues(ByVal html As String) As Dictionary(Of String, String)

    Dim matches = _inputRx.Matches(html)

    For Each match As Match In matches
      If match.Success And match.Groups.Count >= 3 Then
        _values.Add(match.Groups(1).Value, match.Groups(2).Value)
      End If
    Next

    matches = _optionRx.Matches(html)
    For Each match As Match In matches
      If match.Success And match.Groups.Count >= 3 Then
        _values.Add(match.Groups(1).Value, match.Groups(2).Value)
      End If
    Next

    matches = _dhcpRx.Matches(html)

    ' If the page has no dhcp variable, DHCP defaults to "1". Otherwise single quotes are
    ' stripped, so var dhcp = '0'; stores 0.
    If matches.Count > 0 AndAlso matches(0).Success Then
      _values.Add("DHCP", matches(0).Groups(1).Value.Replace("'", ""))
    Else
      _values.Add("DHCP", "1")
    End If

    ' The page's invertCC value is stored under the key invertDST. If the variable is absent,
    ' matches(0) throws and the key is left out. GetUpdateCommands relies on that absence to
    ' choose the shorter setDST command.
    Try
      matches = _invertDSTRx.Matches(html)
      _values.Add("invertDST", matches(0).Groups(1).Value.Replace("'", ""))
    Catch ex As Exception

    End Try

    Return _values
  End Function

  Friend Sub SetValues(ByVal values As Dictionary(Of String, String))
    _values = values
  End Sub

  ''' <summary>
  ''' Every key except invertDST is read with the dictionary indexer, so a missing key throws
  ''' KeyNotFoundException out of this method.
  ''' </summary>
  Friend Function GetUpdateCommands() As List(Of String)
    ' Create command from values dictionary.
    Dim commands As New List(Of String)
    ' Each value is escaped, so an ampersand, hash or equals sign stays part of its value.
    Dim encoded As Dictionary(Of String, String) = _values.ToDictionary(Function(p) p.Key, Function(p) Uri.EscapeDataString(p.Value))

    ' execute command
    commands.Add(String.Format("cmd.htm?cmd=setSCs1&name={0}&loc={1}&iCo={2}&iPh={3}", encoded("val_unitName"), encoded("val_unitLocation"), encoded("val_installedCompany"), encoded("val_installedPhone")))
    commands.Add(String.Format("cmd.htm?cmd=setDateParams&tSrvr={0}&curDay={1}&curwDay={2}&curMonth={3}&curYear={4}&curHours={5}&curMinutes={6}", encoded("val_ntpServer"), encoded("val_curDay"), encoded("val_curwDay"), encoded("val_curMonth"), encoded("val_curYear"), encoded("val_curHours"), encoded("val_curMinutes")))
    commands.Add(String.Format("cmd.htm?cmd=setDHCPenable&dhcp={0}", encoded("DHCP")))
    commands.Add(String.Format("cmd.htm?cmd=setNetworking&hNm={0}&uNm={1}&pwd={2}", encoded("val_hostName"), encoded("val_userName"), encoded("val_password")))
    commands.Add(String.Format("cmd.htm?cmd=setNet2&ns1={0}&ns2={1}", encoded("val_primaryDNS"), encoded("val_secondaryDNS")))
    commands.Add(String.Format("cmd.htm?cmd=setNet3&ip={0}&nm={1}&gw={2}", encoded("val_ipAddress"), encoded("val_netmask"), encoded("val_gatewayIp")))
    commands.Add(String.Format("cmd.htm?cmd=setEmail1&eAdr={0}&eSrvr={1}", encoded("val_emailAddress"), encoded("val_smtpServer")))
    commands.Add(String.Format("cmd.htm?cmd=setEmail2&ePort={0}&eUser={1}&ePwd={2}", encoded("val_smtpPort"), encoded("val_smtpUsername"), encoded("val_smtpPassword")))
    ' If the invertDST key is absent, the lookup throws before Add runs, and the catch emits
    ' setDST without that parameter.
    Try
      commands.Add(String.Format("cmd.htm?cmd=setDST&timeZone={0}&dstBegin={1}&dstEnd={2}&invertDST={3}", encoded("val_timeZone"), encoded("val_dstBegin"), encoded("val_dstEnd"), encoded("invertDST")))
    Catch ex As Exception
      commands.Add(String.Format("cmd.htm?cmd=setDST&timeZone={0}&dstBegin={1}&dstEnd={2}", encoded("val_timeZone"), encoded("val_dstBegin"), encoded("val_dstEnd")))
    End Try


    Return commands
  End Function

End Class
