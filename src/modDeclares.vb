Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>
''' Shared helpers for the forms: the settings packet, hex text, address checks and the terminal's
''' text display.
''' </summary>
Module modDeclares

    ' The settings packet as upper-case hex text, 236 characters (118 bytes). Offsets count hex
    ' characters from 1, numbers are big-endian.
    '
    ' offset chars paramlst field                      text in paramlst
    '    1     4     -     header                      "0000"
    '    5     2     -     command                     01 = search and its reply, 02 = write
    '    7     8     0     IP address                  dotted
    '   15     8     1     subnet mask                 dotted
    '   23     8     2     gateway                     dotted
    '   31     8     3     destination IP              dotted
    '   39     4     4     local port                  decimal
    '   43     4     5     destination port            decimal
    '   47     2     6     work mode                   the two hex digits, "00" to "03"
    '   49    20     -     reserved
    '   69    12     7     device ID (MAC)             "28:7A:BE:F5:6F:E3"
    '   81     2     8     baud rate index             decimal
    '   83    20     9     device name                 ASCII, trailing spaces and NULs cut
    '  103     2    10     parity index                decimal
    '  105     2    11     reserved byte               decimal
    '  107     2    12     reserved byte               decimal
    '  109    10     -     reserved
    '  119     2    13     IP mode index               decimal
    '  121     2    14     flow control index          decimal
    '  123     2    15     reserved byte               decimal
    '  125     2    16     data bits index             decimal
    '  127     2    17     TCP link status             decimal, "1" while a TCP link is up
    '  129     2     -     reserved
    '  131     8    18     DNS server IP               dotted
    '  139    60    25     destination IP or domain    ASCII, NULs cut
    '  199     2    19     reserved byte               decimal
    '  201     2    20     reserved byte               decimal
    '  203     4    21     web config port             decimal
    '  207     4    22     firmware version            decimal, 1000 shows as "V1.000"
    '  211     8    24     multicast group IP          dotted
    '  219    16     -     reserved
    '  235     2    23     stop bits index             decimal
    Public Function ParseDataString(cData As String) As List(Of String)
        Dim p(25) As String
        p(0) = HexToIp(cData, 7)
        p(1) = HexToIp(cData, 15)
        p(2) = HexToIp(cData, 23)
        p(3) = HexToIp(cData, 31)
        p(4) = HexToDecimal(cData, 39, 4)
        p(5) = HexToDecimal(cData, 43, 4)
        p(6) = Mid(cData, 47, 2)
        p(7) = Regex.Replace(Mid(cData, 69, 12), "(..)(?!$)", "$1:")
        p(8) = HexToDecimal(cData, 81, 2)
        p(9) = HexToAscii(Mid(cData, 83, 20)).TrimEnd(" "c, ControlChars.NullChar)
        p(10) = HexToDecimal(cData, 103, 2)
        p(11) = HexToDecimal(cData, 105, 2)
        p(12) = HexToDecimal(cData, 107, 2)
        p(13) = HexToDecimal(cData, 119, 2)
        p(14) = HexToDecimal(cData, 121, 2)
        p(15) = HexToDecimal(cData, 123, 2)
        p(16) = HexToDecimal(cData, 125, 2)
        p(17) = HexToDecimal(cData, 127, 2)
        p(18) = HexToIp(cData, 131)
        p(19) = HexToDecimal(cData, 199, 2)
        p(20) = HexToDecimal(cData, 201, 2)
        p(21) = HexToDecimal(cData, 203, 4)
        p(22) = HexToDecimal(cData, 207, 4)
        p(23) = HexToDecimal(cData, 235, 2)
        p(24) = HexToIp(cData, 211)
        p(25) = HexToAscii(Mid(cData, 139, 60)).Replace(ControlChars.NullChar, "")
        Return New List(Of String)(p)
    End Function

    Private Function HexToDecimal(cData As String, offset As Integer, chars As Integer) As String
        Return Convert.ToInt32(Mid(cData, offset, chars), 16).ToString()
    End Function

    Private Function HexToIp(cData As String, offset As Integer) As String
        Return String.Join(".", HexStringToByteArray(Mid(cData, offset, 8)))
    End Function

    Private Function HexToAscii(cHex As String) As String
        Return String.Concat(HexStringToByteArray(cHex).Select(Function(b) ChrW(b)))
    End Function

    ''' <summary>
    ''' Writes cValue over cText from the 1-based position on, as many characters as cValue holds.
    ''' </summary>
    Public Function ReplaceString(cText As String, position As Integer, cValue As String) As String
        Return Left(cText, position - 1) & cValue & Mid(cText, position + cValue.Length)
    End Function

    ' "192.168.1.10" gives "C0A8010A".
    Public Function IpToHex(cIP As String) As String
        Return String.Concat(cIP.Split("."c).Select(Function(part) CInt(part).ToString("X2")))
    End Function

    Public Function DecimalToHex(value As Integer, digits As Integer) As String
        Return value.ToString("X" & digits)
    End Function

    Public Function AsciiToHex(cText As String) As String
        Return String.Concat(cText.Select(Function(c) AscW(c).ToString("X2")))
    End Function

    ''' <summary>
    ''' The text's hex, padded with zero bytes to nBytes bytes and cut at nBytes bytes.
    ''' </summary>
    Public Function StringToHexWithPadding(cText As String, nBytes As Integer) As String
        Return Left(AsciiToHex(cText) & New String("0"c, nBytes * 2), nBytes * 2)
    End Function

    Public Function HexStringToByteArray(cHex As String) As Byte()
        Dim data(cHex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To data.Length - 1
            data(i) = Convert.ToByte(cHex.Substring(i * 2, 2), 16)
        Next
        Return data
    End Function

    ' Four dot-separated whole numbers 0 to 255 and nothing else.
    Public Function IsValidIPv4(cText As String) As Boolean
        Dim parts As String() = cText.Split("."c)
        Return parts.Length = 4 AndAlso parts.All(Function(part) Regex.IsMatch(part, "^[0-9]{1,3}$") AndAlso CInt(part) <= 255)
    End Function

    Public Function IsValidPort(cText As String) As Boolean
        Return Regex.IsMatch(cText, "^[0-9]{1,5}$") AndAlso CInt(cText) >= 1 AndAlso CInt(cText) <= 65535
    End Function

    ''' <summary>
    ''' This PC's IPv4 addresses on the interfaces that are up.
    ''' </summary>
    Public Function GetIPv4Addresses() As List(Of String)
        Dim lst As New List(Of String)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus = OperationalStatus.Up Then
                For Each ipInfo As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    If ipInfo.Address.AddressFamily = AddressFamily.InterNetwork Then lst.Add(ipInfo.Address.ToString())
                Next
            End If
        Next
        Return lst
    End Function

    ''' <summary>
    ''' The IPv4 address of the interface that has a gateway, or "" when none has.
    ''' </summary>
    Public Function GetActiveIPv4Address() As String
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            Dim properties As IPInterfaceProperties = nic.GetIPProperties()
            If nic.OperationalStatus = OperationalStatus.Up AndAlso properties.GatewayAddresses.Any(Function(g) g.Address.ToString() <> "0.0.0.0") Then
                For Each ipInfo As UnicastIPAddressInformation In properties.UnicastAddresses
                    If ipInfo.Address.AddressFamily = AddressFamily.InterNetwork Then Return ipInfo.Address.ToString()
                Next
            End If
        Next
        Return ""
    End Function

    ' Each \xhh becomes that character: "\x7e\x01" gives "~" and Chr(1).
    Public Function ReplaceHexWithAscii(cText As String) As String
        Return Regex.Replace(cText, "\\x([0-9A-Fa-f]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)))
    End Function

    Private ReadOnly ControlNames As String() = {"NUL", "SOH", "STX", "ETX", "EOT", "ENQ", "ACK", "BEL", "BS", "HT", "LF", "VT", "FF", "CR", "SO", "SI",
                                                "DLE", "DC1", "DC2", "DC3", "DC4", "NAK", "SYN", "ETB", "CAN", "EM", "SUB", "ESC", "FS", "GS", "RS", "US"}

    ''' <summary>
    ''' Shows each control character by its name as a tag (Chr(13) gives "&lt;CR&gt;"), or as \xhh
    ''' when tags is False.
    ''' </summary>
    Public Function ConvertToVisible(cText As String, tags As Boolean) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In cText
            Dim code As Integer = AscW(c)
            If code >= 32 AndAlso code <> 127 Then
                sb.Append(c)
            ElseIf tags Then
                sb.Append("<" & If(code = 127, "DEL", ControlNames(code)) & ">")
            Else
                sb.Append("\x" & code.ToString("x2"))
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Appends the text as a line of its own in clr, its &lt;...&gt; tags in orange, and scrolls to
    ''' the end.
    ''' </summary>
    Public Sub AppendColorTagsLine(rtb As RichTextBox, cText As String, clr As Color)
        If rtb.TextLength > 0 Then cText = vbLf & cText
        Dim start As Integer = rtb.TextLength
        rtb.AppendText(cText)
        rtb.Select(start, cText.Length)
        rtb.SelectionColor = clr
        For Each tag As Match In Regex.Matches(cText, "<[^<>]*>")
            rtb.Select(start + tag.Index, tag.Length)
            rtb.SelectionColor = Color.Orange
        Next
        rtb.Select(rtb.TextLength, 0)
        rtb.ScrollToCaret()
    End Sub

End Module
